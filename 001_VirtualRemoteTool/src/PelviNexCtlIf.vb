''' <summary>
''' This class wraps PelviNexCtlIf.dll. Each Func* field is a delegate bound to one export by name in
''' the constructor. The higher-level methods build frames for PJAnyCommand: bytes 0 to 2 are fixed
''' per command, bytes 3 and 4 hold the data length, then come the data and a one-byte sum checksum.
''' Replies land in 129-byte buffers and are read at fixed offsets. The methods treat 0 or more as
''' success and fill their ByRef outputs only in that case.
''' </summary>
Public Class PelviNexCtlIf
    Implements IDisposable

    ' ------------------------------------------------
    ' ** DLL固有定数
    ' ------------------------------------------------
    Public Const DDCCI_COMM_LENGTH_MAX As Integer = 124
    ''' <summary>
    ''' Default DDC/CI length limit. PjGetModelName and PjGetModelField raise the limit to
    ''' DDCCI_COMM_LENGTH_MAX and then set it back to this value. PjGetModelName also uses it as the
    ''' number of name bytes copied out of the reply.
    ''' </summary>
    Public Const DDCCI_COMM_LENGTH_VRTAPP As Integer = 32

    ''' <summary>
    ''' These are values for the Retry argument of PJAnyCommand3.
    ''' </summary>
    Private Const DDCCI_RETRY_NONE As Integer = -1
    Private Const DDCCI_RETRY_ERRTRANSMITONLY As Integer = 0    '送信するが、エラーならリトライしない
    Private Const DDCCI_RETRY_ERRTRANSMITRECEIVE As Integer = 1
    ''' <summary>
    ''' Sent as frame byte 5 by PjSetLogoHeaderInfoCheck and as frame byte 11 by
    ''' PJFlashRomWriteProc. In both frames this byte is counted in the data length written to bytes
    ''' 3 and 4.
    ''' </summary>
    Private Const LOGO_WRITE_BUS_SIZE As Integer = 0

    ''' <summary>
    ''' Loader for PelviNexCtlIf.dll, created in the constructor. Every Func* delegate is obtained
    ''' from it, and Dispose releases it on either dispose path.
    ''' </summary>
    Private dllBind As LateBinding
    ''' <summary>
    ''' Released only when Dispose() runs, not on the disposing = False path. A value of Nothing is
    ''' skipped.
    ''' </summary>
    Private component As System.ComponentModel.Component

    ''' <summary>
    ''' Set at the end of the first Dispose call, so any later call releases nothing a second time.
    ''' </summary>
    Private disposed As Boolean = False

    ' ------------------------------------------------
    ' ** C言語で作成されたDLLの関数リスト
    ' ------------------------------------------------
    Private FuncDdcCiGetList As DdcCiGetListDelegate
    Private FuncPJCommDevOpen As PJCommDevOpenDelegate
    Private FuncPJGetStatus As PJGetStatusDelegate
    Private FuncPJSetPower As PJSetPowerDelegate
    Private FuncPJSetInput As PJSetInputDelegate
    Private FuncPJGetRunningStatus As PJGetRunningStatusDelegate

    ''' <summary>
    ''' Backs every frame-building method in this class except PJSetRemoteKeyCode, which goes
    ''' through FuncPJAnyCommand3 so it can pass a retry setting.
    ''' </summary>
    Private FuncPJAnyCommand As PJAnyCommandDelegate
    Private FuncPJAnyCommand3 As PJAnyCommand3Delegate
    Private FuncPJCommDevGetLastError As PJCommDevGetLastErrorDelegate
    Private FuncPJCommDevClose As PJCommDevCloseDelegate
    Private FuncPJSetPictureMute As PJSetPictureMuteDelegate
    Private FuncPJGetErrorStatus As PJGetErrorStatusDelegate
    Private FuncPJCommDevCheckOpenStatus As PJCommDevCheckOpenStatusDelegate
    Private FuncPJSetSoundMute As PJSetSoundMuteDelegate
    Private FuncPJSetOsdMute As PJSetOsdMuteDelegate

    Private FuncPJInitLogo As PJInitLogoDelegate
    Private FuncPJSetLogo As PJSetLogoDelegate
    Private FuncPJGetLogoAuthority As PJGetLogoAuthorityDelegate

    Private FuncPJCommDevSetAckTimeoutAndReSendCount As PJCommDevSetAckTimeoutAndReSendCountDelegate
    Private FuncPJCommDevSetReSendCycle As PJCommDevSetReSendCycleDelegate
    ' DDC/CI
    Private FuncDdcCiSetMaxLength As DdcCiSetMaxLengthDelegate
    Private FuncDdcCiSetLibraryOption As DdcCiSetLibraryOptionDelegate
    ' DDC/CI
    Private FuncDdcCiSetWaitTime As DdcCiSetWaitTimeDelegate

    Private FuncPJSetStatusCheckTimeForSetLogo As PJSetStatusCheckTimeForSetLogoDelegate

    Private FuncPjCommDevSetWinSock As PjCommDevSetWinSockDelegate

    Private FuncCommunicationLogEnable As CommunicationLogEnableDelegate

    Private FuncPJGetSecurityKeywordReq As PJGetSecurityKeywordReqDelegate
    Private FuncPJGetLogoAuthorityGet2 As PJGetLogoAuthorityGet2Delegate
    Private FuncPJSetPassword As PJSetPasswordDelegate
    Private FuncPJDeletePassword As PJDeletePasswordDelegate

    Private FuncUSBWINConnectPjUpdate As USBWINConnectPjUpdateDelegate

    ' ------------------------------------------------
    ' ● Function : PelviNexCtlIf(コンストラクタ) - 初期化
    ' ------------------------------------------------
    Public Sub New()
        ' 初期値設定
        Me.dllBind = Nothing

        ' DLLリンクオブジェクトの生成
        Me.dllBind = New LateBinding("PelviNexCtlIf.dll")

        ' DLL内関数の存在チェックと実体アドレスのリンク
        FuncDdcCiGetList = CType(dllBind.GetDelegate _
                        ("DdcCiGetList", GetType(DdcCiGetListDelegate)),  _
                                                        DdcCiGetListDelegate)

        ' Every binding repeats one pattern: look up the export by the quoted name, ask for a
        ' delegate of the matching signature, then cast it to the field's type. Changing a quoted
        ' string changes which export is looked up.
        FuncPJCommDevOpen = CType(dllBind.GetDelegate _
                        ("PJCommDevOpen", GetType(PJCommDevOpenDelegate)),  _
                                                        PJCommDevOpenDelegate)

        FuncPJGetStatus = CType(dllBind.GetDelegate _
                        ("PJGetStatus", GetType(PJGetStatusDelegate)),  _
                                                        PJGetStatusDelegate)

        FuncPJSetPower = CType(dllBind.GetDelegate _
                        ("PJSetPower", GetType(PJSetPowerDelegate)),  _
                                                        PJSetPowerDelegate)

        FuncPJSetInput = CType(dllBind.GetDelegate _
                        ("PJSetInput", GetType(PJSetInputDelegate)),  _
                                                        PJSetInputDelegate)

        FuncPJGetRunningStatus = CType(dllBind.GetDelegate _
                        ("PJGetRunningStatus", GetType(PJGetRunningStatusDelegate)),  _
                                                        PJGetRunningStatusDelegate)

        FuncPJAnyCommand = CType(dllBind.GetDelegate _
                        ("PJAnyCommand", GetType(PJAnyCommandDelegate)),  _
                                                        PJAnyCommandDelegate)

        FuncPJAnyCommand3 = CType(dllBind.GetDelegate _
                        ("PJAnyCommand3", GetType(PJAnyCommand3Delegate)),  _
                                                        PJAnyCommand3Delegate)

        FuncPJCommDevGetLastError = CType(dllBind.GetDelegate _
                        ("PJCommDevGetLastError", GetType(PJCommDevGetLastErrorDelegate)),  _
                                                        PJCommDevGetLastErrorDelegate)

        FuncPJCommDevClose = CType(dllBind.GetDelegate _
                        ("PJCommDevClose", GetType(PJCommDevCloseDelegate)),  _
                                                        PJCommDevCloseDelegate)

        FuncPJSetPictureMute = CType(dllBind.GetDelegate _
                        ("PJSetPictureMute", GetType(PJSetPictureMuteDelegate)),  _
                                                        PJSetPictureMuteDelegate)

        FuncPJGetErrorStatus = CType(dllBind.GetDelegate _
                        ("PJGetErrorStatus", GetType(PJGetErrorStatusDelegate)),  _
                                                        PJGetErrorStatusDelegate)

        FuncPJCommDevCheckOpenStatus = CType(dllBind.GetDelegate _
                        ("PJCommDevCheckOpenStatus", GetType(PJCommDevCheckOpenStatusDelegate)),  _
                                                        PJCommDevCheckOpenStatusDelegate)

        FuncPJSetSoundMute = CType(dllBind.GetDelegate _
                        ("PJSetSoundMute", GetType(PJSetSoundMuteDelegate)),  _
                                                        PJSetSoundMuteDelegate)

        FuncPJSetOsdMute = CType(dllBind.GetDelegate _
                        ("PJSetOsdMute", GetType(PJSetOsdMuteDelegate)),  _
                                                        PJSetOsdMuteDelegate)

        FuncPJInitLogo = CType(dllBind.GetDelegate _
                        ("PJInitLogo", GetType(PJInitLogoDelegate)),  _
                                                        PJInitLogoDelegate)

        FuncPJSetLogo = CType(dllBind.GetDelegate _
                        ("PJSetLogo", GetType(PJSetLogoDelegate)),  _
                                                        PJSetLogoDelegate)

        FuncPJGetLogoAuthority = CType(dllBind.GetDelegate _
                        ("PJGetLogoAuthority", GetType(PJGetLogoAuthorityDelegate)),  _
                                                        PJGetLogoAuthorityDelegate)

        FuncPJCommDevSetAckTimeoutAndReSendCount = CType(dllBind.GetDelegate _
                        ("PJCommDevSetAckTimeoutAndReSendCount", _
                        GetType(PJCommDevSetAckTimeoutAndReSendCountDelegate)),  _
                        PJCommDevSetAckTimeoutAndReSendCountDelegate)
        FuncPJCommDevSetReSendCycle = CType(dllBind.GetDelegate _
                        ("PJCommDevSetReSendCycle", _
                        GetType(PJCommDevSetReSendCycleDelegate)),  _
                        PJCommDevSetReSendCycleDelegate)

        ' DDC/CI
        FuncDdcCiSetMaxLength = CType(dllBind.GetDelegate _
                        ("DdcCiSetMaxLength", GetType(DdcCiSetMaxLengthDelegate)),  _
                                                        DdcCiSetMaxLengthDelegate)

        FuncDdcCiSetLibraryOption = CType(dllBind.GetDelegate _
                        ("DdcCiSetLibraryOption", GetType(DdcCiSetLibraryOptionDelegate)),  _
                                                        DdcCiSetLibraryOptionDelegate)

        ' DDC/CI
        FuncDdcCiSetWaitTime = CType(dllBind.GetDelegate _
                        ("DdcCiSetWaitTime", GetType(DdcCiSetWaitTimeDelegate)),  _
                                                        DdcCiSetWaitTimeDelegate)

        FuncPJSetStatusCheckTimeForSetLogo = CType(dllBind.GetDelegate _
                        ("PJSetStatusCheckTimeForSetLogo", GetType(PJSetStatusCheckTimeForSetLogoDelegate)),  _
                                                        PJSetStatusCheckTimeForSetLogoDelegate)

        FuncPjCommDevSetWinSock = CType(dllBind.GetDelegate _
                        ("PjCommDevSetWinSock", GetType(PjCommDevSetWinSockDelegate)),  _
                                                        PjCommDevSetWinSockDelegate)

        FuncCommunicationLogEnable = CType(dllBind.GetDelegate _
                        ("CommunicationLogEnable", GetType(CommunicationLogEnableDelegate)),  _
                                                        CommunicationLogEnableDelegate)

        ' 認証コード対応
        FuncPJGetSecurityKeywordReq = CType(dllBind.GetDelegate _
                        ("PJGetSecurityKeywordReq", GetType(PJGetSecurityKeywordReqDelegate)),  _
                                                        PJGetSecurityKeywordReqDelegate)

        FuncPJGetLogoAuthorityGet2 = CType(dllBind.GetDelegate _
                        ("PJGetLogoAuthorityGet2", GetType(PJGetLogoAuthorityGet2Delegate)),  _
                                                        PJGetLogoAuthorityGet2Delegate)

        FuncPJSetPassword = CType(dllBind.GetDelegate _
                        ("PJSetPassword", GetType(PJSetPasswordDelegate)),  _
                                                        PJSetPasswordDelegate)

        FuncPJDeletePassword = CType(dllBind.GetDelegate _
                        ("PJDeletePassword", GetType(PJDeletePasswordDelegate)),  _
                                                        PJDeletePasswordDelegate)
        ' After this last binding, every Func* field declared above holds a GetDelegate result.
        ' The wrapper methods invoke these fields directly, with no Nothing check.
        FuncUSBWINConnectPjUpdate = CType(dllBind.GetDelegate _
                        ("USBWINConnectPjUpdate", GetType(USBWINConnectPjUpdateDelegate)),  _
                                                        USBWINConnectPjUpdateDelegate)

    End Sub
    '*************************************************************************
    '	機能説明：オブジェクトのメモリ解放
    '*************************************************************************
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the full release, including the component, then tells the garbage collector that
        ' this object needs no finalizer pass.
        Me.Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    '*************************************************************************
    '	機能説明：メモリの解放
    '	戻り値	：なし
    '*************************************************************************
    Private Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call does any work, because the flag is set unconditionally at the end.
        If Me.disposed = False Then
            ' The component is released only on the explicit path (disposing = True). The DLL
            ' loader below is released on either path.
            If disposing = True Then
                If Not (Me.component Is Nothing) Then
                    Me.component.Dispose()
                End If
            End If
            If Not (Me.dllBind Is Nothing) Then
                Me.dllBind.Dispose()
            End If
        End If

        Me.disposed = True
    End Sub

    ' ------------------------------------------------
    ' ● Function : DdcCiGetList - DDC/CIインタフェースの検出
    ' ------------------------------------------------
    Public Function DdcCiGetList(ByRef FoundNum As Integer) As Integer
        ' Pass-through: the native function writes the count into FoundNum, and its return code
        ' comes back unchanged.
        DdcCiGetList = FuncDdcCiGetList.Invoke(FoundNum)
    End Function
    ' ------------------------------------------------
    Public Function PJCommDevOpen(ByVal Device As Integer, _
                                  ByRef Name As Byte, _
                                  ByRef NumStr As Byte, _
                                  ByVal Blocking As Integer) As Integer
        ' Name and NumStr are ByRef Byte, so callers pass the first element of a byte buffer. The
        ' frame-building methods below use the same idiom with scrData(0) and RecvData(0).
        PJCommDevOpen = FuncPJCommDevOpen.Invoke(Device, Name, NumStr, Blocking)
    End Function


    ' ------------------------------------------------
    ' ● Function : PJGetStatus - 電源状態等の取得
    ' ------------------------------------------------
    Public Function PJGetStatus(ByVal DevId As Integer, ByRef StsPower As Integer, ByRef StaSignal As Integer, ByRef StsPicmute As Integer, ByRef StsSndMute As Integer, ByRef StsOsdMute As Integer) As Integer
        ' The native call writes the five status values through the ByRef parameters. This wrapper
        ' neither clears them first nor checks the return code.
        PJGetStatus = FuncPJGetStatus.Invoke(DevId, StsPower, StaSignal, StsPicmute, StsSndMute, StsOsdMute)
    End Function

    ' ** 電源条件
    ' ------------------------------------------------
    Public Function PJSetPower(ByVal DevId As Integer, ByVal Status As Integer) As Integer
        PJSetPower = FuncPJSetPower.Invoke(DevId, Status)
    End Function

    ' ** 入力信号切換
    ' ------------------------------------------------
    Public Function PJSetInput(ByVal DevId As Integer, ByVal Signal As Integer) As Integer
        PJSetInput = FuncPJSetInput.Invoke(DevId, Signal)
    End Function

    ' ** 投写状態(詳細)の取得
    ' ------------------------------------------------
    Public Function PJGetRunningStatus(ByVal DevId As Integer, ByRef StsRunning As Integer, ByRef StsInput As Integer, ByRef StsConnect As Integer, ByRef StsExtMode As Integer) As Integer
        PJGetRunningStatus = FuncPJGetRunningStatus.Invoke(DevId, StsRunning, StsInput, StsConnect, StsExtMode)
    End Function

    ' ---------------------------------------------------------------------
    ' ** 汎用プロジェクトコマンド実行
    ' ---------------------------------------------------------------------
    Public Function PJAnyCommand(ByVal DevId As Integer, _
                                  ByRef cmd As Byte, _
                                  ByVal CmdLen As Integer, _
                                  ByRef RecvData As Byte, _
                                  ByRef RecvLen As Integer) As Integer
        ' Core exchange for the frame-building methods. cmd is the first byte of the frame, and
        ' CmdLen is the frame's total length including the checksum. RecvData is the first element
        ' of the caller's reply buffer, and RecvLen is passed by reference to the native call.
        ' None of the callers in this class read RecvLen afterwards.
        PJAnyCommand = FuncPJAnyCommand.Invoke(DevId, cmd, CmdLen, RecvData, RecvLen)
    End Function
    Public Function PJAnyCommand3(ByVal DevId As Integer, _
                                    ByRef cmd As Byte, _
                                    ByVal CmdLen As Integer, _
                                    ByRef RecvData As Byte, _
                                    ByRef RecvLen As Integer, _
                                    ByVal Retry As Integer) As Integer
        ' Same exchange with an extra Retry argument. In this class only PJSetRemoteKeyCode calls
        ' it, passing DDCCI_RETRY_ERRTRANSMITONLY.
        PJAnyCommand3 = FuncPJAnyCommand3.Invoke(DevId, cmd, CmdLen, RecvData, RecvLen, Retry)
    End Function

    ' ** 最後のエラー取得
    ' ------------------------------------------------
    Public Function PJCommDevGetLastError(ByRef DevId As Integer) As Integer
        ' DevId is declared ByRef here, but the delegate takes it by value. The native call
        ' therefore sees only the value and cannot change the caller's variable.
        PJCommDevGetLastError = FuncPJCommDevGetLastError.Invoke(DevId)
    End Function

    ' ** PJのclose
    ' ------------------------------------------------
    Public Function PJCommDevClose(ByRef DevId As Integer) As Integer
        ' As with PJCommDevGetLastError, the ByRef DevId reaches the native function by value
        ' only.
        PJCommDevClose = FuncPJCommDevClose.Invoke(DevId)
    End Function

    ' ** 映像Mute ON / OFF
    ' ------------------------------------------------
    Public Function PJSetPictureMute(ByVal DevId As Integer, ByVal Status As Integer) As Integer
        PJSetPictureMute = FuncPJSetPictureMute.Invoke(DevId, Status)
    End Function

    ' ** 異常状態の取得
    ' ------------------------------------------------
    Public Function PJGetErrorStatus(ByVal DevId As Integer, ByRef PjError As Byte) As Integer
        PJGetErrorStatus = FuncPJGetErrorStatus.Invoke(DevId, PjError)
    End Function

    ' ------------------------------------------------
    Public Function PJCommDevCheckOpenStatus(ByVal DevId As Integer) As Integer
        PJCommDevCheckOpenStatus = FuncPJCommDevCheckOpenStatus.Invoke(DevId)
    End Function

    ' ** SOUND Mute
    ' ------------------------------------------------
    Public Function PJSetSoundMute(ByVal DevId As Integer, ByVal Status As Integer) As Integer
        PJSetSoundMute = FuncPJSetSoundMute.Invoke(DevId, Status)
    End Function
    ' ** OSD Mute
    ' ------------------------------------------------
    Public Function PJSetOsdMute(ByVal DevId As Integer, ByVal Status As Integer) As Integer
        PJSetOsdMute = FuncPJSetOsdMute.Invoke(DevId, Status)
    End Function
    ' ** PJInitLogo
    ' ------------------------------------------------
    Public Function PJInitLogo(ByVal DevId As Integer, ByRef LogoFile As Byte) As Integer
        ' LogoFile is ByRef Byte, so callers pass the first element of a byte buffer that holds
        ' the file name.
        PJInitLogo = FuncPJInitLogo.Invoke(DevId, LogoFile)
    End Function
    ' ------------------------------------------------
    Public Function PJSetLogo(ByVal Mode As Integer) As Integer
        ' Unlike the other logo calls, this one takes no device id, only the mode value.
        PJSetLogo = FuncPJSetLogo.Invoke(Mode)
    End Function
    ' ** ロゴ権限値、パスコード状態取得 (PJGetLogoAuthority)
    ' -------------------------------------------------------------------------
    Public Function PJGetLogoAuthority(ByVal DevId As Integer, ByRef PassCode As Byte) As Integer
        PJGetLogoAuthority = FuncPJGetLogoAuthority.Invoke(DevId, PassCode)
    End Function
    ' ** タイムアウト、再送時間設定
    ' -------------------------------------------------------------------------
    Public Function PJCommDevSetAckTimeoutAndReSendCount(ByVal Device As Integer, _
                                                          ByVal Timeout As Integer, _
                                                          ByVal ReSendCount As Integer) As Integer
        PJCommDevSetAckTimeoutAndReSendCount = FuncPJCommDevSetAckTimeoutAndReSendCount.Invoke(Device, Timeout, ReSendCount)
    End Function
    ' ** 再送時間設定
    ' -------------------------------------------------------------------------
    Public Function PJCommDevSetReSendCycle(ByVal Device As Integer, _
                                              ByVal ReSendCycle As Integer) As Integer
        PJCommDevSetReSendCycle = FuncPJCommDevSetReSendCycle.Invoke(Device, ReSendCycle)
    End Function

    ' ** DdcCiSetMaxLength
    ' ------------------------------------------------
    Public Function DdcCiSetMaxLength(ByVal Length As Integer) As Integer
        ' PjGetModelName and PjGetModelField call this to switch between DDCCI_COMM_LENGTH_MAX and
        ' DDCCI_COMM_LENGTH_VRTAPP around their exchanges. Its return code is ignored in both.
        DdcCiSetMaxLength = FuncDdcCiSetMaxLength.Invoke(Length)
    End Function
    ' **
    ' チェックサム計算
    ' -------------------------------------------------------------------------
    Public Function CheckSumCal(ByVal Buff As Byte(), ByVal Len As Integer) As Byte
        ' Adds the first Len bytes of Buff and keeps the low eight bits. Each frame method passes
        ' the frame length minus one, so the checksum covers every byte before it and is stored
        ' right after them. Example from PJSetFreeze with Status 1: 01+98+00+00+01+01 = 0x9B. A
        ' Len of 0 gives 0, and a Len beyond the array bounds throws IndexOutOfRangeException.
        Dim i As Integer
        Dim sums As Byte = 0
        ' The total is kept in a Long, so it cannot overflow before masking. Even 124 bytes of
        ' 0xFF only add up to 31620.
        Dim sum As Long = 0
        For i = 0 To Len - 1
            sum += CLng(Buff(i))
        Next
        ' Masking before CByte keeps the conversion within 0 to 255, because CByte would throw on
        ' a larger total. For PJSetStandbyModeTemporary with Mode 1, the total is 0x103 and the
        ' checksum comes out as 0x03.
        sums = CByte(sum And &HFFL)
        Return sums
    End Function
    ' **
    ' PJリモコンキーコード送信
    ' -------------------------------------------------------------------------
    Public Function PJSetRemoteKeyCode(ByVal DevId As Integer, ByVal KeyCode As Short) As Integer
        Dim i As Integer
        Dim dat(2) As Byte
        Dim Result As Integer
        Dim ScrData(8) As Byte
        Dim RecvData(128) As Byte
        Dim sums As Byte

        ' Splits the key code low byte first. For KeyCode &H0103, dat(0) is &H03 and dat(1) is
        ' &H01.
        dat(0) = CByte(KeyCode And &HFF)
        ' The Short widens to Integer before the And, so the mask yields 0 to 65280 even for a
        ' negative key code. Dividing that exact multiple of 256 gives 0 to 255, so CByte neither
        ' rounds nor overflows.
        dat(1) = CByte((KeyCode And &HFF00) / 256)

        ' Frame: fixed bytes 02 0F 00, length 00 02, then the two key bytes. For &H0103 the
        ' checksum is 02+0F+02+03+01 = 0x17, and the 8-byte frame sent is 02 0F 00 00 02 03 01 17.
        ScrData(0) = &H2
        ScrData(1) = &HF
        ScrData(2) = &H0
        ScrData(3) = &H0
        ScrData(4) = &H2
        ScrData(5) = dat(0)
        ScrData(6) = dat(1)
        sums = CheckSumCal(ScrData, 7)
        ScrData(7) = sums
        ' Only the return code is passed back, and the reply is not read.
        Result = PJAnyCommand3(DevId, ScrData(0), 8, RecvData(0), i, DDCCI_RETRY_ERRTRANSMITONLY)
        ' Only the code returned by PJAnyCommand3 reports the outcome.
        Return Result
    End Function
    ' **
    ' フリーズ設定
    ' -------------------------------------------------------------------------
    Public Function PJSetFreeze(ByVal DevId As Integer, ByVal Status As Integer, ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        scrData(0) = &H1
        scrData(1) = &H98
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        ' Any Status other than 1 sends data byte 02, so 0, 2 and every other value take the
        ' second branch.
        If Status = 1 Then
            scrData(5) = &H1
        Else
            scrData(5) = &H2
        End If
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        ' Seven-byte frame: five header bytes, one data byte, then the checksum. scrData has eight
        ' elements, so its last one is not sent.
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Result is taken from reply byte 5. It is left untouched when Ret is negative, so
            ' callers must check Ret before using it.
            Result = RecvData(5)
        End If
        Return Ret
    End Function

    ' **
    ' 機種情報取得
    ' -------------------------------------------------------------------------
    Public Function PJGetBaseModelType(ByVal DevId As Integer, _
                                        ByRef MdlBase As Byte, _
                                        ByRef MdlId As Byte, _
                                        ByRef MdlType As Byte, _
                                        ByRef MdlYear As Byte, _
                                        ByRef MdlName As String) As Integer
        Dim RecvLen As Integer
        Dim retcode As Integer
        Dim sums As Byte
        Dim ScrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim Str(16) As Byte

        ' Same header as PJGetPjStatus (00 BF 00 00 01). Only the data byte differs: 00 here, 02
        ' there.
        ScrData(0) = &H0
        ScrData(1) = &HBF
        ScrData(2) = &H0
        ScrData(3) = &H0
        ScrData(4) = &H1
        ScrData(5) = &H0
        sums = CheckSumCal(ScrData, 6)
        ScrData(6) = sums
        retcode = PJAnyCommand(DevId, ScrData(0), 7, RecvData(0), RecvLen)
        If (retcode >= 0) Then
            ' The lower bound always holds for a Byte. The test therefore keeps 0, 1 or 2 as read
            ' and maps every other value to &HFF.
            If ((RecvData(6) >= &H0) And (RecvData(6) <= &H2)) Then
                MdlBase = RecvData(6)
            Else
                MdlBase = &HFF
            End If
            ' Reply bytes read here: id at 7, nine name bytes at 8 to 16, type at 17 and year at
            ' 18.
            MdlId = RecvData(7)
            MdlType = RecvData(17)
            MdlYear = RecvData(18)
            ' Str has 17 elements, but only the first nine are filled, so the other eight stay
            ' zero before conversion.
            Array.Copy(RecvData, 8, Str, 0, 9)
            MdlName = CommonLib.MyStrConv(Str)
            ' Cuts the converted string at its first NUL, dropping the padding of the fixed-width
            ' field. A name with no NUL is kept whole.
            If MdlName.IndexOf(vbNullChar) >= 0 Then
                MdlName = MdlName.Substring(0, MdlName.IndexOf(vbNullChar))
            End If
        End If
        Return retcode
    End Function
    ' **
    ' プロジェクト状詳細態読取
    ' -------------------------------------------------------------------------
    Public Function PJGetPjStatus(ByVal DevId As Integer, _
                                   ByRef Processing As Byte, _
                                   ByRef Signal As Byte, _
                                   ByRef Slot As Byte, _
                                   ByRef Source As Byte, _
                                   ByRef PictureMute As Byte, _
                                   ByRef SoundMute As Byte, _
                                   ByRef OSDMute As Byte, _
                                   ByRef Freeze As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        scrData(0) = &H0
        scrData(1) = &HBF
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        ' Data byte 02 on the 00 BF command. The reply is read at eight fixed offsets below.
        scrData(5) = &H2
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Reads reply bytes 6 to 9 and 11 to 14, skipping byte 10. All eight outputs stay
            ' untouched when Ret is negative.
            Processing = RecvData(6)
            Signal = RecvData(7)
            Slot = RecvData(8)
            Source = RecvData(9)
            PictureMute = RecvData(11)
            SoundMute = RecvData(12)
            OSDMute = RecvData(13)
            Freeze = RecvData(14)
        End If
        Return Ret
    End Function
    ' **
    ' ロゴパスコード押下状態取得
    ' -------------------------------------------------------------------------
    Public Function PjGetLogoPasscodeStatus(ByVal DevId As Integer, _
                            ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim sums As Byte

        scrData(0) = &H3
        scrData(1) = &HB0
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H47
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums

        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(6)
        ElseIf Ret > -200 And Ret <= -100 Then
            Result = 0
            Ret = 0
        End If
        Return Ret
    End Function
    ' **
    ' PJパネル解像度取得
    ' -------------------------------------------------------------------------
    Public Function PjGetPanelResolution(ByVal DevId As Integer, _
                                          ByRef Horizontal As Integer, _
                                          ByRef Vertical As Integer) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim sums As Byte

        ' Sends the same 01 D3 00 00 01 06 frame as PjGetLogoParameters, but reads only the two
        ' resolution words from the reply.
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H6
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums

        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Each value is a little-endian 16-bit word. Reply bytes 16 and 17 of 80 07 give
            ' 0x0780 = 1920.
            Horizontal = RecvData(16) + RecvData(17) * 256
            Vertical = RecvData(18) + RecvData(19) * 256
        End If
        Return Ret
    End Function
    ' **
    ' モデル名取得
    ' -------------------------------------------------------------------------
    Public Function PjGetModelName(ByVal DevId As Integer, _
                                          ByRef Result As String) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim sums As Byte
        Dim bsRet As Integer

        ' The reply bytes read here run from offset 5 to 36, past the 32-byte limit used
        ' elsewhere, so the limit is raised before sending. The return code of this call is not
        ' checked.
        bsRet = DdcCiSetMaxLength(DDCCI_COMM_LENGTH_MAX)
        scrData(0) = &H0
        scrData(1) = &H85
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H4
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' work has 33 elements and receives 32 bytes from reply offset 5, so its last element
            ' stays zero.
            Dim work(DDCCI_COMM_LENGTH_VRTAPP) As Byte
            Array.Copy(RecvData, 5, work, 0, DDCCI_COMM_LENGTH_VRTAPP)
            Dim wk As String
            wk = CommonLib.MyStrConv(work)
            If wk.IndexOf(vbNullChar) >= 0 Then
                wk = wk.Substring(0, wk.IndexOf(vbNullChar))
            End If
            Result = wk
        End If
        ' No early return comes before this line, so the limit goes back to
        ' DDCCI_COMM_LENGTH_VRTAPP after both success and failure.
        bsRet = DdcCiSetMaxLength(DDCCI_COMM_LENGTH_VRTAPP)
        Return Ret
    End Function
    ' **
    ' プロジェクタ名称取得
    ' -------------------------------------------------------------------------
    Public Function PjGetProjectorName(ByVal DevId As Integer, _
                              ByRef Result As String) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim sums As Byte

        ' Same 03 B0 command as PjGetLogoPasscodeStatus, with data byte 2C. Unlike that method, no
        ' band of error codes is turned into success here.
        scrData(0) = &H3
        scrData(1) = &HB0
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H2C
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' work has 18 elements and receives 17 bytes from reply offset 6, so its last element
            ' stays zero.
            Dim work(17) As Byte
            Array.Copy(RecvData, 6, work, 0, 17)
            Dim wk As String
            wk = CommonLib.MyStrConv(work)
            If wk.IndexOf(vbNullChar) >= 0 Then
                wk = wk.Substring(0, wk.IndexOf(vbNullChar))
            End If
            Result = wk
        End If
        Return Ret
    End Function

    Public Function DdcCiSetLibraryOption(ByVal OptionIndex As Integer, _
                                ByVal Value As Integer, _
                                ByVal bMode As Boolean) As Integer
        ' bMode has no marshalling attribute in its delegate, so it crosses to native code as the
        ' default 4-byte Win32 BOOL. The same applies to PjCommDevSetWinSock.
        DdcCiSetLibraryOption = FuncDdcCiSetLibraryOption.Invoke(OptionIndex, Value, bMode)
    End Function

    Public Function DdcCiSetWaitTime(ByVal AfterWriteTime As Integer, _
                                       ByVal AfterReadTime As Integer) As Integer
        DdcCiSetWaitTime = FuncDdcCiSetWaitTime.Invoke(AfterWriteTime, AfterReadTime)
    End Function

    Public Function PJSetStatusCheckTimeForSetLogo(ByVal Timeout As Integer) As Integer
        PJSetStatusCheckTimeForSetLogo = FuncPJSetStatusCheckTimeForSetLogo.Invoke(Timeout)
    End Function
    ' **
    ' プロジェクタ機種情報取得
    ' -------------------------------------------------------------------------
    Public Function PjGetModelField(ByVal DevId As Integer, _
                                        ByRef Platform As Byte, _
                                        ByRef ModelFieldArray As Byte(), _
                                        ByRef OEMFieldArray As Byte(), _
                                        ByRef DerivFieldArray As Byte()) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte
        Dim bsRet As Integer

        ' The fields read from this reply reach offset 54, so the limit is raised to
        ' DDCCI_COMM_LENGTH_MAX first. It is set back to DDCCI_COMM_LENGTH_VRTAPP after the
        ' exchange, whatever the result.
        bsRet = DdcCiSetMaxLength(DDCCI_COMM_LENGTH_MAX)
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H1
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Platform = RecvData(6)
            ' The three arrays are not allocated here: callers must pass arrays of at least 16
            ' elements, or Array.Copy throws. The fields are consecutive 16-byte blocks at 7-22,
            ' 23-38 and 39-54, right after the platform byte at 6.
            Array.Copy(RecvData, 7, ModelFieldArray, 0, 16)
            Array.Copy(RecvData, 23, OEMFieldArray, 0, 16)
            Array.Copy(RecvData, 39, DerivFieldArray, 0, 16)
        End If
        bsRet = DdcCiSetMaxLength(DDCCI_COMM_LENGTH_VRTAPP)
        Return Ret
    End Function

    Public Function PjCommDevSetWinSock(ByVal bControl As Boolean) As Integer
        PjCommDevSetWinSock = FuncPjCommDevSetWinSock.Invoke(bControl)
    End Function
    ' **
    ' レンズカバーステータス読取
    ' -------------------------------------------------------------------------
    Public Function PJGetLensCoverStatus(ByVal DevId As Integer, _
                            ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        ' Same 00 85 command as PjGetModelName, with data byte 05. This one does not change the
        ' length limit, and only reply byte 5 is read.
        scrData(0) = &H0
        scrData(1) = &H85
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H5
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(5)
        End If
        Return Ret
    End Function
    ' **
    ' 通信ログ生成
    ' -------------------------------------------------------------------------
    Public Function CommunicationLogEnable(ByRef LogFName As Byte, ByVal RemoveOld As Integer) As Integer
        ' LogFName is the first byte of a caller-built buffer holding the log file name. RemoveOld
        ' goes through to the native function unchanged.
        CommunicationLogEnable = FuncCommunicationLogEnable.Invoke(LogFName, RemoveOld)
    End Function
    ' **
    ' 認証コード対応
    ' -------------------------------------------------------------------------
    Public Function PJGetSecurityKeywordReq(ByVal DevId As Integer, ByRef RequestCode As String) As Integer
        Dim Result As Integer
        Dim RecvData(128) As Byte
        ' The native function writes the code through the first element of the 129-byte buffer.
        ' The whole buffer is then converted and cut at its first NUL. RequestCode is left
        ' unchanged on a negative result.
        Result = FuncPJGetSecurityKeywordReq.Invoke(DevId, RecvData(0))
        If Result >= 0 Then
            RequestCode = CommonLib.MyStrConv(RecvData)
            If RequestCode.IndexOf(vbNullChar) >= 0 Then
                RequestCode = RequestCode.Substring(0, RequestCode.IndexOf(vbNullChar))
            End If
        End If
        Return Result
    End Function

    Public Function PJGetLogoAuthorityGet2(ByVal DevId As Integer, ByRef Password As Byte) As Integer
        PJGetLogoAuthorityGet2 = FuncPJGetLogoAuthorityGet2.Invoke(DevId, Password)
    End Function

    Public Function PJSetPassword(ByVal DevId As Integer, _
                                   ByVal Kind As Integer, ByRef Password As Byte) As Integer
        ' Kind and the password buffer go straight to the native function. Password is the first
        ' byte of the caller's buffer, as in PJDeletePassword.
        PJSetPassword = FuncPJSetPassword.Invoke(DevId, Kind, Password)
    End Function

    Public Function PJDeletePassword(ByVal DevId As Integer, _
                                      ByVal Kind As Integer, ByRef Password As Byte) As Integer
        PJDeletePassword = FuncPJDeletePassword.Invoke(DevId, Kind, Password)
    End Function

    ' **
    ' パスワード状態読取
    ' -------------------------------------------------------------------------
    Public Function PJGetPasswordStatus(ByVal DevId As Integer, ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(8) As Byte
        Dim RecvData(128) As Byte

        ' Two data bytes (03 03), so the length byte is 02, the checksum covers seven bytes and
        ' the frame is eight bytes long.
        scrData(0) = &H3
        scrData(1) = &HBD
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H2
        scrData(5) = &H3
        scrData(6) = &H3
        sums = CheckSumCal(scrData, 7)
        scrData(7) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 8, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Result comes from reply byte 7, one position later than the single-data-byte
            ' commands that read byte 6.
            Result = RecvData(7)
        End If
        Return Ret
    End Function
    ' **
    ' ロゴ転送終了
    ' -------------------------------------------------------------------------
    Public Function PJLogoTransferEnd(ByVal DevId As Integer) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(6) As Byte
        Dim RecvData(128) As Byte

        ' No data bytes: the length is 00 00 and the checksum covers only the five header bytes
        ' (01+86 = 0x87), so six bytes are sent.
        scrData(0) = &H1
        scrData(1) = &H86
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H0
        sums = CheckSumCal(scrData, 5)
        scrData(5) = sums

        ' Only the return code reports the outcome. The reply buffer is not read.
        Ret = PJAnyCommand(DevId, scrData(0), 6, RecvData(0), RecvLen)
        Return Ret
    End Function

    Public Function USBWINConnectPjUpdate() As Integer
        ' Takes no arguments, and the native function's return code is passed back unchanged.
        USBWINConnectPjUpdate = FuncUSBWINConnectPjUpdate.Invoke()
    End Function
    ' **
    ' スタンバイモード一時設定
    ' -------------------------------------------------------------------------
    Public Function PJSetStandbyModeTemporary(ByVal DevId As Integer, _
            ByVal Mode As Byte, ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(8) As Byte
        Dim RecvData(128) As Byte

        scrData(0) = &H1
        scrData(1) = &HCE
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H2
        ' The data is 31 followed by Mode. For Mode 1 the sum 01+CE+02+31+01 = 0x103 wraps to a
        ' checksum of 03.
        scrData(5) = &H31
        scrData(6) = Mode
        sums = CheckSumCal(scrData, 7)
        scrData(7) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 8, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Result is reply byte 6, and it is left unchanged when Ret is negative.
            Result = RecvData(6)
        End If
        Return Ret
    End Function

    Public Function PjGetLogoParameters(ByVal DevId As Integer, _
                                         ByRef Status As Byte, _
                                         ByRef Format As Byte, _
                                         ByRef FlashAddr As UInt32, _
                                         ByRef MaxSize As Integer, _
                                         ByRef Horizontal As Integer, _
                                         ByRef Vertical As Integer) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        ' Shares its 01 D3 00 00 01 06 frame with PjGetPanelResolution, which reads the same
        ' offsets 16 to 19 for the resolution.
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H6
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums

        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Status = RecvData(6)
            Format = RecvData(7)
            ' Four reply bytes are combined little-endian, so bytes 8 to 11 of 00 00 10 00 give
            ' 0x00100000. MaxSize is read in the same order from bytes 12 to 15.
            FlashAddr = RecvData(8) + RecvData(9) * 256 + RecvData(10) * &H10000 + RecvData(11) * &H1000000
            MaxSize = RecvData(12) + RecvData(13) * 256 + RecvData(14) * &H10000 + RecvData(15) * &H1000000
            Horizontal = RecvData(16) + RecvData(17) * 256
            Vertical = RecvData(18) + RecvData(19) * 256
        End If
        Return Ret
    End Function

    Public Function PjSetLogoUpdateMode(ByVal DevId As Integer, _
                                ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        ' The 01 D3 commands in this class differ in data byte 5: 01 in PjGetModelField, 02 here
        ' in PjGetLogoUpdateStatus, 03 in PjSetLogoUpdateMode, 04 in PjSetLogoUpdateModeEnd and 06
        ' in the parameter query. PjSetLogoHeaderInfoCheck sends LOGO_WRITE_BUS_SIZE in that
        ' position, followed by a variable-length block.
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H3

        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums

        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(6)
        End If
        Return Ret
    End Function
    ' **
    ' ロゴDDCモード状態取得処理 (PjGetLogoUpdateStatus)
    ' -------------------------------------------------------------------------
    Public Function PjGetLogoUpdateStatus(ByVal DevId As Integer, _
                                      ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        ' Data byte 02 on the 01 D3 command. The reply byte read is 6.
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H2
        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums
        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(6)
        End If
        Return Ret
    End Function
    ' **
    ' ロゴヘッダ情報転送 (PjSetLogoHeaderInfoCheck)
    ' -------------------------------------------------------------------------
    Public Function PjSetLogoHeaderInfoCheck(ByVal DevId As Integer, _
                                             ByVal headArray As Byte(), _
                                             ByVal Index As Long, _
                                             ByVal Length As Long, _
                                             ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        ' Frame layout: 5 header bytes, the bus-size byte, Length header bytes and the checksum,
        ' which is 7 + Length bytes in use. The array bound of 7 + Length leaves one spare
        ' element.
        Dim scrData(7 + Length) As Byte
        Dim RecvData(128) As Byte

        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        Dim sl As Integer
        ' The data length counts byte 5 plus the copied header bytes.
        sl = CInt(1 + Length)   'ロゴID+ロゴデータ
        ' Bytes 3 and 4 together keep only the low 12 bits: byte 3 holds bits 8 to 11 and byte 4
        ' bits 0 to 7. Length 300 gives sl = 301 = 0x12D, so bytes 3 and 4 are 01 and 2D.
        scrData(3) = (sl >> 8) And &HF
        scrData(4) = sl And &HFF
        scrData(5) = LOGO_WRITE_BUS_SIZE
        ' Copies Length bytes of headArray starting at Index. headArray must hold at least Index +
        ' Length bytes, or Array.Copy throws.
        Array.Copy(headArray, Index, scrData, 6, Length)
        ' Total frame size: the checksum covers the first sl - 1 bytes and is stored at index sl -
        ' 1. For Length 300 the frame is 307 bytes, with the checksum at index 306.
        sl = CInt(7 + Length)
        sums = CheckSumCal(scrData, sl - 1)
        scrData(sl - 1) = sums
        Ret = PJAnyCommand(DevId, scrData(0), sl, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(6)
        End If
        Return Ret
    End Function
    ' **
    ' PJ フラッシュROM書き込み (PjFlashRomWriteProc)
    ' -------------------------------------------------------------------------
    Public Function PJFlashRomWriteProc(ByVal DevId As Integer, _
                                         ByVal FlashAddr As Long, _
                                         ByVal dataArray As Byte(), _
                                         ByVal Index As Long, _
                                         ByVal Length As Long, _
                                         ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        ' The 7 + Length data bytes, the 5 header bytes and the checksum make 13 + Length bytes
        ' sent. The array bound of 13 + Length leaves one spare element.
        Dim scrData(13 + Length) As Byte
        Dim RecvData(128) As Byte

        scrData(0) = &H1
        scrData(1) = &HEF
        scrData(2) = &H0
        Dim tmp As Integer
        ' The data length counts four address bytes, two length bytes, the bus-size byte and the
        ' payload. Length 64 gives 71 = 0x47, so bytes 3 and 4 are 00 47.
        tmp = CInt(7 + Length)
        scrData(3) = (tmp >> 8) And &HF
        scrData(4) = tmp And &HFF
        ' FlashAddr goes out little-endian in bytes 5 to 8, so &H00100000 becomes 00 00 10 00.
        scrData(5) = CByte(FlashAddr And &HFFL)
        scrData(6) = CByte((FlashAddr >> 8) And &HFFL)
        scrData(7) = CByte((FlashAddr >> 16) And &HFFL)
        scrData(8) = CByte((FlashAddr >> 24) And &HFFL)
        ' Only the low 16 bits of Length are sent, in bytes 9 and 10, so 64 becomes 40 00.
        scrData(9) = CByte(Length And &HFFL)
        scrData(10) = CByte((Length >> 8) And &HFFL)
        scrData(11) = LOGO_WRITE_BUS_SIZE
        ' The payload starts at frame byte 12. dataArray must hold at least Index + Length bytes.
        Array.Copy(dataArray, Index, scrData, 12, Length)
        ' For Length 64 the frame is 77 bytes, with the checksum at index 76.
        tmp = CInt(13 + Length)
        sums = CheckSumCal(scrData, tmp - 1)
        scrData(tmp - 1) = sums

        Ret = PJAnyCommand(DevId, scrData(0), tmp, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            ' Result is reply byte 12, while the other logo commands here read byte 6.
            Result = RecvData(12)
        End If
        Return Ret
    End Function
    ' **
    ' ロゴDDCモード終了コマンド送信 (PjSetLogoUpdateModeEnd)
    ' -------------------------------------------------------------------------
    Public Function PjSetLogoUpdateModeEnd(ByVal DevId As Integer, _
                        ByRef Result As Byte) As Integer
        Dim RecvLen As Integer
        Dim Ret As Integer
        Dim sums As Byte
        Dim scrData(7) As Byte
        Dim RecvData(128) As Byte

        ' Data byte 04 on the 01 D3 command. Result comes from reply byte 6 on success.
        scrData(0) = &H1
        scrData(1) = &HD3
        scrData(2) = &H0
        scrData(3) = &H0
        scrData(4) = &H1
        scrData(5) = &H4

        sums = CheckSumCal(scrData, 6)
        scrData(6) = sums

        Ret = PJAnyCommand(DevId, scrData(0), 7, RecvData(0), RecvLen)
        If (Ret >= 0) Then
            Result = RecvData(6)
        End If
        Return Ret
    End Function

    ' ------------------------------------------------
    ' ● デリゲート宣言
    ' ------------------------------------------------
    Private Delegate Function CommunicationLogEnableDelegate(ByRef LogFName As Byte, ByVal RemoveOld As Integer) As Integer
    Private Delegate Function DdcCiGetListDelegate(ByRef FoundNum As Integer) As Integer
    Private Delegate Function DdcCiSetLibraryOptionDelegate(ByVal OptionIndex As Integer, ByVal Value As Integer, ByVal bMode As Boolean) As Integer
    Private Delegate Function DdcCiSetMaxLengthDelegate(ByVal length As Integer) As Integer
    Private Delegate Function DdcCiSetWaitTimeDelegate(ByVal AfterWriteTime As Integer, ByVal AfterReadTime As Integer) As Integer
    ''' <summary>
    ''' ByRef Byte parameters cross to native code as a pointer to the element passed in, and ByRef
    ''' Integer parameters as a pointer to a 32-bit value. Both native signatures take the frame and
    ''' the reply buffer the same way; PJAnyCommand3 adds a trailing Retry value.
    ''' </summary>
    Private Delegate Function PJAnyCommand3Delegate(ByVal DevId As Integer, ByRef cmd As Byte, ByVal CmdLen As Integer, ByRef RecvData As Byte, ByRef RecvLen As Integer, ByVal Retry As Integer) As Integer
    Private Delegate Function PJAnyCommandDelegate(ByVal DevId As Integer, ByRef cmd As Byte, ByVal CmdLen As Integer, ByRef RecvData As Byte, ByRef RecvLen As Integer) As Integer
    Private Delegate Function PJCommDevCheckOpenStatusDelegate(ByVal DevId As Integer) As Integer
    Private Delegate Function PJCommDevCloseDelegate(ByVal DevId As Integer) As Integer
    Private Delegate Function PJCommDevGetLastErrorDelegate(ByVal DevId As Integer) As Integer
    Private Delegate Function PJCommDevOpenDelegate(ByVal Device As Integer, ByRef Name As Byte, ByRef NumStr As Byte, ByVal Blocking As Integer) As Integer
    Private Delegate Function PJCommDevSetAckTimeoutAndReSendCountDelegate(ByVal Device As Integer, ByVal Timeout As Integer, ByVal ReSendCount As Integer) As Integer
    Private Delegate Function PJCommDevSetReSendCycleDelegate(ByVal Device As Integer, ByVal ReSendCycle As Integer) As Integer
    Private Delegate Function PJDeletePasswordDelegate(ByVal DevId As Integer, ByVal Kind As Integer, ByRef Password As Byte) As Integer
    Private Delegate Function PJGetErrorStatusDelegate(ByVal DevId As Integer, ByRef PjError As Byte) As Integer
    Private Delegate Function PJGetLogoAuthorityDelegate(ByVal DevId As Integer, ByRef PassCode As Byte) As Integer
    Private Delegate Function PJGetLogoAuthorityGet2Delegate(ByVal DevId As Integer, ByRef Password As Byte) As Integer
    Private Delegate Function PJGetRunningStatusDelegate(ByVal DevId As Integer, ByRef StsRunning As Integer, ByRef StsInput As Integer, ByRef StsConnect As Integer, ByRef StsExtMode As Integer) As Integer
    ''' <summary>
    ''' The parameter name differs from the wrapper's RequestCode buffer, but the binding depends
    ''' only on position and type, and both still match.
    ''' </summary>
    Private Delegate Function PJGetSecurityKeywordReqDelegate(ByVal DevId As Integer, ByRef ServiceCode As Byte) As Integer
    Private Delegate Function PJGetStatusDelegate(ByVal DevId As Integer, ByRef StsPower As Integer, ByRef StaSignal As Integer, ByRef StsPicmute As Integer, ByRef StsSndMute As Integer, ByRef StsOsdMute As Integer) As Integer
    Private Delegate Function PJInitLogoDelegate(ByVal DevId As Integer, ByRef LogoFile As Byte) As Integer
    Private Delegate Function PJSetInputDelegate(ByVal DevId As Integer, ByVal Signal As Integer) As Integer
    Private Delegate Function PJSetLogoDelegate(ByVal Mode As Integer) As Integer
    Private Delegate Function PJSetOsdMuteDelegate(ByVal DevId As Integer, ByVal Status As Integer) As Integer
    Private Delegate Function PJSetPasswordDelegate(ByVal DevId As Integer, ByVal Kind As Integer, ByRef Password As Byte) As Integer
    Private Delegate Function PJSetPictureMuteDelegate(ByVal DevId As Integer, ByVal Status As Integer) As Integer
    Private Delegate Function PJSetPowerDelegate(ByVal DevId As Integer, ByVal Status As Integer) As Integer
    Private Delegate Function PJSetSoundMuteDelegate(ByVal DevId As Integer, ByVal Status As Integer) As Integer
    Private Delegate Function PJSetStatusCheckTimeForSetLogoDelegate(ByVal Timeout As Integer) As Integer
    Private Delegate Function PjCommDevSetWinSockDelegate(ByVal bControl As Boolean) As Integer
    Private Delegate Function USBWINConnectPjUpdateDelegate() As Integer
End Class
