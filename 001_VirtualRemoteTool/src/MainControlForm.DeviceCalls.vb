' Wraps the projector communication SDK for the main form. It opens serial and other devices,
' reads projector status and model, and sends power, input, mute, freeze and remote-key commands.
' It also handles the logo password settings and the logo update-mode connection. Most wrappers
' return a success code at once when IsDemo is set, and otherwise pass the SDK's return code
' straight back, so callers treat a value below PJCOM_SUCCESS or OK_NO as failure. Open functions
' return a device ID that the procedures keep in the shared CommDevId field, and funcDeviceClose
' releases it and resets it to INVALID_DATA. Serial searches lower the SDK acknowledge timeout
' while probing ports and speeds, and restore the normal timeout afterwards.
Option Strict Off
Option Explicit On

Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

    Delegate Sub BeginsToExecuteStepDelegate(ByVal e As WizardControlInfo)

    ''' <summary>
    ''' Normal SDK acknowledge timeout in milliseconds; both serial search functions set it back to
    ''' this value after probing.
    ''' </summary>
    Private Const TRANSPORT_TIMEOUT As Integer = 5 * 1000               ' タイムアウト時間。ミリ秒単位
    ''' <summary>
    ''' Shorter acknowledge timeout of 2000 ms, set while probing COM ports and speeds so each
    ''' failed attempt ends sooner; funcConnectAutoSerialDeviceOpen also uses it as the progress bar
    ''' maximum.
    ''' </summary>
    Private Const TRANSPORT_TIMEOUT_SIO_SEARCH As Integer = 1000 * 2    ' タイムアウト時間。ミリ秒単位(シリアル通信でCOM番号検索時)

    ' ロゴの設定に使うバイナリデータのヘッダ制御ワード
    Private Const LOGO_BINDATA_HEADER_STR_CALTETIX As String = "CALTETIX Projector File"
    Private Const LOGO_BINDATA_HEADER_STR_VER As String = "V:2.0.0"
    Private Const LOGO_BINDATA_HEADER_STR_TYPE As String = "T:data"

    Private Const LOGO_BINDATA_WRITE_SIZE As Integer = 1024             ' 一回にプロジェクタに転送する転送単位長

    '----------------------------------------------------------------------------------------------------------------------
    ' パスワードの管理
    '----------------------------------------------------------------------------------------------------------------------
    '   ロゴパスワード機能設定実行処理
    '----------------------------------------------------------------------------------------------------------------------
    Private Function LogoPasswordSettingsExecuteProc(ByVal SettingsMode As LogoPasswordSettingsForm.SettingsModeValue, ByVal NowPassword As String, ByVal NewPassword As String) As Integer
        ' Applies a new, edited or deleted logo password on the current projector. Returns Result
        ' (at or above OK_NO) on success, NG when the model is rejected or a step fails, or -2
        ' when the password step failed and reading back the password state also failed. A
        ' rejection message is kept in MsgErr and shown once at the end, after the cursor is
        ' reset.
        Dim MsgErr As String
        Dim FrmShow As Form
        Dim RetValue As Integer
        Dim Result As Integer

        RetValue = 0
        ' -134 is the starting failure code, so when the projector is not connected the capability
        ' block below is skipped and the outer Else returns NG.
        Result = -134
        FrmShow = Nothing
        MsgErr = Nothing

        ' Dialogs and the wait cursor go to the form that FrmManeger reports as shown, falling
        ' back to this form.
        FrmShow = FrmManeger.GetShowForm
        If (FrmShow Is Nothing) Then
            FrmShow = Me
        End If
        FrmShow.Cursor = Cursors.WaitCursor

        '-----------------------------------------------------------------------
        ' カレントプロジェクタが通信中であるか判定を行います。
        '-----------------------------------------------------------------------
        If (AppCtlInf.GetCurrentPjInfo.IsConnected = False) Then
            MsgErr = m_Resources.GetString("MsgErrorNoConnection")
        Else
            Result = CommStartProc(False)
        End If

        '-----------------------------------------------------------------------
        ' 機種別対応可能かどうか判定を行います。
        '-----------------------------------------------------------------------
        If (Result >= OK_NO) Then
            ' Checks run in order, and the first match sets MsgErr: no logo setting, no password
            ' setting, a DDC/CI connection, LogoExtensionLimit 1 on anything but serial, then
            ' power saving. Because the power-saving test is part of the same ElseIf chain, a
            ' LogoExtensionLimit 1 model on serial is not rejected in standby; it is woken
            ' temporarily below instead.
            With CurrentProfile
                If .Func.SetLogo = False Then
                    MsgErr = m_Resources.GetString("OTHER_9015")
                    RetValue = NG
                ElseIf .Func.LogoPasswordSettings = False Then
                    MsgErr = m_Resources.GetString("OTHER_9015")
                    RetValue = NG
                ElseIf (AppCtlInf.GetCurrentDeviceType = DeviceSetting.DeviceType.DdcCi) Then
                    MsgErr = m_Resources.GetString("MsgErrorNotSupportSelectDevice")
                    RetValue = NG
                ElseIf (.Func.LogoExtensionLimit = 1) Then
                    ' 拡張規制が1の機種は OSD、RS232、LAN
                    If (AppCtlInf.GetCurrentDeviceType <> DeviceSetting.DeviceType.Serial) Then
                        MsgErr = m_Resources.GetString("MsgErrorNotSupportSelectDevice") '他の接続では動作しない旨のエラーを出す
                        RetValue = NG
                    End If
                ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerSaving = True) Then
                    MsgErr = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                    MsgErr = MsgErr & vbCrLf & m_Resources.GetString("ErrMsgProjectorPowerOn")
                    RetValue = NG
                End If

                ' Comparing a String with Nothing is also True for an empty string, so only a
                ' non-empty message blocks the password steps.
                If (MsgErr = Nothing) Then
                    Dim StandbyMode As Byte
                    Dim ChangeContinue As Boolean
                    Dim ChgResult As Byte
                    Dim PgBar As WaitProgressForm
                    Dim i As Integer
                    Dim ProgPer As Integer
                    Dim PassResult As Integer
                    Dim SettingsMode_INIT As Byte

                    ' StandbyMode keeps the processing status from before any change, so the
                    ' restriction can be put back to match it at the end.
                    ChangeContinue = False     ' スタンバイモードを変更した場合のみTrueにする
                    StandbyMode = AppCtlInf.GetCurrentPjInfo.ProcessingStatus
                    If .Func.LogoExtensionLimit = 1 Then
                        ' 拡張規制が1の機種の場合は、拡張規制を解除する
                        If AppCtlInf.GetCurrentPjInfo.IsPowerSaving Then
                            ' ChgResult is preset to 1 so only a reply of 0 counts as an accepted
                            ' change; demo mode always reports 0.
                            ChgResult = 1
                            Result = funcSetStandbyModeTemporary(CommDevId, 1, ChgResult)
                            If Result >= OK_NO Then
                                If ChgResult = 0 Then
                                    ChangeContinue = True
                                    ' プロジェクタの状態遷移が終わるまで数秒処理を待たせる
                                    PgBar = New WaitProgressForm
                                    PgBar.InfoMsg = m_Resources.GetString("PleaseWaitMsg")

                                    PgBar.Show(FrmShow)
                                    Application.DoEvents()

                                    ' Waits ChgStandbyModeAfterWait steps for the projector to
                                    ' change state, updating the bar each step. Example: with a
                                    ' wait of 8, step 3 gives 300 \ 8 = 37 percent. A wait of 0
                                    ' skips the loop, so the division never runs with a zero
                                    ' divisor.
                                    For i = 1 To .LogoExtParams.ChgStandbyModeAfterWait
                                        WaitDoEvents(1)
                                        ProgPer = (100 * (i)) \ .LogoExtParams.ChgStandbyModeAfterWait
                                        If (ProgPer > 100) Then
                                            ProgPer = 100
                                        End If
                                        PgBar.ProgressBarValue = ProgPer
                                        Application.DoEvents()
                                    Next i

                                    ' The bar is forced to 100 and left on screen briefly before
                                    ' the form is disposed.
                                    PgBar.ProgressBarValue = 100
                                    WaitDoEventsMillisecond(5)                '表示オフセット
                                    PgBar.Dispose()
                                Else
                                    ' A refused standby change becomes the -134 failure, so the
                                    ' check below shows an error and the password steps are
                                    ' skipped.
                                    Result = -134
                                    RetValue = NG
                                End If
                            End If

                            If (Result < OK_NO) Then
                                CommErrorMsgDraw(Result)
                                RetValue = NG
                            End If
                        End If
                    End If

                    ' Result here is either the CommStartProc code or the standby-change code;
                    ' either one must be at or above OK_NO before the password is touched.
                    If (Result >= OK_NO) Then

                        ' EditPassword runs both steps: the current password is deleted, then the
                        ' new one is set. PassResult is an Integer local, so it is still 0 when
                        ' NewPassword skips the delete.
                        If SettingsMode = LogoPasswordSettingsForm.SettingsModeValue.EditPassword OrElse
                            SettingsMode = LogoPasswordSettingsForm.SettingsModeValue.DeletePassword Then
                            PassResult = funcDeleteLogoPassword(CommDevId, NowPassword)
                        End If

                        If PassResult >= OK_NO Then
                            If SettingsMode = LogoPasswordSettingsForm.SettingsModeValue.NewPassword OrElse
                                SettingsMode = LogoPasswordSettingsForm.SettingsModeValue.EditPassword Then
                                PassResult = funcSetLogoPassword(CommDevId, NewPassword)
                            End If
                        End If

                        ' On success the CommStartProc or standby-change code is returned, not the
                        ' password code.
                        If PassResult >= OK_NO Then
                            RetValue = Result
                        Else

                            ' -9 from the delete or set step gets its own warning message; every
                            ' other failure goes through CommErrorMsgDraw.
                            If PassResult = -9 Then
                                Dim message As String
                                Dim caption As String

                                caption = m_Resources.GetString("CommonAppName")
                                message = m_Resources.GetString("RES_12123")
                                MessageBox.Show(FrmShow, message, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                CommErrorMsgDraw(PassResult)
                            End If

                            'パスワードの有効状態を取得
                            Dim tmpRes As String
                            Dim Status As Byte
                            ' After a failed password step, the projector's current password
                            ' status and request code are read back into the PasswordStatus and
                            ' RequestCode members. They change only when both reads succeed.
                            tmpRes = Nothing
                            PassResult = funcGetLogoPasswordStatus(CommDevId, Status)
                            If PassResult >= OK_NO Then
                                '利用コードの取得
                                PassResult = funcGetLogoRequestCode(CommDevId, tmpRes)
                                If PassResult >= OK_NO Then
                                    ' A status byte of 1 is stored as True; any other value as
                                    ' False.
                                    PasswordStatus = (Status = 1)
                                    RequestCode = tmpRes
                                End If
                            End If

                            ' NG means the password step failed but the state was refreshed; -2
                            ' means the refresh failed as well.
                            If PassResult >= OK_NO Then
                                RetValue = NG
                            Else
                                RetValue = -2
                            End If
                        End If

                        ' Puts the restriction back only when this call lifted it. A saved
                        ' processing status of 15 sends mode 0, any other status sends mode 2; the
                        ' result of this call is not checked.
                        If ChangeContinue Then
                            ' 規制解除した時のスタンバイモードに規制をかける
                            If StandbyMode = 15 Then
                                SettingsMode_INIT = 0
                            Else
                                SettingsMode_INIT = 2
                            End If

                            PassResult = funcSetStandbyModeTemporary(CommDevId, SettingsMode_INIT, ChgResult)
                        End If

                    End If
                End If
            End With
        Else
            RetValue = NG
        End If

        ' The cursor is reset before any message box, so the error appears with the normal
        ' pointer.
        FrmShow.Cursor = Cursors.Default
        If (MsgErr <> Nothing) Then
            Dim caption As String
            caption = m_Resources.GetString("CommonAppName")
            MessageBox.Show(FrmShow, MsgErr, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Non-forced close, so funcDeviceClose leaves a DDC/CI connection open.
        funcDeviceClose(False)

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' デバイスのオープン処理
    '----------------------------------------------------------------------------------------------------------------------
    '   [機能]
    '     PJCommDevOpen関数を呼び出し、RS232Cのポートとボーレートを変えながらRS232Cのオープンを繰り返します。
    '     1セットのポートとボーレートでオープンが失敗する毎にCommDevCloseを呼び出し、戻り値でオープン成否を判断します。  
    '    オープン成功した時に返されるデバイスIDは、以降のPJComLibの関数呼出しに引数として渡します。  
    '   [引数]
    '     devtype :(IN) デバイスの種別	
    '     comport :(OUT) ポート番号
    '     speed   :(OUT) スピードレートインデックス
    '     progbar :(IN) ConnectForm内で定義されているProgressBar
    '   [戻り値]
    '    大于等于0 : デバイスID（オープン成功）
    '    小于0     : PJCOMエラーコード
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcConnectAutoSerialDeviceOpen(ByVal devtype As Integer, ByRef comport As Integer, ByRef speed As Integer, ByRef progbar As ConnectForm) As Integer
        ' Demo mode reports port 1 and success without touching any port.
        If IsDemo Then
            comport = 1
            Return PJCOM_SUCCESS
        End If


        ' 現在使われているCOMポート番号を取得
        Dim ports As String() = System.IO.Ports.SerialPort.GetPortNames()

        ' ArrayList型へ変換 
        Dim portList As ArrayList = New ArrayList(ports)
        ' num stays -1 when none of the checked names exists on the machine. Otherwise it holds
        ' the last open result, so a failed search returns the final port's error code.
        Dim num As Integer = -1
        Dim devnum As Integer
        Dim devname As String

        ' The maximum is 2000, while each of the 256 loop numbers adds 4 whether or not the port
        ' exists, for at most 1024 in total.
        If (Not progbar Is Nothing) Then
            progbar.PrgBarMaximum = TRANSPORT_TIMEOUT_SIO_SEARCH
        End If

        '最大COM数設定
        For devnum = 1 To 256
            ' loop both for comport and speed
            devname = m_Resources.GetString("SerialComm") & devnum.ToString
            ' Only names listed by SerialPort.GetPortNames are tried. The names are built from the
            ' SerialComm resource plus the number, so a port matches only when that resource holds
            ' the same prefix the system uses.
            If portList.Contains(devname) = True Then
                ' is this com-port?
                num = funcConnectSerialDeviceOpen(devtype, devname, speed, progbar, True)
                If (num >= PJCOM_SUCCESS) Then
                    comport = devnum
                    Exit For ' success
                End If
                ' A cancel from the progress form stops the whole search, not just this port.
                If (num = PJCOM_ERR_OPEN_CANCEL) Then
                    Exit For ' cancel
                End If
            End If
            If Not progbar Is Nothing Then
                progbar.OpenVal += 4
                progbar.Invalidate()
            End If
        Next devnum

        Return num
    End Function

    Private Function funcConnectSerialDeviceOpen(ByVal devtype As Integer, ByVal devname As String, ByRef speed As Integer, ByRef progbar As ConnectForm, Optional ByVal dspdevname As Boolean = False) As Integer
        ' Demo mode reports speed index 4 and success.
        If IsDemo Then
            speed = 4
            Return PJCOM_SUCCESS
        End If

        Dim devid As Integer
        Dim SpeedIndex As Integer
        Dim i As Integer

        Dim MsgComm As String
        Dim MsgWait As String

        Dim RetValue As Integer
        ' speed is returned as an index into this array, not as a baud rate. The loop runs from
        ' index 4 down to 0, so the try order is 38400, 19200, 9600, 4800, and 115200 last.
        Dim SpeedStr() As String = {"115200", "4800", "9600", "19200", "38400"}

        MsgWait = m_Resources.GetString("SPL_WIN4")    '通信確認中・・・
        MsgComm = m_Resources.GetString("SPL_WIN5")    '状態取得中・・・
        If (dspdevname = True) Then
            MsgWait = MsgWait & "(" & devname & ")"
            MsgComm = MsgComm & "(" & devname & ")"
        End If

        ' The short search timeout is set before probing. Every Exit For reaches the restore after
        ' the loop, so a new early Return would have to restore it too.
        RetValue = CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT_SIO_SEARCH, 0)

        For SpeedIndex = 4 To 0 Step -1
            progbar.InfoMsg = MsgWait

            Application.DoEvents()

            ' オープン
            devid = funcConnectDeviceOpen(devtype, devname, SpeedStr(SpeedIndex), progbar)
            If devid >= PJCOM_SUCCESS Then
                progbar.InfoMsg = MsgComm
                Application.DoEvents()
                Dim ProcessingStatus As Byte
                Dim SignalStatus As Byte
                Dim InputSlot As Byte
                Dim InputSource As Byte
                Dim PictureMuteStatus As Byte
                Dim SoundMuteStatus As Byte
                Dim OSDMuteStatus As Byte
                Dim FreezeStatus As Byte
                ' An open alone is not accepted: the projector must also answer a status request
                ' at this speed. Otherwise the handle is closed and devid becomes -1, so the next
                ' speed is tried.
                RetValue = CommSdk.PJGetPjStatus(devid, ProcessingStatus, SignalStatus, InputSlot, InputSource,
                                               PictureMuteStatus, SoundMuteStatus, OSDMuteStatus, FreezeStatus)
                ' A -3 reply is retried once, as some models report it while cooling.
                If (RetValue = -3) Then
                    ' 冷却中になると上記のエラーが発生する機種の場合、もう一度リトライしてみる
                    RetValue = CommSdk.PJGetPjStatus(devid, ProcessingStatus, SignalStatus, InputSlot, InputSource,
                                                   PictureMuteStatus, SoundMuteStatus, OSDMuteStatus, FreezeStatus)
                End If
                If RetValue < PJCOM_SUCCESS Then
                    CommSdk.PJCommDevClose(devid)
                    devid = -1
                End If
            End If

            ' Example: if 19200 answers, SpeedIndex 3 is stored in speed and the loop ends.
            If devid >= PJCOM_SUCCESS Then
                ' 速度更新
                speed = SpeedIndex
                Exit For
            End If

            If devid = PJCOM_ERR_OPEN_CANCEL Then
                Exit For
            End If

            ' Between failed speeds there is a pause of six WaitDoEvents(1) calls that polls the
            ' cancel flag; it is skipped when the open failed with -2 or -3.
            If devid <> -2 AndAlso devid <> -3 Then
                ' 少し待つが、キャンセルの確認。
                For i = 0 To 5
                    CommonLib.WaitDoEvents(1)

                    If progbar IsNot Nothing AndAlso
                       progbar.IsCancel = True Then
                        CommSdk.PJCommDevClose(devid)
                        devid = PJCOM_ERR_OPEN_CANCEL
                        Exit For
                    End If
                Next
            End If
            If devid = PJCOM_ERR_OPEN_CANCEL Then
                Exit For
            End If
        Next

        ' Restores the normal acknowledge timeout whatever the outcome.
        RetValue = CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT, 0)

        Return devid
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' デバイスのオープン処理
    '----------------------------------------------------------------------------------------------------------------------
    '   [機能]
    '     PJCommDevOpen関数を呼び出し、デバイスのオープンを開始します。
    '     プロジェクタ接続が正常に成立するまで、PJCommDevCheckOpenStatus関数を呼び出し、
    '     戻り値でオープン成否を判断します。オープン成功した時に返されるデバイスIDは、
    '     以降のPJComLibの関数呼び出しに引数として渡します。  
    '   [引数]
    '     devtype :(IN) デバイスの種別	
    '     devname :(IN) デバイス名
    '     devnum  :(IN) USBの個体番号（１個使用時はNothing)
    '     progbar :(IN) ConnectForm内で定義されているProgressBar
    '   [戻り値]
    '    大于等于0 : デバイスID（オープン成功）
    '    小于0     : PJCOMエラーコード
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcConnectDeviceOpen(ByVal devtype As Integer, ByVal devname As String, ByVal devnum As String, ByRef progbar As ConnectForm) As Integer
        ' Demo mode returns PJCOM_SUCCESS as the device ID.
        If IsDemo Then
            Return PJCOM_SUCCESS
        End If

        Dim RetValue As Integer
        Dim devopenres As Integer = NG
        ' Name and number go to the SDK as 129-element byte buffers filled by StrToByte, and the
        ' first element is passed. The other open and password calls use the same form.
        Dim tmpdevname(128), tmpdevnumb(128) As Byte

        StrToByte(tmpdevname, devname)
        ' VB treats an empty String as equal to Nothing, so an empty devnum also sends a buffer
        ' that starts with two zero bytes.
        If devnum = Nothing Then
            tmpdevnumb(0) = 0
            tmpdevnumb(1) = 0
        Else
            StrToByte(tmpdevnumb, devnum)
        End If

        RetValue = CommSdk.PJCommDevOpen(devtype, tmpdevname(0), tmpdevnumb(0), 0)
        If RetValue >= PJCOM_SUCCESS Then
            ' デバイス接続結果が非同期で要求されるとき用
            While (1)
                Application.DoEvents()

                devopenres = CommSdk.PJCommDevCheckOpenStatus(RetValue)
                If devopenres = 0 Then
                    Exit While
                ElseIf devopenres <> -1 Then
                    RetValue = devopenres
                    Exit While
                End If

                If (Not progbar Is Nothing) Then
                    If (progbar.IsCancel = True) Then
                        ' キャンセルされた時には　PJCommDevCloseを呼びます。
                        CommSdk.PJCommDevClose(RetValue)
                        RetValue = PJCOM_ERR_OPEN_CANCEL
                        Exit While
                    End If
                End If
            End While
        End If
        ' Open errors are only written to the console; the caller decides what to show.
        If RetValue < PJCOM_SUCCESS Then
            'デバイスのオープンエラー処理  
            Console.WriteLine("オープンエラー発生！：" & RetValue.ToString)
        End If
        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' デバイスのオープン処理
    '----------------------------------------------------------------------------------------------------------------------
    '   [機能]
    '     PJCommDevOpen関数を呼び出し、デバイスのオープンを開始します。
    '     プロジェクタ接続が正常に成立するまで、PJCommDevCheckOpenStatus関数を呼び出し、
    '     戻り値でオープン成否を判断します。オープン成功した時に返されるデバイスIDは、
    '     以降のPJComLibの関数呼び出しに引数として渡します。  
    '   [引数]
    '     devtype :(IN) デバイスの種別	
    '     devname :(IN) デバイス名
    '     devnum  :(IN) USBの個体番号（１個使用時はNothing)
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcDeviceOpen(ByVal devtype As Integer, ByVal devname As String, ByVal devnum As String, Optional ByVal progbar As Boolean = False) As Integer
        ' Opens and polls the same way as funcConnectDeviceOpen, but without a ConnectForm. When
        ' progbar is True and the open has been pending for more than 3000 ms, a DevOpenWaitForm
        ' is shown, and its cancel flag is checked on later passes.
        If IsDemo Then
            Return PJCOM_SUCCESS
        End If

        Dim RetValue As Integer
        Dim devopenres As Integer = NG
        Dim tmpdevname(128), tmpdevnumb(128) As Byte

        StrToByte(tmpdevname, devname)
        If devnum = Nothing Then
            tmpdevnumb(0) = 0
            tmpdevnumb(1) = 0
        Else
            StrToByte(tmpdevnumb, devnum)
        End If

        RetValue = CommSdk.PJCommDevOpen(devtype, tmpdevname(0), tmpdevnumb(0), 0)
        If RetValue >= PJCOM_SUCCESS Then
            ' The stopwatch is stopped while the wait form is handled and restarted before each 1
            ' ms wait, so the 3000 ms threshold counts only waiting and status polling.
            Dim stopwatch As Stopwatch = New Stopwatch
            Dim wfrm As DevOpenWaitForm = Nothing

            stopwatch.Reset()
            stopwatch.Start()
            WaitDoEventsMillisecond(1)

            ' デバイス接続結果が非同期で要求されるとき用
            While (1)
                devopenres = CommSdk.PJCommDevCheckOpenStatus(RetValue)
                If devopenres = 0 Then
                    Exit While
                ElseIf devopenres <> -1 Then
                    RetValue = devopenres
                    Exit While
                End If

                stopwatch.Stop()

                ' Cancel is possible only once the form exists, so with progbar False the loop
                ' ends only on a status other than -1.
                If wfrm Is Nothing Then
                    If (progbar = True) AndAlso (stopwatch.ElapsedMilliseconds > 3000) Then
                        Dim TopFrm As Form

                        wfrm = New DevOpenWaitForm
                        TopFrm = FrmManeger.GetShowForm
                        If TopFrm Is Nothing Then
                            wfrm.Show(Me)
                        Else
                            wfrm.Show(TopFrm)
                        End If
                    End If
                Else
                    If (wfrm.IsCancel = True) Then
                        CommSdk.PJCommDevClose(RetValue)

                        RetValue = PJCOM_ERR_OPEN_CANCEL
                        Exit While
                    End If
                End If

                stopwatch.Start()
                WaitDoEventsMillisecond(1)
            End While
            stopwatch.Stop()

            ' The wait form is closed and disposed after the loop, whether the open succeeded,
            ' failed or was cancelled.
            If Not (wfrm Is Nothing) Then
                wfrm.Close()
                Application.DoEvents()
                wfrm.Dispose()
            End If
        End If
        If RetValue < PJCOM_SUCCESS Then
            'デバイスのオープンエラー処理  
            Console.WriteLine("オープンエラー発生！：" & RetValue.ToString)
        End If
        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' プロジェクタ情報の取得
    '----------------------------------------------------------------------------------------------------------------------
    ' 機能：デバイスID指定した機器の基本情報を取得して 戻り値で返します。
    '    以下の情報を取得します。
    '     Boot,処理，信号, 入力スロット, 入力ソース，全投消, 音声消，文字消
    '
    '     機種名:"printable ascii,20バイト"
    '     機種種類
    '     スピード
    '     設定入力端子
    '     設定のスピードの入力端子
    '
    ' 引数 devid :(IN)デバイスID 
    ' 引数 　 機種情報取得有無
    ' 引数 　取得した機器情報ファイルを返すためのポインタ
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcGetPjInfo(ByVal devid As Integer, ByVal GetModelInfo As Boolean, ByRef PjInf As ProjectorInfo) As Integer
        ' Reads the status fields and, when GetModelInfo is True, the model identity and name.
        ' PjInf is written only when the whole sequence succeeds, and its model fields only when
        ' they were requested. Demo mode returns success and leaves PjInf unchanged.
        If IsDemo Then
            Return PJCOM_SUCCESS
        End If

        Dim RetValue As Integer

        Dim MdlBase As Byte
        Dim MdlId As Byte
        Dim MdlType As Byte
        Dim MdlYear As Byte
        Dim ModelName As String = Nothing ' Nothing=function内で初期化
        Dim ProcessingStatus As Byte
        Dim SignalStatus As Byte
        Dim InputSlot As Byte
        Dim InputSource As Byte
        Dim PictureMuteStatus As Byte
        Dim SoundMuteStatus As Byte
        Dim OSDMuteStatus As Byte
        Dim FreezeStatus As Byte

        RetValue = CommSdk.PJGetPjStatus(devid, ProcessingStatus, SignalStatus, InputSlot, InputSource,
                                   PictureMuteStatus, SoundMuteStatus, OSDMuteStatus, FreezeStatus)
        If RetValue >= PJCOM_SUCCESS Then
            If GetModelInfo Then
                RetValue = CommSdk.PJGetBaseModelType(devid, MdlBase, MdlId, MdlType, MdlYear, ModelName)

                If RetValue >= PJCOM_SUCCESS Then
                    Dim ind As Integer
                    Dim OemProjector As Boolean

                    ' An index below PJCOM_SUCCESS is treated as no matching profile from here on.
                    ind = Profile.GetProfileIndex2(MdlBase, MdlId, MdlType, MdlYear)

                    ' When no profile matches the reported base, the lookup is tried again with
                    ' base 255. MdlBase becomes 255 only when the retry gives an index not below
                    ' PJCOM_SUCCESS.
                    If (ind < PJCOM_SUCCESS) AndAlso
                       (MdlBase <> 255) Then
                        ' 他OEM互換機の可能性を追及する
                        ind = Profile.GetProfileIndex2(255, MdlId, MdlType, MdlYear)
                        If ind >= PJCOM_SUCCESS Then
                            MdlBase = 255
                        End If
                    End If

                    OemProjector = False

                    ' Processing status 15 or 16 gets fixed placeholder values instead of further
                    ' requests: model name "---", signal 255, input slot and source 1, and all
                    ' mute and freeze flags 0. Without a matching profile this case fails with
                    ' PJCOM_ERR_ABORT_RESTRICTION.
                    If (ProcessingStatus = 15) OrElse
                       (ProcessingStatus = 16) Then
                        ' 応答項目が冷却中の時の応答
                        OemProjector = True

                        ModelName = "---"
                        SignalStatus = 255
                        InputSlot = 1
                        InputSource = 1
                        PictureMuteStatus = 0
                        SoundMuteStatus = 0
                        OSDMuteStatus = 0
                        FreezeStatus = 0

                        ' OEM機の場合は、冷却中でもプロファイルの参照をさせる
                        If (ind < PJCOM_SUCCESS) Then
                            RetValue = PJCOM_ERR_ABORT_RESTRICTION
                        End If
                    End If

                    ' Outside that case, an unknown profile leads to a model-field check, and the
                    ' connection is refused with PJCOM_ERR_ABORT_RESTRICTION when IsOemProjector
                    ' returns True.
                    If OemProjector = False Then
                        If ind < PJCOM_SUCCESS Then
                            ' 上記処理でプロファイルが特定できない場合は、OEM機が換算する
                            ' プロジェクタかどうか判定する

                            Dim OEMFldFmt As Byte
                            Dim VendFld(16) As Byte
                            Dim OEMFld(16) As Byte
                            Dim SHRVFld(16) As Byte

                            ' If reading the model field fails, that error is returned and the
                            ' name is not read.
                            RetValue = CommSdk.PjGetModelField(devid, OEMFldFmt, VendFld, OEMFld, SHRVFld)
                            If RetValue >= PJCOM_SUCCESS Then
                                ' プロジェクタ名にOEMを含まれているかを判定
                                If (IsOemProjector(OEMFld)) Then
                                    RetValue = PJCOM_ERR_ABORT_RESTRICTION
                                End If
                            End If
                        End If

                        If RetValue >= PJCOM_SUCCESS Then
                            Dim prof As ProfileModel

                            ' A model that passes the check but has no profile uses profile 0 to
                            ' decide how its name is read.
                            If (ind < PJCOM_SUCCESS) Then
                                ind = 0
                            End If

                            prof = Profile.ProfileSetting.Setting(ind)
                            ' The profile chooses the name source: the projector name, the long
                            ' model name, or neither. With neither, the name from
                            ' PJGetBaseModelType is kept.
                            If prof.Func.ReqProjectorName Then
                                ' ※プロジェクタ名あり
                                '機種名を取得
                                RetValue = CommSdk.PjGetProjectorName(devid, ModelName)
                            Else
                                ' プロジェクタ名なしの場合の機種名取得
                                If prof.Func.ReqLongModelName = True Then
                                    '機種名を取得
                                    RetValue = CommSdk.PjGetModelName(devid, ModelName)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' On failure nothing is copied, so PjInf keeps its previous values.
        If RetValue >= PJCOM_SUCCESS Then
            PjInf.ProcessingStatus = ProcessingStatus
            PjInf.SignalStatus = SignalStatus
            PjInf.InputSlot = InputSlot
            PjInf.InputSource = InputSource
            PjInf.PictureMuteStatus = PictureMuteStatus
            PjInf.SoundMuteStatus = SoundMuteStatus
            PjInf.OSDMuteStatus = OSDMuteStatus
            PjInf.FreezeStatus = FreezeStatus
            If GetModelInfo Then
                PjInf.MdlBase = MdlBase
                PjInf.MdlId = MdlId
                PjInf.MdlType = MdlType
                PjInf.MdlYear = MdlYear
                PjInf.ConnectPjName = ModelName
            End If
        End If

        Return RetValue
    End Function

    ''' <summary>
    ''' Compares the first 17 bytes of the OEM field with a zero-padded byte copy of the reference
    ''' string. Returns True as soon as one byte differs, and False only when all 17 match.
    ''' OEMFieldArray needs at least 17 elements; funcGetPjInfo passes a 17-element array.
    ''' </summary>
    Private Function IsOemProjector(ByVal OEMFieldArray() As Byte) As Boolean
        Dim i As Integer
        Dim CmpArray(16) As Byte

        For i = 0 To CmpArray.Length - 1
            CmpArray(i) = 0
        Next

        StrToByte(CmpArray, "PELVINEX")

        IsOemProjector = False
        For i = 0 To CmpArray.Length - 1
            If CmpArray(i) <> OEMFieldArray(i) Then
                IsOemProjector = True
                Exit For
            End If
        Next
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' 制御対象の機器とのデバイスをクローズする
    '----------------------------------------------------------------------------------------------------------------------
    ' 引数 Compulsion:(IN)強制クローズ
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcDeviceClose(Optional ByVal Compulsion As Boolean = False) As Integer
        Dim RetValue As Integer
        Dim Caption As String
        Dim Message As String

        ' Returns PJCOM_SUCCESS when nothing is closed.
        RetValue = PJCOM_SUCCESS

        ' Closes only a valid ID, and closes a DDC/CI connection only when Compulsion is True;
        ' otherwise the DDC/CI handle stays open between procedures.
        If (CommDevId <> INVALID_DATA) AndAlso
           (Compulsion Or
            (AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.DdcCi)) Then
            RetValue = CommSdk.PJCommDevClose(CommDevId)
            ' A close error other than -2 is shown to the user. The ID is cleared either way, so a
            ' failed close is not retried.
            If (RetValue < PJCOM_SUCCESS) AndAlso
               (RetValue <> -2) Then
                Caption = m_Resources.GetString("CommonAppName")
                Message = m_Resources.GetString("COMM_ERR38")
                System.Windows.Forms.MessageBox.Show(Message, Caption,
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            CommDevId = INVALID_DATA
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' プロジェクタ電源投入
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcPowerOn(ByVal devid As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            ' Over DDC/CI a PJCOM_ERR_UNSELECTABLE_MODE reply counts as success; funcPowerOff,
            ' funcInpSw and funcRemoteKey use the same rule.
            RetValue = CommSdk.PJSetPower(devid, 1)
            If (RetValue = PJCOM_ERR_UNSELECTABLE_MODE) AndAlso
               (AppCtlInf.GetCurrentDeviceType = DeviceSetting.DeviceType.DdcCi) Then
                RetValue = PJCOM_SUCCESS
            End If
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   プロジェクタ電源オフ処理
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcPowerOff(ByVal devid As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJSetPower(devid, 0)
            If (RetValue = PJCOM_ERR_UNSELECTABLE_MODE) AndAlso
               (AppCtlInf.GetCurrentDeviceType = DeviceSetting.DeviceType.DdcCi) Then
                RetValue = PJCOM_SUCCESS
            End If
        End If

        ' Only an exact PJCOM_SUCCESS, including demo mode, makes the call block in
        ' WaitDoEvents(5) before returning.
        If (RetValue = PJCOM_SUCCESS) Then
            WaitDoEvents(5)
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' 入力ソース変更処理
    '----------------------------------------------------------------------------------------------------------------------
    '   ① 変更要求
    '   ② 実施結果の戻り値を返す
    ' 制限事項：
    '   ・映像プロジェクタを想定し、入力端子間の切替条件は未考慮とする
    '
    '   [引数]
    '     termid : 切換先入力端子ID
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcInpSw(ByVal devid As Integer, ByVal termid As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJSetInput(devid, termid)
            If (RetValue = PJCOM_ERR_UNSELECTABLE_MODE) AndAlso
               (AppCtlInf.GetCurrentDeviceType = DeviceSetting.DeviceType.DdcCi) Then
                RetValue = PJCOM_SUCCESS
            End If
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   全投消し命令
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcPictureMute(ByVal devid As Integer, ByVal mute As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            ' Unlike power, input and remote keys, the mute and freeze commands have no DDC/CI
            ' exception, so every error is returned as is.
            RetValue = CommSdk.PJSetPictureMute(devid, mute)
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   音声消し命令
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcSoundMute(ByVal devid As Integer, ByVal mute As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJSetSoundMute(devid, mute)
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   文字消し命令
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcOsdMute(ByVal devid As Integer, ByVal mute As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJSetOsdMute(devid, mute)
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   フリーズ
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcFreeze(ByVal devid As Integer, ByVal freeze As Integer) As Integer
        Dim RetValue As Integer
        Dim nowFreeze As Byte

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            ' The freeze state returned in nowFreeze is discarded.
            RetValue = CommSdk.PJSetFreeze(devid, freeze, nowFreeze)
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    ' リモコンキー
    '   [引数]
    '     devid   : デバイスID
    '     KeyCode : キーコード
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcRemoteKey(ByVal devid As Integer, ByVal KeyCode As Short) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJSetRemoteKeyCode(devid, KeyCode)
            If (RetValue = PJCOM_ERR_UNSELECTABLE_MODE) AndAlso
               (AppCtlInf.GetCurrentDeviceType = DeviceSetting.DeviceType.DdcCi) Then
                RetValue = PJCOM_SUCCESS
            End If
        End If

        Return RetValue
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '   パネル解像度
    '     ・プロファイルに情報があればその値を返します。
    '     ・PjGetPanelResolution関数を呼び、パネル解像度を要求する関数
    '----------------------------------------------------------------------------------------------------------------------
    Private Function funcGetPanelResolution(ByVal devid As Integer, ByRef Horizontal As Integer, ByRef Vertical As Integer) As Boolean
        ' True means Horizontal and Vertical were filled. In demo mode nothing is filled and False
        ' is returned.
        Dim RetValue As Boolean

        RetValue = False

        If (IsDemo = False) Then
            With CurrentProfile
                ' Profiles that use run-length encoding or UseRestrict supply the size from
                ' LogoMaxPanelSizeH and LogoMaxPanelSizeV. One model, identified by ID 18, type 0
                ' and year 8, gets a fixed 1024 by 768. Only the remaining models are asked over
                ' the connection.
                If .Func.UseLogoRunLengthEncoding Then
                    Horizontal = .Func.LogoMaxPanelSizeH
                    Vertical = .Func.LogoMaxPanelSizeV
                    RetValue = True
                ElseIf (.Func.UseLogoRunLengthEncoding) = False And (.Func.UseRestrict) Then
                    Horizontal = .Func.LogoMaxPanelSizeH
                    Vertical = .Func.LogoMaxPanelSizeV
                    RetValue = True
                ElseIf AppCtlInf.GetCurrentPjInfo.MdlId = 18 And AppCtlInf.GetCurrentPjInfo.MdlType = 0 And AppCtlInf.GetCurrentPjInfo.MdlYear = 8 Then
                    '---未リリース機種対応--------------------------------------------------------------------------
                    'NP-M331W対応-------
                    Horizontal = 1024
                    Vertical = 768
                    RetValue = True
                Else
                    Dim Result As Integer
                    ' Horizontal and Vertical are passed ByRef to the SDK, and success is judged
                    ' against OK_NO.
                    Result = CommSdk.PjGetPanelResolution(devid, Horizontal, Vertical)
                    If Result >= OK_NO Then
                        RetValue = True
                    End If
                End If
            End With
        End If

        Return RetValue
    End Function

    Private Function funcLogoPasscodeStatus(ByVal devid As Integer, ByRef Result As Byte) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
            ' Demo mode sets Result to 1 along with success.
            Result = 1
        Else
            RetValue = CommSdk.PjGetLogoPasscodeStatus(devid, Result)
        End If

        Return RetValue
    End Function

    Private Function funcGetLogoAuthority(ByVal devid As Integer, ByRef PassCode As Byte) As Integer
        Dim RetValue As Integer

        ' Demo mode returns success without setting PassCode.
        If (IsDemo) Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJGetLogoAuthority(devid, PassCode)
        End If

        Return RetValue
    End Function

    Private Function funcInitLogo(ByVal devid As Integer, ByRef LogoFile As Byte) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            ' Demo mode returns 100 rather than PJCOM_SUCCESS and leaves LogoFile unchanged.
            RetValue = 100

        Else
            RetValue = CommSdk.PJInitLogo(devid, LogoFile)
        End If

        Return RetValue
    End Function

    Private Function funcSetLogo(ByVal Mode As Integer) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            ' PJSetLogo takes only the mode, with no device ID.
            RetValue = CommSdk.PJSetLogo(Mode)
        End If

        Return RetValue
    End Function

    '   ロゴパスワードの状態の取得
    Private Function funcGetLogoPasswordStatus(ByVal DevId As Integer, ByRef Result As Byte) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
            ' Demo mode reports status 1, which LogoPasswordSettingsExecuteProc stores as
            ' PasswordStatus True.
            Result = 1
        Else
            RetValue = CommSdk.PJGetPasswordStatus(DevId, Result)
        End If

        Return RetValue
    End Function

    '   ロゴパスワード利用コード（ロックC）の取得
    Private Function funcGetLogoRequestCode(ByVal DevId As Integer, ByRef RequestCode As String) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
            ' Demo mode returns a fixed request code string.
            RequestCode = "FT52YGS82VD6K585JNE6EYS7"
        Else
            RetValue = CommSdk.PJGetSecurityKeywordReq(DevId, RequestCode)
        End If

        Return RetValue
    End Function

    ' ロゴパスワードで認証を通す
    Private Function funcGetLogoAuthority2(ByVal DevId As Integer, ByVal Password As String) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            ' The password is converted by StrToByte into a 129-element buffer, and its first
            ' element is passed. funcSetLogoPassword and funcDeleteLogoPassword use the same form.
            Dim tmp As Byte() = New Byte(128) {}
            StrToByte(tmp, Password)
            RetValue = CommSdk.PJGetLogoAuthorityGet2(DevId, tmp(0))
        End If

        Return RetValue
    End Function

    '   ロゴパスワード（ロックC）の設定
    Private Function funcSetLogoPassword(ByVal DevId As Integer, ByVal Password As String) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            Dim tmp As Byte() = New Byte(128) {}
            StrToByte(tmp, Password)
            ' PJCC_OPT__LOGO_PASSWORD selects the logo password for both the set and the delete
            ' call.
            RetValue = CommSdk.PJSetPassword(DevId, PJCC_OPT__LOGO_PASSWORD, tmp(0))
        End If

        Return RetValue
    End Function

    '   ロゴパスワード（ロックC）の解除
    Private Function funcDeleteLogoPassword(ByVal DevId As Integer, ByVal Password As String) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
        Else
            Dim tmp As Byte() = New Byte(128) {}
            StrToByte(tmp, Password)
            RetValue = CommSdk.PJDeletePassword(DevId, PJCC_OPT__LOGO_PASSWORD, tmp(0))
        End If

        Return RetValue
    End Function

    Private Function funcPJLogoTransferEnd(ByVal DevId As Integer) As Integer
        Dim RetValue As Integer

        If (IsDemo) Then
            RetValue = PJCOM_SUCCESS
        Else
            RetValue = CommSdk.PJLogoTransferEnd(DevId)
        End If

        Return RetValue
    End Function

    Private Function funcSetStandbyModeTemporary(ByVal DevId As Integer, ByVal Mode As Byte, ByRef Result As Byte) As Integer
        Dim RetValue As Integer

        If IsDemo Then
            RetValue = PJCOM_SUCCESS
            ' Demo mode reports Result 0, which LogoPasswordSettingsExecuteProc treats as an
            ' accepted standby change.
            Result = 0
        Else
            RetValue = CommSdk.PJSetStandbyModeTemporary(DevId, Mode, Result)
        End If

        Return RetValue

    End Function

    Private Function ConnectLogoUpdateModePJProc() As Integer
        ' Any current device is closed by force first, DDC/CI included, so CommDevId is free for
        ' the new connection.
        funcDeviceClose(True)

        Dim SerialAutoSearch As Boolean = False
        Dim SerialComPort As Integer
        Dim serialSpeed As Integer
        Dim devid As Integer
        Dim ComCaption As String
        Dim mtype As Integer = Me.AppCtlInf.AppOption.Device.Device
        Dim devname As String = Nothing
        ComCaption = Nothing

        ' Only a serial device with CommPort 0 uses the port search; a fixed serial port builds
        ' its name from the SerialComm resource. For any other device type ComCaption stays
        ' Nothing and is passed as the device name.
        Select Case AppCtlInf.AppOption.Device.Device
            Case DeviceSetting.DeviceType.Serial
                If (AppCtlInf.AppOption.Device.CommPort = 0) Then
                    SerialAutoSearch = True
                Else
                    ComCaption = m_Resources.GetString("SerialComm") & AppCtlInf.AppOption.Device.CommPort.ToString
                End If
        End Select

        If SerialAutoSearch Then
            devid = funcConnectAutoComLogoUpdateModePJ(mtype, SerialComPort, serialSpeed)
        Else
            devid = funcConnectLogoUpdateModePJ(mtype, ComCaption, serialSpeed)
        End If
        Dim RetValue As Integer = NG
        ' On success the new ID becomes CommDevId and OK is returned. Otherwise NG is returned,
        ' and CommDevId keeps the INVALID_DATA value left by the forced close.
        If devid >= PJCOM_SUCCESS Then
            CommDevId = devid
            RetValue = OK
        End If

        Return RetValue
    End Function

    Private Function funcConnectAutoComLogoUpdateModePJ(ByVal devtype As Integer, ByRef comport As Integer, ByRef speed As Integer) As Integer
        ' 現在使われているCOMポート番号を取得
        Dim ports As String() = System.IO.Ports.SerialPort.GetPortNames()
        Dim portList As ArrayList = New ArrayList(ports)

        ' devid stays -1 when none of the 256 names exists; otherwise it holds the last port's
        ' result. There is no progress form and no cancel here, and comport changes only on
        ' success.
        Dim devid As Integer = -1
        Dim devname As String
        Dim num As Integer

        For num = 1 To 256
            ' loop both for comport and speed
            devname = m_Resources.GetString("SerialComm") & num.ToString
            If portList.Contains(devname) = True Then
                devid = funcConnectLogoUpdateModePJ(devtype, devname, speed)
                If (devid >= PJCOM_SUCCESS) Then
                    comport = num
                    Exit For ' success
                End If
            End If
        Next num

        Return devid
    End Function

    Private Function funcConnectLogoUpdateModePJ(ByVal devtype As Integer, ByVal devname As String, ByRef speed As Integer) As Integer
        Dim devid As Integer
        Dim i As Integer

        Dim UartStatus As Byte
        ' Speeds are tried from 115200 down to 4800. speed receives the baud rate itself (19200,
        ' for example), not an index as in funcConnectSerialDeviceOpen.
        Dim SpeedStr() As String = {"115200", "38400", "19200", "9600", "4800"}

        Dim result As Integer

        ' The short search timeout applies to the probe and is restored after the loop.
        result = CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT_SIO_SEARCH, 0)

        For i = 0 To SpeedStr.Length - 1
            ' Passing Nothing as the form means the open ends only on its status, with no cancel.
            devid = funcConnectDeviceOpen(devtype, devname, SpeedStr(i), Nothing)
            If devid >= PJCOM_SUCCESS Then
                ' An open counts only if the projector answers the logo update status request.
                ' Otherwise the handle is closed and devid set to -1.
                result = CommSdk.PjGetLogoUpdateStatus(devid, UartStatus)
                If (result < PJCOM_SUCCESS) Then

                    CommSdk.PJCommDevClose(devid)
                    devid = -1
                End If
            End If

            If devid >= PJCOM_SUCCESS Then
                ' 速度更新
                speed = Convert.ToInt32(SpeedStr(i), 10)
                Exit For
            End If

            ' A WaitDoEvents(1) pause follows each failed speed.
            CommonLib.WaitDoEvents(1)
        Next i

        result = CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT, 0)

        Return devid
    End Function

    Private Sub RemakeLogoBindataHeader(ByRef headArray() As Byte, ByVal ModelField As String, ByVal OEMField As String,
                                        ByVal DerivField As String, ByVal DataLength As Long, ByVal FlashAddr As Long)
        Dim WriteSize As Integer
        ' The header is zeroed first. Each WriteSize += 1 after a field skips one byte, which
        ' stays 0 and ends that field.
        Array.Clear(headArray, 0, LOGO_BINDATA_HEADER_SIZE)

        ' tbuf is a scratch buffer of the header size, cleared before each conversion.
        Dim tbuf(LOGO_BINDATA_HEADER_SIZE - 1) As Byte

        CommonLib.StrToByte(tbuf, LOGO_BINDATA_HEADER_STR_CALTETIX)

        WriteSize = 0
        ' Each field copies as many bytes as its string has characters. Example offsets: the
        ' 23-character identifier fills bytes 0 to 22 with a zero at 23, the version field starts
        ' at 24, the type field at 32, and the first two-byte marker lands at 39 and 40.
        Array.Copy(tbuf, 0, headArray, WriteSize, LOGO_BINDATA_HEADER_STR_CALTETIX.Length)
        WriteSize += LOGO_BINDATA_HEADER_STR_CALTETIX.Length

        WriteSize += 1

        Array.Clear(tbuf, 0, tbuf.Length)
        CommonLib.StrToByte(tbuf, LOGO_BINDATA_HEADER_STR_VER)
        Array.Copy(tbuf, 0, headArray, WriteSize, LOGO_BINDATA_HEADER_STR_VER.Length)
        WriteSize += LOGO_BINDATA_HEADER_STR_VER.Length
        WriteSize += 1

        Array.Clear(tbuf, 0, tbuf.Length)
        CommonLib.StrToByte(tbuf, LOGO_BINDATA_HEADER_STR_TYPE)
        Array.Copy(tbuf, 0, headArray, WriteSize, LOGO_BINDATA_HEADER_STR_TYPE.Length)
        WriteSize += LOGO_BINDATA_HEADER_STR_TYPE.Length
        WriteSize += 1

        ' A fixed two-byte marker comes before each of the model, OEM and derivative fields.
        headArray(WriteSize + 0) = 77
        headArray(WriteSize + 1) = 58
        WriteSize += 2

        Array.Clear(tbuf, 0, tbuf.Length)
        CommonLib.StrToByte(tbuf, ModelField)
        Array.Copy(tbuf, 0, headArray, WriteSize, ModelField.Length)
        WriteSize += ModelField.Length
        WriteSize += 1

        headArray(WriteSize + 0) = 79
        headArray(WriteSize + 1) = 58
        WriteSize += 2

        Array.Clear(tbuf, 0, tbuf.Length)
        CommonLib.StrToByte(tbuf, OEMField)
        Array.Copy(tbuf, 0, headArray, WriteSize, OEMField.Length)
        WriteSize += OEMField.Length
        WriteSize += 1

        headArray(WriteSize + 0) = 68
        headArray(WriteSize + 1) = 58
        WriteSize += 2

        Array.Clear(tbuf, 0, tbuf.Length)
        CommonLib.StrToByte(tbuf, DerivField)
        Array.Copy(tbuf, 0, headArray, WriteSize, DerivField.Length)
        WriteSize += DerivField.Length
        WriteSize += 1

        ' DataLength is stored in four bytes, lowest first, and only its low 32 bits are kept.
        ' Example: 0x12345 is written as hex 45 23 01 00.
        headArray(WriteSize + 0) = CByte((DataLength) And (&HFF))
        headArray(WriteSize + 1) = CByte((DataLength >> 8) And &HFF)
        headArray(WriteSize + 2) = CByte((DataLength >> 16) And &HFF)
        headArray(WriteSize + 3) = CByte((DataLength >> 24) And &HFF)
        WriteSize += 4

        ' FlashAddr follows in the same four-byte order, lowest byte first.
        headArray(WriteSize + 0) = CByte((FlashAddr) And &HFF)
        headArray(WriteSize + 1) = CByte((FlashAddr >> 8) And &HFF)
        headArray(WriteSize + 2) = CByte((FlashAddr >> 16) And &HFF)
        headArray(WriteSize + 3) = CByte((FlashAddr >> 24) And &HFF)
    End Sub

    Private Function GetLogoControlType(ByVal pfile As ProfileModel) As Integer
        Dim glkType As Integer

        ' The kind is chosen by the first matching combination of image type, restriction,
        ' run-length flags and, for some kinds, maximum file size. If nothing matches,
        ' PJCC_GL_KIND_OTHER is kept.
        glkType = PJCC_GL_KIND_OTHER

        '!< ロゴ制御(PJCC_GL_KIND_GDT):世代管理
        If pfile.Func.LogoSupportImageType = 2 AndAlso
              pfile.Func.LogoRestrict = 0 AndAlso
              pfile.Func.UseLogoRunLengthEncoding = False AndAlso
              pfile.Func.RunLengthEncodingType = 0 Then
            glkType = PJCC_GL_KIND_GDT
            '!< ロゴ制御(PJCC_GL_KIND_TM16):三合16色
        ElseIf pfile.Func.LogoSupportImageType = 2 AndAlso
                  pfile.Func.LogoRestrict = 5 AndAlso
                  pfile.Func.UseLogoRunLengthEncoding AndAlso
                 pfile.Func.RunLengthEncodingType = 0 AndAlso
                 pfile.Func.LogoMaxFileSize = 65536 Then
            ' Image type 2 with restriction 5 and run-length encoding is split by LogoMaxFileSize:
            ' 65536 gives TM16, 1024000 gives TM32, and any other size falls through to
            ' PJCC_GL_KIND_OTHER.
            glkType = PJCC_GL_KIND_TM16
            '!< ロゴ制御(PJCC_GL_KIND_TM32):三合32色
        ElseIf pfile.Func.LogoSupportImageType = 2 AndAlso
                    pfile.Func.LogoRestrict = 5 AndAlso
                    pfile.Func.UseLogoRunLengthEncoding AndAlso
                   pfile.Func.RunLengthEncodingType = 0 AndAlso
                   pfile.Func.LogoMaxFileSize = 1024000 Then
            glkType = PJCC_GL_KIND_TM32

            '!< ロゴ制御(PJCC_GL_KIND_STD):一般的ロゴ
        ElseIf pfile.Func.LogoSupportImageType = 3 AndAlso
                    pfile.Func.LogoRestrict = 3 AndAlso
                    pfile.Func.UseLogoRunLengthEncoding = False AndAlso
                   pfile.Func.RunLengthEncodingType = 0 Then
            glkType = PJCC_GL_KIND_STD
            '!< ロゴ制御(PJCC_GL_KIND_IMG):画像として扱う設定
        ElseIf pfile.Func.LogoSupportImageType = 4 AndAlso
                    pfile.Func.LogoRestrict = 4 AndAlso
                    pfile.Func.UseLogoRunLengthEncoding = False AndAlso
                    pfile.Func.RunLengthEncodingType = 0 Then
            glkType = PJCC_GL_KIND_IMG
            '!< ロゴ制御(PJCC_GL_KIND_HRU):七号ラン
        ElseIf pfile.Func.LogoSupportImageType = 2 AndAlso
                    pfile.Func.LogoRestrict = 6 AndAlso
                    pfile.Func.UseLogoRunLengthEncoding AndAlso
                    pfile.Func.RunLengthEncodingType = 1 Then
            glkType = PJCC_GL_KIND_HRU
        ElseIf pfile.Func.LogoSupportImageType = 5 AndAlso
                pfile.Func.LogoRestrict = 5 AndAlso
                pfile.Func.UseLogoRunLengthEncoding = False AndAlso
                pfile.Func.RunLengthEncodingType = 0 AndAlso
                pfile.Func.LogoMaxFileSize = 1024000 AndAlso
            pfile.Func.UseRestrict Then
            ' IMG_GAMMA requires image type 5, restriction 5, no run-length encoding, a 1024000
            ' maximum size and UseRestrict, all at once.
            glkType = PJCC_GL_KIND_IMG_GAMMA
        End If

        Return glkType
    End Function


    '----------------------------------------------------------------------------------------------------------------------
    '   ロゴパスワード設定画面の前処理（パスワードの状態と利用コードの取得）
    '----------------------------------------------------------------------------------------------------------------------
    Private Function LogoPasswordSettingsPretreatmentProc(ByRef PasswordStatus As Byte, ByRef RequestCode As String) As Integer
        ' Reads the logo password status and request code before the settings dialog opens. The
        ' ByRef parameters shadow the members of the same names, so only the caller's variables
        ' are written. Returns -134 when not connected, otherwise the first failing SDK code, or
        ' the request-code result on success.
        Dim MsgErr As String = Nothing
        Dim FrmShow As Form
        Dim Result As Integer

        ' -134 until CommStartProc runs, as in LogoPasswordSettingsExecuteProc.
        Result = -134

        FrmShow = FrmManeger.GetShowForm
        If (FrmShow Is Nothing) Then
            FrmShow = Me
        End If
        FrmShow.Cursor = Cursors.WaitCursor

        If (AppCtlInf.GetCurrentPjInfo.IsConnected = False) Then
            MsgErr = m_Resources.GetString("MsgErrorNoConnection")
        Else
            ' CommStartProc shows its own errors.
            Result = CommStartProc(False)
        End If

        ' Status first, then the request code, as LogoTransExecuteProc asks them.
        If (Result >= OK_NO) Then
            Result = funcGetLogoPasswordStatus(CommDevId, PasswordStatus)
            If (Result >= OK_NO) Then
                Result = funcGetLogoRequestCode(CommDevId, RequestCode)
            End If
            ' A failed status read skips the request-code read, and either failure is shown once
            ' here.
            If (Result < OK_NO) Then
                CommErrorMsgDraw(Result)
            End If
        End If

        FrmShow.Cursor = Cursors.Default
        If (MsgErr <> Nothing) Then
            MessageBox.Show(FrmShow, MsgErr, m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' The device is closed after the reads, so the execute step opens it again through
        ' CommStartProc.
        funcDeviceClose(False)

        Return Result
    End Function

End Class
