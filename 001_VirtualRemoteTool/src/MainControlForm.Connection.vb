' Connects this form to a projector over LAN, serial, DDC/CI or WinUSB, refreshes its status, and
' carries out the power and AV mute toggles. ConnectionProc validates the settings and hands off
' to ConnectionSubProc, or to ConnectionDedicatedDdcProc for DDC/CI, which open the device behind
' a ConnectForm progress window and read projector info into a temporary ProjectorInfo that is
' committed only on success. CommStartProc later reopens the device from the committed info
' whenever CommDevId is INVALID_DATA and re-reads it. The toggles call CommStartProc first and
' funcDeviceClose(False) last. The projector search dialog reports back through BeginInvoke into
' PjSearchCloseProc, which may rewrite the LAN settings and queue a reconnect; CommDevId,
' AppCtlInf's current projector info and StateTransition are the state these paths share.
#Region "Imports"
Imports System.Net.Sockets
#End Region

Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

#Region "Control Event"

    '*****************************************************************************
    ' 関数名：UpdateProjectorStatusProc
    ' 機能　：機器情報更新処理
    ' 引数　：errcd エラーコード（参照）
    ' 戻り値：成功（True）失敗（False）
    '*****************************************************************************
    Private Function UpdateProjectorStatusProc(ByRef errcd As Integer) As Boolean

        Dim res As Integer
        Dim ShowFrm As Form
        Dim FuncRet As Boolean

        ' The wait cursor goes on whichever form the manager reports as shown, falling back to
        ' this form when it reports none; the other methods here use the same pattern for cursors
        ' and message boxes.
        ShowFrm = FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If
        ShowFrm.Cursor = Cursors.WaitCursor

        ' errcd receives CommStartProc's code as is: 0 for the same projector, 1 when the model or
        ' name changed, negative on failure. Only its sign decides the Boolean result.
        errcd = CommStartProc()
        If errcd >= 0 Then
            FuncRet = True
        Else
            FuncRet = False
        End If

        ' The cursor is restored before the device is closed, and funcDeviceClose(False) runs on
        ' both the success and failure paths before returning.
        ShowFrm.Cursor = Cursors.Default

        '機器通信を終了する
        funcDeviceClose(False)

        Return FuncRet

    End Function

#End Region

#Region "Control Event"

    ''' <summary>
    ''' When disconnect is True, the old device is closed first. Device is still the old type at the
    ''' DDC/CI test, so the current info is reset only when leaving DDC/CI; moving the assignment
    ''' below above that test would break this.
    ''' </summary>
    Private Sub ChangeActiveDevice(ByVal dev As DeviceSetting.DeviceType, Optional ByVal disconnect As Boolean = True)
        If disconnect = True Then
            funcDeviceClose(True)

            If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
                Me.AppCtlInf.InitCurrentPjInfo()
            End If
        End If

        Me.AppCtlInf.AppOption.Device.Device = dev
        ' Projector info is reinitialised for the new type only when the current entry is not
        ' connected, so a live connection's info survives the switch.
        If Me.AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            Me.AppCtlInf.InitPjInfo(dev)
        End If

        ' Listeners receive the updated control info and profile, with Nothing as the third
        ' argument.
        RaiseEvent ChangeProjectorStatus(Me.AppCtlInf, Me.CurrentProfile, Nothing)
    End Sub

#End Region

#Region "Control Event2"

    '*****************************************************************************
    ' 関数名：ShowPjSearch
    '*****************************************************************************
    Private Sub ShowPjSearch()
        ' Host stays Nothing unless the active LAN connection was made by IP address. It is passed
        ' to PreConnectSelectLastPj so the search can start from that projector.
        Dim Host As String = Nothing

        If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.Lan AndAlso _
            Me.AppCtlInf.GetCurrentPjInfo.IsConnected = True AndAlso _
            Me.AppCtlInf.AppOption.Device.LanType = DeviceSetting.LanSelType.IPAddress Then

            Host = Me.AppCtlInf.AppOption.Device.LanIpAddress
        End If

        '機器通信を終了する
        funcDeviceClose(False)


        ' The dialog is created once and kept in PjSearch. Its three handlers are attached only at
        ' creation, which is why PjSearchCloseProc detaches them before disposing it.
        If Me.PjSearch Is Nothing Then

            Me.PjSearch = New PelviNexSearch
            AddHandler Me.PjSearch.OnCloseCancel, AddressOf Me.PjSearchCancel
            AddHandler Me.PjSearch.OnCloseConnect, AddressOf Me.PjSearchConnect
            AddHandler Me.PjSearch.OnCloseShowHelp, AddressOf Me.PjSearchShowHelp
        End If

        Dim LangOpt As Integer
        ' Japanese and Chinese each map to their own value, and every other language falls back to
        ' English.
        Select Case Me.AppCtlInf.CurrentLanguage
            Case LanguageCodeTable.LANGUAGE_CODE.LC_JAPANESE
                LangOpt = PelviNexSearch.CS_LANGOPT_JAPAN
            Case LanguageCodeTable.LANGUAGE_CODE.LC_CHINESE
                LangOpt = PelviNexSearch.CS_LANGOPT_CHINESE
            Case Else
                LangOpt = PelviNexSearch.CS_LANGOPT_ENGLISH
        End Select

        ' A negative result from either PreConnectSelectCreate or PreConnectSelectStart aborts the
        ' search. PreConnectSelectLastPj is called only after creation succeeded.
        Dim AbortFlag As Boolean = False
        If Me.PjSearch.PreConnectSelectCreate(Me, LangOpt) < 0 Then
            AbortFlag = True
        Else
            Me.PjSearch.PreConnectSelectLastPj(Host)

            If Me.PjSearch.PreConnectSelectStart() < 0 Then
                AbortFlag = True
            End If
        End If

        ' On abort the search error is shown, then PjSearchCloseProc(False) disposes the dialog
        ' and brings back the normal view without connecting.
        If AbortFlag Then
            System.Windows.Forms.MessageBox.Show( _
                        Me.m_Resources.GetString("ErrMsgLanAutoSerach"), _
                        Me.m_Resources.GetString("CommonAppName"), _
                        System.Windows.Forms.MessageBoxButtons.OK, _
                        System.Windows.Forms.MessageBoxIcon.Error)

            Me.PjSearchCloseProc(False)

        End If
    End Sub

    ''' <summary>
    ''' The dialog's close events are not handled inline. BeginInvoke queues m_InvPjSearchEventProc
    ''' on this form's message loop with False for cancel, or True in PjSearchConnect, so the close
    ''' runs after the dialog's event returns.
    ''' </summary>
    Private Sub PjSearchCancel()
        Me.BeginInvoke(Me.m_InvPjSearchEventProc, New Object() {False})
    End Sub
    Private Sub PjSearchConnect()
        Me.BeginInvoke(Me.m_InvPjSearchEventProc, New Object() {True})
    End Sub
    Private Sub PjSearchShowHelp()
        ' The help parameter is a resource string sent as a ViewHelp action, queued asynchronously
        ' with this form as sender.
        Dim Param As String = New String(Me.m_Resources.GetString("ViewHelpPjSearch"))

        Dim EventArgs As New VRTActionEventArgs
        EventArgs.UserAction = VRTActionEventArgs.Action.ViewHelp
        EventArgs.Param = Param

        Me.BeginInvoke(Me.m_InvVRTActionProcProc, New Object() {Me, EventArgs})
    End Sub

    Private Sub PjSearchCloseProc(ByVal IsConnect As Boolean)
        ' IsToolBarShow stays True unless a reconnect is queued. In that case the reconnect itself
        ' drives the next view, so no view is shown here.
        Dim IsToolBarShow As Boolean = True

        If Not (Me.PjSearch Is Nothing) Then
            ' A connect is acted on only when the search returned at least one address, and only
            ' the first entry of IPArrayList is used.
            If (IsConnect = True) AndAlso (Me.PjSearch.IPArrayList.Count <> 0) Then
                ' Switching from a non-LAN device closes it first and, for DDC/CI, resets the
                ' current info, the same way ChangeActiveDevice does.
                If Me.AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.Lan Then
                    funcDeviceClose(True)

                    If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
                        Me.AppCtlInf.InitCurrentPjInfo()
                    End If

                    Me.WorkAppOption.Device.Device = DeviceSetting.DeviceType.Lan
                End If
                ' The new LAN settings are written into WorkAppOption and then copied into
                ' AppOption, so both agree. LanHost is cleared because LanType is now IPAddress,
                ' and the port is set to a fixed string.
                Me.WorkAppOption.Device.LanType = DeviceSetting.LanSelType.IPAddress
                Me.WorkAppOption.Device.LanIpAddress = CStr(Me.PjSearch.IPArrayList.Item(0))
                Me.WorkAppOption.Device.LanHost = Nothing
                Me.WorkAppOption.Device.LanPort = "7142"
                Me.AppCtlInf.AppOption.Copy(Me.WorkAppOption)

                Dim EventArgs As New VRTActionEventArgs
                EventArgs.UserAction = VRTActionEventArgs.Action.Reconnect

                ' The reconnect is queued rather than run here, so it starts after the dialog has
                ' been disposed below.
                Me.BeginInvoke(Me.m_InvVRTActionProcProc, New Object() {Me, EventArgs})
                IsToolBarShow = False

                Me.StateTransition = STATE_RESET_ALL
            End If

            ' The handlers are removed before Dispose so a disposed dialog keeps no reference back
            ' to this form.
            RemoveHandler Me.PjSearch.OnCloseCancel, AddressOf Me.PjSearchCancel
            RemoveHandler Me.PjSearch.OnCloseConnect, AddressOf Me.PjSearchConnect
            RemoveHandler Me.PjSearch.OnCloseShowHelp, AddressOf Me.PjSearchShowHelp

            Me.PjSearch.Dispose()
            Me.PjSearch = Nothing
        End If

        If IsToolBarShow Then

            ' With no reconnect queued, a set STATE_COMM_LAN_SET bit returns to the communication
            ' settings view and leaves StateTransition as it is. Otherwise the state is reset and
            ' the remote or toolbar view is shown, depending on the Skin option.
            If (Me.StateTransition And STATE_COMM_LAN_SET) <> 0 Then
                Dim EventArgs As New VRTActionEventArgs
                EventArgs.UserAction = VRTActionEventArgs.Action.ViewCommSettingsFromOptionSettings

                Me.BeginInvoke(Me.m_InvVRTActionProcProc, New Object() {Me, EventArgs})
            Else
                Me.StateTransition = STATE_RESET_ALL
                If Me.AppCtlInf.AppOption.AppOption.Skin = True Then
                    ShowAnyForm(ViewFromValue.Remote)
                Else
                    ShowAnyForm(ViewFromValue.Toolbar)
                End If
            End If
        End If
    End Sub

    '*****************************************************************************
    ' 関数名：ConnectionProc
    ' 機能　：機器接続処理
    ' 引数　：なし
    ' 戻り値：処理結果
    '*****************************************************************************
    Private Function ConnectionProc() As Integer
        ' Returns -2 when the LAN host or port is missing, otherwise ConnectionSubProc's result: 1
        ' on success, -1 on failure.
        Dim CommOpenRet As Integer

        '機器通信を終了する
        funcDeviceClose(True)

        ' 機器情報リセット
        Me.AppCtlInf.InitCurrentPjInfo()

        ' For WinUSB, USBWINConnectPjUpdate is called before any open is attempted.
        If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.WinUSB Then
            Dim AutoConnectReq As Integer = Me.CommSdk.USBWINConnectPjUpdate()
        End If

        If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.Lan Then
            Dim Host As String = Nothing
            Dim Port As String = Nothing

            ' The host comes from the address or the host name according to LanType. A VB string
            ' compared = Nothing is also True when it is empty, so "" returns -2 as well, before
            ' any progress window appears.
            If Me.AppCtlInf.AppOption.Device.LanType = DeviceSetting.LanSelType.IPAddress Then
                Host = Me.AppCtlInf.AppOption.Device.LanIpAddress
            Else
                Host = Me.AppCtlInf.AppOption.Device.LanHost
            End If
            Port = Me.AppCtlInf.AppOption.Device.LanPort

            If (Host = Nothing) Or (Port = Nothing) Then
                Return (-2)
            End If
        End If

        ' In demo mode the temporary info is prefilled with fixed identity values per device type.
        ' The DDC/CI branch and the other-types branch set the same values.
        Dim wkPjInf As New ProjectorInfo
        If Me.IsDemo Then
            If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.Lan Then
                wkPjInf.ConnectPjName = "NP3150"
                wkPjInf.MdlBase = 255
                wkPjInf.MdlId = 18
                wkPjInf.MdlType = 0
                wkPjInf.MdlYear = 8
            ElseIf Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
                wkPjInf.ConnectPjName = "NP-M350X"
                wkPjInf.MdlBase = 255
                wkPjInf.MdlId = 19
                wkPjInf.MdlType = 0
                wkPjInf.MdlYear = 16
            Else
                wkPjInf.ConnectPjName = "NP-M350X"
                wkPjInf.MdlBase = 255
                wkPjInf.MdlId = 19
                wkPjInf.MdlType = 0
                wkPjInf.MdlYear = 16
            End If
        End If

        CommOpenRet = Me.ConnectionSubProc(wkPjInf)

        ' Only a result of 1 is committed. The temporary info is copied into the current entry and
        ' marked connected; otherwise the current entry stays as reset above.
        If CommOpenRet = 1 Then
            Me.AppCtlInf.GetCurrentPjInfo.Copy(wkPjInf)
            Me.AppCtlInf.GetCurrentPjInfo.Connect = True

        End If

        ' The temporary info is disposed after its copy, and the device is closed before returning
        ' even after a successful connect.
        wkPjInf.Dispose()

        '機器通信を終了する
        funcDeviceClose(False)

        Return CommOpenRet
    End Function

    Private Function ConnectionSubProc(ByRef wkPjInf As ProjectorInfo) As Integer
        Dim conSub As ConnectForm
        Dim i As Integer

        ' DDC/CI takes its own path, which can try more than one communication logic.
        If Me.AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
            Return Me.ConnectionDedicatedDdcProc(wkPjInf)
        End If

        Dim COMAutoDetect As Boolean = False
        Dim SerialCom As Boolean = False
        Dim res As Integer

        Dim commPort As Integer
        Dim baudRate As Integer

        Dim devName As String = Nothing
        Dim deviceType As Integer
        Dim devOption As String = Nothing

        Dim devId As Integer
        Dim comRet As Integer

        deviceType = Me.AppCtlInf.AppOption.Device.Device

        ' Builds the device name per type. A serial CommPort of 0 selects auto-detection;
        ' otherwise the resource prefix and the number are joined, e.g. port 3 gives prefix + "3".
        ' DDC/CI and WinUSB indexes are shifted by one, so index 0 gives "DDCCI1". Other types
        ' leave devName Nothing.
        Select Case Me.AppCtlInf.AppOption.Device.Device
            Case DeviceSetting.DeviceType.Lan
                If Me.AppCtlInf.AppOption.Device.LanType = DeviceSetting.LanSelType.IPAddress Then
                    devName = Me.AppCtlInf.AppOption.Device.LanIpAddress
                Else
                    devName = Me.AppCtlInf.AppOption.Device.LanHost
                End If
                devOption = Me.AppCtlInf.AppOption.Device.LanPort
            Case DeviceSetting.DeviceType.Serial
                SerialCom = True
                If Me.AppCtlInf.AppOption.Device.CommPort = 0 Then
                    COMAutoDetect = True
                Else
                    devName = Me.m_Resources.GetString("SerialComm") + Me.AppCtlInf.AppOption.Device.CommPort.ToString()
                End If
            Case DeviceSetting.DeviceType.DdcCi
                devName = "DDCCI" & (Me.AppCtlInf.AppOption.Device.DdcCi + 1).ToString()
            Case DeviceSetting.DeviceType.WinUSB
                devName = "WinUSB" & (Me.AppCtlInf.AppOption.Device.WinUSB + 1).ToString()
            Case Else

        End Select

        ' The progress window is shown modeless and owned by this form. Because the open runs on
        ' the UI thread, DoEvents is needed to let it paint.
        conSub = New ConnectForm
        conSub.InfoMsg = Me.m_Resources.GetString("SPL_WIN4")
        conSub.Show(Me)
        conSub.OpenTimer = True
        conSub.ConnectTimer = False
        conSub.Activate()
        System.Windows.Forms.Application.DoEvents()

        ' Three open paths: auto-detect, a fixed serial port, or any other device. commPort and
        ' baudRate are passed to the serial paths, and their resulting values are what later goes
        ' into wkPjInf.
        If COMAutoDetect Then
            comRet = Me.funcConnectAutoSerialDeviceOpen(deviceType, commPort, baudRate, conSub)
        ElseIf SerialCom Then
            comRet = Me.funcConnectSerialDeviceOpen(deviceType, devName, baudRate, conSub, False)
        Else
            comRet = Me.funcConnectDeviceOpen(deviceType, devName, devOption, conSub)
        End If

        conSub.OpenTimer = False
        System.Windows.Forms.Application.DoEvents()

        ' With the open phase done, the open bar is set to half the maximum by integer division,
        ' e.g. a maximum of 101 gives 50.
        conSub.OpenVal = conSub.PrgBarMaximum \ 2

        ' For auto-detect the info message is left as it was instead of switching to the connect
        ' message.
        If Not COMAutoDetect Then conSub.InfoMsg = Me.m_Resources.GetString("SPL_WIN5")
        System.Windows.Forms.Application.DoEvents()

        Dim IsConnect As Integer = -1
        ' A non-negative open result is the device id. In demo mode CommDevId is not overwritten
        ' with it.
        If comRet >= 0 Then
            conSub.ConnectTimer = True
            System.Windows.Forms.Application.DoEvents()

            If Not Me.IsDemo Then
                Me.CommDevId = comRet
            End If

            ' After the info read succeeds, the connection parameters are saved into wkPjInf so
            ' CommStartProc can reopen the same target later: address and port for LAN, and for
            ' serial the detected or configured port plus the baud rate.
            res = funcGetPjInfo(Me.CommDevId, True, wkPjInf)
            If res >= 0 Then
                '機器情報を保存
                Select Case Me.AppCtlInf.AppOption.Device.Device
                    Case DeviceSetting.DeviceType.Lan
                        wkPjInf.LanConnect = devName
                        wkPjInf.LanPort = devOption
                    Case DeviceSetting.DeviceType.Serial
                        If COMAutoDetect Then
                            wkPjInf.CommPort = commPort
                        Else
                            wkPjInf.CommPort = Me.AppCtlInf.AppOption.Device.CommPort
                        End If
                        wkPjInf.CommBaudRate = baudRate

                    Case Else

                End Select

                IsConnect = 1

            Else
                ' A failed info read closes the device and marks it INVALID_DATA, so the next
                ' CommStartProc reopens it from scratch.
                Me.CommSdk.PJCommDevClose(Me.CommDevId)
                Me.CommDevId = INVALID_DATA

            End If
        End If

        conSub.OpenTimer = False
        conSub.ConnectTimer = False

        ' The connect bar is set to half, and WaitDoEvents(1) runs before the window closes. The
        ' result is 1 only when both the open and the info read succeeded, otherwise -1.
        conSub.ConnectVal = conSub.PrgBarMaximum \ 2

        CommonLib.WaitDoEvents(1)

        conSub.Close()
        conSub.Dispose()

        Return IsConnect
    End Function


    Private Function ConnectionDedicatedDdcProc(ByRef wkPjInf As ProjectorInfo) As Integer
        Dim res As Object


        Dim devName As String = Nothing
        Dim deviceType As Integer
        Dim devOption As String = Nothing

        Dim devId As Integer
        Dim comRet As Integer

        Dim selfDeterm(2) As Integer

        Dim retVal As Integer = -1

        Dim InnerLoopMax As Integer
        Dim execCnt As Integer
        Dim apiRet As Integer

        ' A CommLogic other than -1 allows a single attempt with that value. Otherwise two values
        ' are tried, the stored DdcCiCommLogic first: 4 gives the order 4 then 3, and any other
        ' stored value gives 3 then 4.
        If Me.CommLogic <> -1 Then
            InnerLoopMax = 1

            selfDeterm(0) = Me.CommLogic
        Else
            InnerLoopMax = 2

            If Me.AppCtlInf.AppOption.Device.DdcCiCommLogic = 4 Then
                selfDeterm(0) = 4
                selfDeterm(1) = 3

            Else
                selfDeterm(0) = 3
                selfDeterm(1) = 4

            End If
        End If

        Dim conSub As ConnectForm
        conSub = New ConnectForm
        conSub.InfoMsg = Me.m_Resources.GetString("SPL_WIN4")
        conSub.Show(Me)
        conSub.OpenTimer = False
        conSub.ConnectTimer = False
        conSub.Activate()
        System.Windows.Forms.Application.DoEvents()

        deviceType = Me.AppCtlInf.AppOption.Device.Device
        devName = "DDCCI" & (Me.AppCtlInf.AppOption.Device.DdcCi + 1).ToString()
        devOption = Nothing

        ' Each attempt sets the library's communication logic option before opening. The bars
        ' advance a quarter per phase, so with a maximum of 100 the open bar is at 25 after one
        ' attempt and 50 after two. A failed open simply moves on to the next attempt.
        For execCnt = 0 To InnerLoopMax - 1
            conSub.OpenTimer = True
            conSub.InfoMsg = Me.m_Resources.GetString("SPL_WIN4")
            System.Windows.Forms.Application.DoEvents()

            apiRet = Me.CommSdk.DdcCiSetLibraryOption(OPT_COMMLOGIC, selfDeterm(execCnt), True)

            comRet = Me.funcConnectDeviceOpen(deviceType, devName, devOption, conSub)

            conSub.OpenTimer = False
            conSub.OpenVal += conSub.PrgBarMaximum \ 4 : conSub.OpenCnt += conSub.PrgBarMaximum \ 4
            System.Windows.Forms.Application.DoEvents()


            If comRet >= 0 Then
                conSub.ConnectTimer = True
                conSub.InfoMsg = Me.m_Resources.GetString("SPL_WIN5")
                System.Windows.Forms.Application.DoEvents()

                If Not Me.IsDemo Then
                    Me.CommDevId = comRet
                End If

                apiRet = funcGetPjInfo(Me.CommDevId, True, wkPjInf)
                conSub.OpenTimer = False

                conSub.ConnectTimer = False
                conSub.ConnectVal += conSub.PrgBarMaximum \ 4 : conSub.ConnectCnt += conSub.PrgBarMaximum \ 4
                System.Windows.Forms.Application.DoEvents()

                ' On success in automatic mode, the working value is stored in DdcCiCommLogic so
                ' it is tried first next time.
                If apiRet >= 0 Then
                    If Me.CommLogic = -1 Then
                        Me.AppCtlInf.AppOption.Device.DdcCiCommLogic = selfDeterm(execCnt)
                    End If

                    retVal = 1

                    Exit For
                Else
                    ' A failed info read closes the device and marks it INVALID_DATA before the
                    ' next attempt.
                    Me.CommSdk.PJCommDevClose(Me.CommDevId)
                    Me.CommDevId = INVALID_DATA

                End If

            End If
        Next

        ' When every attempt failed in automatic mode, the library option is set back to the
        ' stored DdcCiCommLogic, so the last value tried does not stay active.
        If retVal <> 1 Then
            If Me.CommLogic = -1 Then
                apiRet = Me.CommSdk.DdcCiSetLibraryOption(OPT_COMMLOGIC, Me.AppCtlInf.AppOption.Device.DdcCiCommLogic, True)
            End If

        End If

        conSub.OpenTimer = False
        conSub.ConnectTimer = False
        ' Both bars end at half whatever the outcome. The result is 1 on success, otherwise -1.
        conSub.OpenVal = conSub.PrgBarMaximum \ 2
        conSub.ConnectVal = conSub.PrgBarMaximum \ 2
        CommonLib.WaitDoEvents(1)

        conSub.Close()
        conSub.Dispose()

        Return retVal
    End Function

#End Region

#Region "Control Event3"

    Private Function CommStartProc(Optional ByVal Compulsion As Boolean = False) As Integer
        Dim ret As Integer
        Dim PjInf As ProjectorInfo

        ' Results: 0 in demo mode; -1 when not connected; a negative open code after showing its
        ' message; 0 when the same projector answered; 1 when its model code or name differs; a
        ' negative read code after showing its message.
        If Me.IsDemo Then Return 0

        If Not Me.AppCtlInf.GetCurrentPjInfo.IsConnected Then Return -1

        ' Compulsion is set True here, so funcGetPjInfo receives True whatever the caller passed.
        Compulsion = True

        '通信デバイスが開かれていない
        If Me.CommDevId = INVALID_DATA Then
            Dim deviceType As Integer
            Dim devName As String = Nothing
            Dim devOption As String = Nothing
            Dim DevChk As Boolean

            deviceType = Me.AppCtlInf.AppOption.Device.Device
            DevChk = False

            ' The device is reopened from the committed projector info rather than AppOption for
            ' LAN and serial. CommBaudRate indexes the table, so 0 gives "115200" and 2 gives
            ' "9600"; an index outside 0 to 4 throws. DDC/CI and WinUSB use AppOption indexes,
            ' shifted by one as in ConnectionSubProc.
            Select Case Me.AppCtlInf.AppOption.Device.Device
                Case DeviceSetting.DeviceType.Lan
                    devName = Me.AppCtlInf.GetCurrentPjInfo.LanConnect

                    devOption = Me.AppCtlInf.GetCurrentPjInfo.LanPort
                    DevChk = True
                Case DeviceSetting.DeviceType.Serial
                    Dim BaudRate() As String = New String() _
                                        {"115200", _
                                        "4800", _
                                        "9600", _
                                        "19200", _
                                        "38400" _
                                        }

                    devName = Me.m_Resources.GetString("SerialComm") + Me.AppCtlInf.GetCurrentPjInfo.CommPort.ToString()
                    devOption = BaudRate(Me.AppCtlInf.GetCurrentPjInfo.CommBaudRate)
                Case DeviceSetting.DeviceType.DdcCi
                    devName = "DDCCI" & (Me.AppCtlInf.AppOption.Device.DdcCi + 1).ToString()
                Case DeviceSetting.DeviceType.WinUSB
                    devName = "WinUSB" & (Me.AppCtlInf.AppOption.Device.WinUSB + 1).ToString()
                Case Else

            End Select

            ' DevChk is True only for LAN. On an open failure the error is shown and the code
            ' returned without calling funcDeviceClose.
            ret = Me.funcDeviceOpen(deviceType, devName, devOption, DevChk)

            If ret >= 0 Then
                If Not Me.IsDemo Then
                    Me.CommDevId = ret
                End If
            Else
                Me.CommOpenErrorMsgDraw(ret)

                Return ret
            End If
            Compulsion = True
        End If

        'プロジェクタより機器情報を取得
        PjInf = New ProjectorInfo
        ' The info is read into a copy, so the committed entry is untouched when the read fails.
        PjInf.Copy(Me.AppCtlInf.GetCurrentPjInfo)

        ret = funcGetPjInfo(Me.CommDevId, Compulsion, PjInf)

        If ret >= 0 Then
            Dim existModelCode As UInteger = Me.AppCtlInf.GetCurrentPjInfo.GetModelCode
            Dim currentModelCode As UInteger = PjInf.GetModelCode

            ' The same model code but a different ConnectPjName still yields 1. On any successful
            ' read the fresh info replaces the committed entry.
            If (existModelCode = currentModelCode) AndAlso (Me.AppCtlInf.GetCurrentPjInfo.ConnectPjName = PjInf.ConnectPjName) Then
                ret = 0
            Else
                ret = 1
            End If
            Me.AppCtlInf.GetCurrentPjInfo.Copy(PjInf)
        Else
            ' On a read failure the message is shown and the device is closed.
            Me.CommErrorMsgDraw(ret)

            funcDeviceClose(False)

        End If
        PjInf.Dispose()

        Return ret

    End Function

    Private Sub CommOpenErrorMsgDraw(ByVal errno As Integer)
        Dim msgTitle As String
        Dim msgBody As String
        Dim MsgStr As String

        Dim ShowFrm As Form
        ShowFrm = Me.FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If

        msgTitle = Me.m_Resources.GetString("CommonAppName")
        ' Codes -2, -4, -5, -6, -9 and -10 share the generic COMM_ERR25 text with the code
        ' appended, plus a specific second line. For example, -4 gives that text with "-4", a
        ' newline, then COMM_ERR21. Codes -3 and -7 have single messages, and any other code gives
        ' the generic connection failure.
        Select Case errno
            Case -2
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR5")
            Case -3
                msgBody = Me.m_Resources.GetString("COMM_ERR6")
            Case -4
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR21")
            Case -5
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR22")
            Case -6
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR23")
            Case -7
                msgBody = Me.m_Resources.GetString("COMM_ERR24")
            Case -9
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR26")
            Case -10    'その他
                msgBody = Me.m_Resources.GetString("COMM_ERR25")
                msgBody = CommonLib.AppendStringMsg(msgBody, errno.ToString)
                msgBody += ControlChars.NewLine + Me.m_Resources.GetString("COMM_ERR31")
            Case Else
                msgBody = Me.m_Resources.GetString("ErrMsgFailedConnection")
        End Select

        MessageBox.Show(ShowFrm, _
                    msgBody, _
                    msgTitle, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Logo upload errors: LOGO_ERR12, and for the communication codes the same second line
    ''' CommErrorMsgDraw shows. -99 is the user's own cancel and shows nothing.
    ''' </summary>
    Private Sub LogoCommErrorMsgDraw(ByVal errno As Integer)
        Dim msgTitle As String
        Dim msgBody As String

        If errno = -99 Then
            Exit Sub
        End If

        Dim ShowFrm As Form
        ShowFrm = Me.FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If

        msgTitle = Me.m_Resources.GetString("CommonAppName")
        msgBody = Me.m_Resources.GetString("LOGO_ERR12")
        ' Any code outside -2 to -5, e.g. -1, leaves LOGO_ERR12 as the entire message.
        Select Case errno
            Case -2 'コントロールID不整合
                msgBody = msgBody & vbCrLf & Me.m_Resources.GetString("COMM_ERR31")
            Case -3 'プロジェクタ対応コマンドでない場合
                msgBody = msgBody & vbCrLf & Me.m_Resources.GetString("COMM_ERR2")
            Case -4 '送信失敗
                msgBody = msgBody & vbCrLf & Me.m_Resources.GetString("CommErrTrans")
            Case -5  '受信失敗
                msgBody = msgBody & vbCrLf & Me.m_Resources.GetString("CommErrReceive")
        End Select
        MessageBox.Show(ShowFrm, _
                    msgBody, _
                    msgTitle, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)

    End Sub

    Private Sub CommErrorMsgDraw(ByVal errno As Integer)
        Dim msgTitle As String
        Dim msgBody As String
        Dim MsgStr As String

        Dim ShowFrm As Form
        ShowFrm = Me.FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If

        msgTitle = Me.m_Resources.GetString("CommonAppName")
        ' Any code not listed, including -1 and -99, shows COMM_ERR3; callers that treat -99 as a
        ' cancel filter it out before calling.
        Select Case errno
            Case -2 'コントロールID不整合
                msgBody = Me.m_Resources.GetString("COMM_ERR31")
            Case -3 'プロジェクタ対応コマンドでない場合
                msgBody = Me.m_Resources.GetString("COMM_ERR2")
            Case -4 '送信失敗
                msgBody = Me.m_Resources.GetString("CommErrTrans")
            Case -5  '受信失敗
                msgBody = Me.m_Resources.GetString("CommErrReceive")
            Case Else
                msgBody = Me.m_Resources.GetString("COMM_ERR3")
        End Select
        MessageBox.Show(ShowFrm, _
                    msgBody, _
                    msgTitle, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)

    End Sub


    Private Function TogglePowerProc() As Integer
        Dim ItemStr As String
        Dim ret As Integer
        Dim MsgStr As String
        Dim IntBuf As Integer

        Dim SetValue As Integer

        Dim ShowFrm As Form

        Dim iValue As Integer

        ' ret starts at -134, so the not-connected case skips the whole body and returns -134 with
        ' the no-connection message.
        ret = -134
        ShowFrm = Nothing

        ItemStr = Nothing
        MsgStr = Nothing

        ShowFrm = Me.FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If

        ShowFrm.Cursor = Cursors.WaitCursor

        If Not Me.AppCtlInf.GetCurrentPjInfo.IsConnected Then
            ItemStr = Me.m_Resources.GetString("MsgErrorNoConnection")
        Else
            ret = CommStartProc()
        End If

        If ret >= 0 Then

            ' The target is the opposite of the current power state: on gives 0 (off), off gives 1
            ' (on).
            If Me.AppCtlInf.GetCurrentPjInfo.IsPowerOn Then
                SetValue = 0
            Else
                SetValue = 1
            End If

            With Me.CurrentProfile
                ' A profile without the power command, or a lamp that is cooling, stops here with
                ' a message and -134.
                If Not .Func.SetPowerOn Then
                    ItemStr = Me.m_Resources.GetString("OTHER_9015")
                    ret = -134
                ElseIf Me.AppCtlInf.GetCurrentPjInfo.IsLampCooling Then
                    ItemStr = Me.m_Resources.GetString("OTHER_ERR10")
                    ret = -134
                End If

                ' ItemStr still Nothing means no refusal. The confirmation is asked with the
                ' normal cursor, and Cancel sets ret to -99 without sending anything.
                If ItemStr = Nothing Then
                    Dim MsgTitle As String
                    Dim MsgBody As String
                    Dim MsgStr2 As String

                    Dim ConfResult As System.Windows.Forms.DialogResult

                    MsgTitle = Me.m_Resources.GetString("CommonAppName")
                    If SetValue = 1 Then
                        MsgBody = Me.m_Resources.GetString("OTHER_9016")
                    Else
                        MsgBody = Me.m_Resources.GetString("OTHER_9017")
                    End If

                    ShowFrm.Cursor = Cursors.Default
                    ConfResult = MessageBox.Show(ShowFrm, _
                                            MsgBody, MsgTitle, _
                                            MessageBoxButtons.OKCancel, _
                                            MessageBoxIcon.Question)
                    If ConfResult = System.Windows.Forms.DialogResult.OK Then
                        ShowFrm.Cursor = Cursors.WaitCursor
                        Dim PowerRet As Integer
                        If SetValue = 1 Then
                            PowerRet = Me.funcPowerOn(Me.CommDevId)
                        Else
                            PowerRet = Me.funcPowerOff(Me.CommDevId)
                        End If

                        ' -99 from the power call is neither shown nor copied into ret. Any other
                        ' negative code is shown and returned.
                        If (PowerRet < 0) AndAlso (PowerRet <> -99) Then
                            ShowFrm.Cursor = Cursors.Default

                            Me.CommErrorMsgDraw(PowerRet)

                            ret = PowerRet
                        End If

                    Else

                        ret = -99
                    End If

                    ' In demo mode the projector state is simulated: ProcessingStatus becomes 4
                    ' when powering on and 0 when powering off, and the signal, input and mute
                    ' fields are set to fixed values.
                    If (ret >= 0) AndAlso (Me.IsDemo = True) Then
                        If SetValue = 1 Then
                            Me.AppCtlInf.GetCurrentPjInfo.ProcessingStatus = 4
                        Else
                            Me.AppCtlInf.GetCurrentPjInfo.ProcessingStatus = 0
                        End If
                        Me.AppCtlInf.GetCurrentPjInfo.SignalStatus = 255

                        Me.AppCtlInf.GetCurrentPjInfo.InputSlot = 1
                        Me.AppCtlInf.GetCurrentPjInfo.InputSource = 1
                        Me.AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = 0
                        Me.AppCtlInf.GetCurrentPjInfo.SoundMuteStatus = 0
                        Me.AppCtlInf.GetCurrentPjInfo.OSDMuteStatus = 0
                        Me.AppCtlInf.GetCurrentPjInfo.FreezeStatus = 0
                    End If
                End If
            End With
        End If
        ShowFrm.Cursor = Cursors.Default

        ' Refusal messages are shown only after the cursor is restored. VB's <> Nothing is True
        ' for any non-empty string.
        If ItemStr <> Nothing Then
            Dim MsgTitle As String

            MsgTitle = Me.m_Resources.GetString("CommonAppName")
            MessageBox.Show(ShowFrm, _
                            ItemStr, MsgTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        End If

        ' The device is closed on every path, including refusals and cancels.
        funcDeviceClose(False)

        Return ret
    End Function

    Private Function NeedExchangeComponentTerminal(ByRef term As Byte) As Boolean
        Dim Exchanged As Boolean

        Exchanged = False
        ' Only terminal 18 is examined. The current model code is compared against seven codes
        ' packed as base << 16 + id << 8 + type, e.g. base 8, id 0, type 7 gives 524288 + 0 + 7 =
        ' 524295.
        If term = 18 Then

            Dim i As Integer
            Dim MdlBase() As Byte = {8, 8, 8, 8, 8, 8, 8}
            Dim MdlId() As Byte = {0, 0, 0, 1, 1, 0, 1}
            Dim MdlType() As Byte = {7, 9, 16, 9, 16, 17, 17}

            Dim pjCode As UInteger

            pjCode = Me.AppCtlInf.GetCurrentPjInfo.GetModelCode

            For i = 0 To 6
                Dim lWk As UInteger

                lWk = (System.Convert.ToUInt32(MdlBase(i)) << 16) + _
                      (System.Convert.ToUInt32(MdlId(i)) << 8) + _
                       System.Convert.ToUInt32(MdlType(i))

                ' On the first match, term is rewritten to 16 through ByRef and True is returned.
                ' Otherwise term is unchanged and the result is False.
                If lWk = pjCode Then
                    Exchanged = True
                    term = 16
                    Exit For
                End If
            Next


        End If

        Return Exchanged

    End Function


    '*****************************************************************************
    ' 関数名：ToggleAVMuteProc
    ' 機能　：映像音声Mute（ON/OFF）処理
    ' 引数　：なし
    ' 戻り値：処理結果
    '*****************************************************************************
    Private Function ToggleAVMuteProc() As Integer
        Dim ItemStr As String
        Dim ret As Integer
        Dim MsgStr As String
        Dim IntBuf As Integer

        Dim MuteStart As Boolean
        Dim SetValue As Integer

        Dim ShowFrm As Form

        Dim iValue As Integer

        ' As in TogglePowerProc, -134 is the result when not connected or when the request is
        ' refused.
        ret = -134
        ShowFrm = Nothing

        ItemStr = Nothing
        MsgStr = Nothing

        ShowFrm = Me.FrmManeger.GetShowForm()
        If ShowFrm Is Nothing Then
            ShowFrm = Me
        End If

        ShowFrm.Cursor = Cursors.WaitCursor

        If Not Me.AppCtlInf.GetCurrentPjInfo.IsConnected Then
            ItemStr = Me.m_Resources.GetString("MsgErrorNoConnection")
        Else
            ret = CommStartProc()
        End If


        If ret >= 0 Then

            ' The mute direction follows the picture mute state alone: 1 gives unmute (0), and any
            ' other value gives mute (1).
            If Me.AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = 1 Then
                SetValue = 0
            Else
                SetValue = 1
            End If

            With Me.CurrentProfile
                ' Refused when the profile supports neither picture nor sound mute and has no OSD
                ' command for this direction. For example, SetValue 1 with only SetOsdMuteOff
                ' supported is refused. A projector that is off gets the cooling or not-on message
                ' instead.
                If (Not .Func.SetPicMuteOn) And (Not .Func.SetSndMuteOn) And _
                    (((SetValue = 1) And (Not .Func.SetOsdMuteOn)) Or _
                     ((SetValue = 0) And (Not .Func.SetOsdMuteOff))) Then
                    ItemStr = Me.m_Resources.GetString("OTHER_9015")
                    ret = -134
                ElseIf (Me.AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                    If Me.AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                        ItemStr = Me.m_Resources.GetString("OTHER_ERR10")
                    Else
                        ItemStr = Me.m_Resources.GetString("OTHER_ERR9")
                    End If
                    ret = -134
                End If

                If ItemStr = Nothing Then
                    Dim MuteRet As Integer
                    ' Picture, sound and OSD mute are sent in that order. An unsupported step
                    ' counts as 0, and a negative result skips the later steps.
                    If .Func.SetPicMuteOn Then
                        MuteRet = Me.funcPictureMute(Me.CommDevId, SetValue)
                    Else
                        MuteRet = 0
                    End If

                    If MuteRet >= 0 Then
                        If .Func.SetSndMuteOn Then
                            MuteRet = Me.funcSoundMute(Me.CommDevId, SetValue)
                        Else
                            MuteRet = 0
                        End If
                        If MuteRet >= 0 Then
                            If (((SetValue = 1) And (.Func.SetOsdMuteOn)) Or _
                             ((SetValue = 0) And (.Func.SetOsdMuteOff))) Then
                                MuteRet = Me.funcOsdMute(Me.CommDevId, SetValue)
                            Else
                                MuteRet = 0
                            End If
                        End If
                    End If

                    ' -99 is not shown and does not replace ret. Any other negative code is shown
                    ' and returned.
                    If (MuteRet < 0) AndAlso (MuteRet <> -99) Then
                        ShowFrm.Cursor = Cursors.Default

                        Me.CommErrorMsgDraw(MuteRet)
                        ret = MuteRet
                    End If

                    ' In demo mode all three mute states are set to the target value, so the next
                    ' toggle reverses them.
                    If (ret >= 0) AndAlso (Me.IsDemo = True) Then
                        Me.AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = SetValue
                        Me.AppCtlInf.GetCurrentPjInfo.SoundMuteStatus = SetValue
                        Me.AppCtlInf.GetCurrentPjInfo.OSDMuteStatus = SetValue
                    End If
                End If
            End With
        End If
        ShowFrm.Cursor = Cursors.Default

        If ItemStr <> Nothing Then
            Dim MsgTitle As String

            MsgTitle = Me.m_Resources.GetString("CommonAppName")
            MessageBox.Show(ShowFrm, _
                            ItemStr, MsgTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        End If

        ' The device is closed on every path before the result is returned.
        funcDeviceClose(False)

        Return ret
    End Function


#End Region

End Class
