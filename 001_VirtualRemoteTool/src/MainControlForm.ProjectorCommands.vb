' Sends single projector commands (freeze, power, input switch, picture, sound and OSD mute) and
' uploads start-up logo images from the main form. Each command follows the same sequence: pick
' the window that owns the cursor and dialogs, check the current projector's connection, open
' communication with CommStartProc, refuse what the current profile or projector state does not
' allow, call the device function, report device errors, and finish with funcDeviceClose(False).
' Failed preconditions are gathered in one message string and shown once near the end. In demo
' mode the state in AppCtlInf.GetCurrentPjInfo is updated here after a successful call, so the
' displayed state follows the command without a device. The logo entry point opens communication
' itself and hands off to one of two upload routines chosen by the profile; both rely on that open
' link and close it again on their way out.
Option Strict Off
Option Explicit On
Imports VirtualRemoteTool.DeviceSetting
Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form
	
#Region "Constant Declaration"
#End Region
	
#Region "Variable Declaration"
#End Region

    ''' <summary>
    ''' Sends the opposite of the freeze state recorded for the current projector. Returns the
    ''' initial WIthoutExecute code when not connected, the CommStartProc result on success or on a
    ''' DoNotSupport reply, ErrorCodeTable.Param.Func when a precondition fails, or the device's
    ''' error code.
    ''' </summary>
    Private Function ToggleFreezeProc() As Integer
        ' A call that never reaches CommStartProc, because there is no connection, returns this
        ' initial value.
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        ' When no progress dialog is showing, the main form itself takes the wait cursor and owns
        ' the message boxes.
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            ' With no connection nothing is sent: the message is set here, and every later send is
            ' guarded by message being Nothing.
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        ' The support and power checks run only after CommStartProc returns a code at or above
        ' Success.
        If result >= ErrorCodeTable.Success Then
            Dim Func As ProfileModel
            Dim freeze As Integer

            ' Any status other than On counts as off. For example, a recorded On sends Off, while
            ' Off or any other value sends On.
            If (AppCtlInf.GetCurrentPjInfo.FreezeStatus = FreezeStatus.On) Then
                freeze = FreezeStatus.Off
            Else
                freeze = FreezeStatus.On
            End If

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetFreezeSupported = False) Then
                ' The profile check comes first, so an unsupported freeze reports OTHER_9015 even
                ' if the projector is also off.
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                ' With power off, lamp cooling gets its own message. Both cases return Param.Func.
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            ' A message from any earlier check means the command is never sent.
            If (message = Nothing) Then
                Dim err As Integer = (funcFreeze(CommDevId, freeze))

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ' The cursor is reset before CommErrorMsgDraw so that its dialog does not
                    ' appear under the wait cursor.
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    ' The device error becomes the return value. A DoNotSupport reply skips this
                    ' branch, so no dialog appears and result keeps the CommStartProc value.
                    result = err
                End If

                ' The recorded freeze status changes here only in demo mode, and only after a
                ' non-negative result.
                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    AppCtlInf.GetCurrentPjInfo.FreezeStatus = CType(freeze, Byte)
                End If
            End If
        End If

        ' This reset covers every path, including those that returned early from the checks.
        ProgressForm.Cursor = Cursors.Default

        ' Precondition failures are shown here, after the cursor has been restored, with the app
        ' name as title.
        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs on every path, even when there was no connection or CommStartProc failed.
        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' setpower equal to PowerStatus.On sends power on. Any other value sends power off. The return
    ''' values follow the same rules as ToggleFreezeProc.
    ''' </summary>
    Private Function PowerProc(ByVal setpower As Integer) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If (result >= ErrorCodeTable.Success) Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetPowerOn = False) Then
                ' The single SetPowerOn flag gates both directions, off as well as on.
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsLampCooling = True) Then
                'This command is not executed. Lamp cooling process is processing.
                message = m_Resources.GetString("OTHER_ERR10")
                ' Lamp cooling blocks power on and power off alike. The other commands check it
                ' only while the projector is off.
                result = ErrorCodeTable.Param.Func
            ElseIf (setpower = PowerStatus.Off AndAlso AppCtlInf.GetCurrentPjInfo.IsPowerSaving = True) Then
                ' Power saving blocks only power off. The message is the not-available text
                ' followed by a line asking for the projector to be powered on.
                message = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                'The projector is PowerSaving.(ProjectorStatus=14)
                message = message & ControlChars.CrLf & m_Resources.GetString("ErrMsgProjectorPowerOn")
                result = ErrorCodeTable.Param.Func
            End If

            If message = Nothing Then
                Dim err As Integer
                If setpower = PowerStatus.On Then
                    ' Only this choice depends on setpower; the checks above treat both directions
                    ' the same, apart from power saving.
                    err = funcPowerOn(CommDevId)
                Else
                    err = funcPowerOff(CommDevId)
                End If

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then

                    ' Demo mode imitates a power change: On enters WarmingUpPower and any other
                    ' value enters Standby.
                    If setpower = PowerStatus.On Then
                        AppCtlInf.GetCurrentPjInfo.ProcessingStatus = ProcessingStatus.WarmingUpPower
                    Else
                        AppCtlInf.GetCurrentPjInfo.ProcessingStatus = ProcessingStatus.Standby
                    End If

                    ' After a power change the signal becomes unknown, the input returns to slot 1
                    ' of source 1, and all mutes and freeze are cleared. InpSwProc resets the same
                    ' mute and freeze fields.
                    AppCtlInf.GetCurrentPjInfo.SignalStatus = SignalStatus.Unknown
                    AppCtlInf.GetCurrentPjInfo.InputSlot = 1
                    AppCtlInf.GetCurrentPjInfo.InputSource = 1
                    AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.SoundMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.OSDMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.FreezeStatus = 0
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result
    End Function

    ''' <summary>
    ''' termid is the terminal number. It is passed to the device and, in demo mode, split into slot
    ''' and source.
    ''' </summary>
    Private Function InpSwProc(ByVal termid As Byte) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If (result >= ErrorCodeTable.Success) Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetInputTerminal = False) Then
                ' Support for input switching is read from the profile, ahead of the power checks.
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            If message = Nothing Then
                ' Called with termid before the switch command, so whatever it does for the
                ' terminal happens ahead of funcInpSw.
                NeedExchangeComponentTerminal(termid)

                Dim err As Integer = (funcInpSw(CommDevId, termid))

                'WQUXGA workaround
                '( see FirmwareRequirements v0.10, 4.2 "ESCVP21 SDK 修正対応事項
                If termid = InputTerminal.PC2 And err = ErrorCodeTable.Execute.Unfunctional Then
                    ' An Unfunctional reply for PC2 counts as success only on this exact model
                    ' (NV9, type 0, year 5). For any other model or terminal the error is kept and
                    ' reported below.
                    If (AppCtlInf.GetCurrentPjInfo.MdlId = ModelId.NV9) And _
                            (AppCtlInf.GetCurrentPjInfo.MdlType = 0) And _
                            (AppCtlInf.GetCurrentPjInfo.MdlYear = 5) Then

                        ' Once turned into Success, the reply passes the error check and, in demo
                        ' mode, updates the recorded input.
                        err = ErrorCodeTable.Success
                    End If
                End If

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    ' Terminal numbers come in groups of five per source: the slot is the position
                    ' within the group and the source is the group number. For example, termid 7
                    ' gives slot (6 Mod 5)+1 = 2 and source (6 \ 5)+1 = 2, while termid 5 gives
                    ' slot 5 and source 1.
                    AppCtlInf.GetCurrentPjInfo.InputSlot = CType(((termid - 1) Mod 5) + 1, Byte)
                    AppCtlInf.GetCurrentPjInfo.InputSource = CType(((termid - 1) \ 5) + 1, Byte)
                    ' Switching input clears the recorded picture, sound and OSD mutes and the
                    ' freeze state.
                    AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.SoundMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.OSDMuteStatus = 0
                    AppCtlInf.GetCurrentPjInfo.FreezeStatus = 0
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' setmute is sent unchanged and, in demo mode, stored as the picture mute status after
    ''' success.
    ''' </summary>
    Private Function PictureMuteProc(ByVal setmute As Integer) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If (result >= ErrorCodeTable.Success) Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetPicMuteOn = False) Then
                ' Only SetPicMuteOn is consulted, whatever value setmute has.
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            If message = Nothing Then
                ' The device call receives setmute exactly as given.
                Dim err As Integer = (funcPictureMute(CommDevId, setmute))

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    ' The stored value is setmute narrowed to a byte.
                    AppCtlInf.GetCurrentPjInfo.PictureMuteStatus = CType(setmute, Byte)
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' Same sequence as PictureMuteProc, using the sound mute call, the SetSndMuteOn flag and the
    ''' recorded sound mute status.
    ''' </summary>
    Private Function SoundMuteProc(ByVal setmute As Integer) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If result >= ErrorCodeTable.Success Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetSndMuteOn = False) Then
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            If (message = Nothing) Then
                ' The device call receives setmute exactly as given.
                Dim err As Integer = (funcSoundMute(CommDevId, setmute))

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    ' Recorded only in demo mode, after a non-negative result.
                    AppCtlInf.GetCurrentPjInfo.SoundMuteStatus = CType(setmute, Byte)
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' Same sequence as the other mute procedures, except that support is checked separately for
    ''' each direction.
    ''' </summary>
    Private Function OSDMuteProc(ByVal setmute As Integer) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If result >= ErrorCodeTable.Success Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If ((setmute = 1 And Func.Func.SetOsdMuteOn = False) Or (setmute = 0 And Func.Func.SetOsdMuteOff = False)) Then
                ' A value of 1 requires SetOsdMuteOn and 0 requires SetOsdMuteOff. Any other
                ' setmute value passes this check and goes on to the power checks.
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            If (message = Nothing) Then
                ' setmute goes to the device unchanged.
                Dim err As Integer = funcOsdMute(CommDevId, setmute)

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    ' The recorded OSD mute status takes the value that was sent.
                    AppCtlInf.GetCurrentPjInfo.OSDMuteStatus = CType(setmute, Byte)
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' Sends the given freeze value directly, whereas ToggleFreezeProc derives it from the recorded
    ''' status. The checks, the error handling and the demo update are the same.
    ''' </summary>
    Private Function FreezeProc(ByVal setfreeze As Integer) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If result >= ErrorCodeTable.Success Then
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetFreezeSupported = False) Then
                message = m_Resources.GetString("OTHER_9015")
                result = ErrorCodeTable.Param.Func
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False) Then
                If AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                    'This command is not executed. Lamp cooling process is processing.
                    message = m_Resources.GetString("OTHER_ERR10")
                Else
                    message = m_Resources.GetString("OTHER_ERR9")   'This command won't be executed. Currently, the projector is in Power Off status.
                End If
                result = ErrorCodeTable.Param.Func
            End If

            If message = Nothing Then
                ' setfreeze goes to the device as given.
                Dim err As Integer = (funcFreeze(CommDevId, setfreeze))

                'Error?
                If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                    ProgressForm.Cursor = Cursors.Default
                    CommErrorMsgDraw(err)
                    result = err
                End If

                If (result >= ErrorCodeTable.Success) AndAlso (IsDemo = True) Then
                    ' In demo mode the recorded status becomes setfreeze narrowed to a byte.
                    AppCtlInf.GetCurrentPjInfo.FreezeStatus = CType(setfreeze, Byte)
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If (message <> Nothing) Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result

    End Function

    ''' <summary>
    ''' Entry point for logo upload. It opens communication once and confirms the image was prepared
    ''' for the logo control type the current profile uses. It then hands off to the upload routine
    ''' matching the profile's LogoExtensionLimit and returns that routine's result.
    ''' </summary>
    Private Function PreLogoTransExecuteProc(ByVal LogoParam As LogoActionEventArgs) As Integer
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' Marks the type-mismatch case, so that after its message is shown the caller gets
        ' Execute.Invalid instead of the CommStartProc result.
        Dim flg_retry As Boolean = False
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        'Connection Check
        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        Else
            'RS232C Communication Initialize
            result = CommStartProc(False)
        End If

        If result >= ErrorCodeTable.Success Then
            Dim Logo_control_type As Integer
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            Logo_control_type = GetLogoControlType(Func)

            ' GetLogoControlType reads the type from the profile. An image prepared for a
            ' different type is refused before any logo data is sent.
            If (Logo_control_type <> LogoParam.LogoControlType) Then
                'LANの場合のエラーメッセージを修正。2008/02/18
                'Start-----
                message = m_Resources.GetString("LOGO_ErrorRetryMsg")
                'End-------
                flg_retry = True
            ElseIf (Func.Func.LogoExtensionLimit = 1) Then
                ' LogoExtensionLimit 1 selects the flash-write upload. Any other value uses the
                ' transfer through funcInitLogo and funcSetLogo.
                result = LogoTransExecuteChopin2Proc(LogoParam)
            Else
                result = LogoTransExecuteProc(LogoParam)
            End If
        End If

        ' The called routines have already reset the cursor and shown their own messages. message
        ' here can only hold the no-connection or type-mismatch text.
        ProgressForm.Cursor = Cursors.Default

        If message <> Nothing Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

            If flg_retry = True Then
                ' Only the mismatch path changes the result after its box. The no-connection path
                ' keeps WIthoutExecute.
                result = ErrorCodeTable.Execute.Invalid
            End If
        End If

        ' The called upload routines also call funcDeviceClose(False) before returning, so on
        ' those paths it runs twice.
        funcDeviceClose(False)

        Return result
    End Function

    ''' <summary>
    ''' Uploads a logo through funcInitLogo and repeated funcSetLogo calls. It opens no
    ''' communication itself, so it depends on CommStartProc having been run by
    ''' PreLogoTransExecuteProc.
    ''' </summary>
    Private Function LogoTransExecuteProc(ByVal LogoParam As LogoActionEventArgs) As Integer
        ' Starts at Success, so the block below always runs. Precondition failures only set
        ' message and leave the return value at Success; only negative device codes change it.
        Dim result As Integer = ErrorCodeTable.Success
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        If (result >= ErrorCodeTable.Success) Then
            Dim ImageMaxWidth As Integer
            Dim ImageMaxHeight As Integer
            ' Carries the device results through the passcode, init and transfer stages. It must
            ' equal Success exactly for the transfer to start.
            Dim LogoAuthorityStatus As Integer = ErrorCodeTable.Success
            Dim Func As ProfileModel

            '---Get Function----------
            Func = CurrentProfile
            '-------------------------

            If (Func.Func.SetLogo = False) Then
                ' The checks run in this order and the first failure wins: logo support, DDC/CI
                ' device, lamp cooling, power saving, compression mismatch, RLE type mismatch,
                ' then power off on models that take logos only while on.
                message = m_Resources.GetString("OTHER_9015")
            ElseIf (AppCtlInf.GetCurrentDeviceType() = DeviceType.DdcCi) Then
                message = m_Resources.GetString("MsgErrorNotSupportSelectDevice")
            ElseIf AppCtlInf.GetCurrentPjInfo.IsLampCooling = True Then
                'This command is not executed. Lamp cooling process is processing.
                message = m_Resources.GetString("OTHER_ERR10")
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerSaving = True) Then
                message = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                'The projector is PowerSaving.(ProjectorStatus=14)
                message = message & ControlChars.CrLf & m_Resources.GetString("ErrMsgProjectorPowerOn")
            ElseIf (Func.Func.UseLogoRunLengthEncoding = False AndAlso LogoParam.RunLengthEncoding = True) OrElse _
                    (Func.Func.UseLogoRunLengthEncoding = True AndAlso LogoParam.RunLengthEncoding = False) Then
                'Select logo image is not correspond logo data format.
                message = m_Resources.GetString("NotSupportTransferFormatLogoImage")
            ElseIf Func.Func.UseLogoRunLengthEncoding = True AndAlso LogoParam.RunLengthEncoding = True AndAlso _
                Func.Func.RunLengthEncodingType <> LogoParam.RunLengthEncodingType Then
                'Select logo image is not correspond logo RLE format.
                message = m_Resources.GetString("NotSupportTransferFormatLogoImage")
            ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = False AndAlso _
                        Func.Func.SetLogoOnlyPowerOn = True) Then
                'This command will not be executed, because the projector is in power off status.
                message = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                message = message & ControlChars.CrLf & m_Resources.GetString("ErrMsgProjectorPowerOn")
            End If

            ' start here <===========================
            If message = Nothing Then
                ' The panel size is read only when the profile checks resolution or uses
                ' run-length encoding. If funcGetPanelResolution returns false, every size check
                ' is skipped.
                If Func.Func.ChkLogoResolution OrElse Func.Func.UseLogoRunLengthEncoding Then
                    If (funcGetPanelResolution(CommDevId, ImageMaxWidth, ImageMaxHeight)) Then

                        ' Include requires the image to match the panel exactly. For example, a
                        ' 1920x1200 panel rejects a 1920x1080 image.
                        If (Func.Func.ChkLogoResolution AndAlso Func.Func.LogoRestrict = LogoRestrictType.Include) Then
                            If (LogoParam.BitmapWidth <> ImageMaxWidth) OrElse (LogoParam.BitmapHeight <> ImageMaxHeight) Then
                                Dim tmp As String
                                message = m_Resources.GetString("ErrMsgResolutionMatch")
                                ' The panel width is appended to the message first, then the
                                ' height.
                                tmp = ImageMaxWidth.ToString
                                message = AppendStringMsg(message, tmp)
                                tmp = ImageMaxHeight.ToString
                                message = AppendStringMsg(message, tmp)
                            End If
                        Else
                            ' Lattice M3288T / Isilon-Gray are excluded range action except resoution. 
                            ' But have a value between 16 and resolution.
                            If (Func.Func.ChkLogoResolution AndAlso (Func.Func.LogoRestrict = LogoRestrictType.ExcludeRange OrElse Func.Func.LogoRestrict = LogoRestrictType.ExcludeRangeExceptResolution)) Then

                                ' Range modes accept each axis from ResolutionXMin or
                                ' ResolutionYMin up to the panel size, both ends included. For
                                ' example, on a 1920x1200 panel an image of exactly 1920x1200
                                ' passes.
                                If (LogoParam.BitmapWidth >= ResolutionXMin AndAlso LogoParam.BitmapWidth <= ImageMaxWidth) AndAlso (LogoParam.BitmapHeight >= ResolutionYMin AndAlso LogoParam.BitmapHeight <= ImageMaxHeight) Then
                                    ' Both outcomes jump to the label that directly follows this
                                    ' block, so the jump skips nothing further.
                                    GoTo LABEL_SKIP_CHECK_RESOLUTION
                                Else
                                    Dim tmp As String
                                    message = m_Resources.GetString("ErrMsgResolutionOutOfRange")
                                    ' Values are appended in this order: minimum width, minimum
                                    ' height, maximum width, maximum height.
                                    tmp = ResolutionXMin.ToString
                                    message = AppendStringMsg(message, tmp)
                                    tmp = ResolutionYMin.ToString
                                    message = AppendStringMsg(message, tmp)
                                    tmp = ImageMaxWidth.ToString
                                    message = AppendStringMsg(message, tmp)
                                    tmp = ImageMaxHeight.ToString
                                    message = AppendStringMsg(message, tmp)

                                    GoTo LABEL_SKIP_CHECK_RESOLUTION
                                End If
                            Else

                                ' Reached with any other restrict type, or when only run-length
                                ' encoding caused the panel read. Only sizes larger than the panel
                                ' are refused, so 1920x1080 passes on a 1920x1200 panel.
                                If (LogoParam.BitmapWidth > ImageMaxWidth) Or (LogoParam.BitmapHeight > ImageMaxHeight) Then
                                    Dim tmp As String
                                    message = m_Resources.GetString("LOGO_ERR15")
                                    tmp = ImageMaxWidth.ToString
                                    message = AppendStringMsg(message, tmp)
                                    tmp = ImageMaxHeight.ToString
                                    message = AppendStringMsg(message, tmp)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' end here <=============================

LABEL_SKIP_CHECK_RESOLUTION:
            ' Passcode handling is skipped if any earlier check set a message, or if the profile
            ' has no passcode status to check.
            If (message = Nothing) AndAlso Func.Func.ChkLogoPasscodeSts Then
                Dim passtype As Byte = 0
                Dim logoRequestCode As String = Nothing

                ' Models with password settings report the lock type and then a request code,
                ' which is shown in the password dialog. Other models report only the lock type.
                If (Func.Func.LogoPasswordSettings) Then
                    LogoAuthorityStatus = funcGetLogoPasswordStatus(CommDevId, passtype)
                    If (LogoAuthorityStatus >= ErrorCodeTable.Success) Then
                        LogoAuthorityStatus = funcGetLogoRequestCode(CommDevId, logoRequestCode)
                    End If
                Else
                    LogoAuthorityStatus = funcLogoPasscodeStatus(CommDevId, passtype)
                End If

                'Error?
                If (LogoAuthorityStatus >= ErrorCodeTable.Success) AndAlso (passtype = 1) Then
                    ' A dialog appears only when the status read succeeded and passtype is 1.
                    ' Otherwise LogoAuthorityStatus keeps the result of the status read.
                    If (Func.Func.LogoPasswordSettings) Then
                        ' Repeats while LogoAuthorityStatus is 1, which is set only after a
                        ' NotAgreement reply. Any positive device reply is first turned into
                        ' Success, so a reply that is itself 1 cannot cause another round.
                        Do
                            Dim logopwconfirm As LogoPasswordConfirmForm = New LogoPasswordConfirmForm
                            logopwconfirm.RequestCode = logoRequestCode
                            logopwconfirm.ShowDialog(ProgressForm)
                            If (logopwconfirm.DialogResult = System.Windows.Forms.DialogResult.OK) Then
                                Console.WriteLine("Send Passcode")
                                LogoAuthorityStatus = funcGetLogoAuthority2(CommDevId, logopwconfirm.Password)

                                If (LogoAuthorityStatus = ErrorCodeTable.Logo.NotAgreement) Then
                                    Dim caption As String = m_Resources.GetString("CommonAppName")
                                    Dim caption2 As String = m_Resources.GetString("RES_12123")
                                    MessageBox.Show(ProgressForm, caption2, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    ' 1 is the marker for asking again in the loop condition.
                                    LogoAuthorityStatus = 1
                                ElseIf (LogoAuthorityStatus > 0) Then
                                    LogoAuthorityStatus = ErrorCodeTable.Success
                                End If
                            Else
                                ' Closing the dialog without OK gives -99. That ends the loop, and
                                ' because it is negative it later takes the error path.
                                LogoAuthorityStatus = -99
                            End If
                            ' Each round creates its own dialog and disposes of it before the loop
                            ' condition is tested.
                            logopwconfirm.Dispose()
                        Loop While (LogoAuthorityStatus = 1)
                    Else
                        'Passcode Settings
                        If (Func.Func.UseLogoRunLengthEncoding) Then
                            ' not support run-lrength logo at v2 model
                            message = m_Resources.GetString("MsgPasswordRegistered") & ControlChars.CrLf & _
                                m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                        Else
                            ' v1 model
                            Do
                                ' Same retry rule as the password loop above, but the passcode is
                                ' sent as a byte buffer.
                                Dim logopw As LogoPasscodeForm = New LogoPasscodeForm
                                logopw.ShowDialog(ProgressForm)

                                If logopw.DialogResult = System.Windows.Forms.DialogResult.OK Then
                                    Console.WriteLine("Send Passcode")
                                    ' 129 bytes (indices 0 to 128). StrToByte fills the buffer
                                    ' from the passcode, and funcGetLogoAuthority is given its
                                    ' first element.
                                    Dim authority_p(128) As Byte
                                    ' We need to think value, becuase there is not special encoding function at current version.
                                    StrToByte(authority_p, logopw.Passcode)
                                    LogoAuthorityStatus = funcGetLogoAuthority(CommDevId, authority_p(0))

                                    'Agreement?
                                    If LogoAuthorityStatus = ErrorCodeTable.Logo.NotAgreement Then
                                        Dim caption As String = m_Resources.GetString("CommonAppName")
                                        Dim caption2 As String = m_Resources.GetString("RES_12123")
                                        MessageBox.Show(ProgressForm, caption2, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        LogoAuthorityStatus = 1
                                    ElseIf LogoAuthorityStatus > 0 Then
                                        LogoAuthorityStatus = ErrorCodeTable.Success
                                    End If
                                Else
                                    LogoAuthorityStatus = -99
                                End If
                                logopw.Dispose()
                            Loop While (LogoAuthorityStatus = 1)
                        End If
                    End If
                End If
            End If

            ' The transfer starts only when there is no message and LogoAuthorityStatus is exactly
            ' Success.
            If message = Nothing AndAlso LogoAuthorityStatus = ErrorCodeTable.Success Then
                Dim tmp(0 To 4096) As Byte
                Dim pathBytes(0 To 4096) As Byte
                tmp = System.Text.Encoding.Unicode.GetBytes(LogoParam.ImageFile)
                ' The image path is converted from UTF-16 into the code page of the current
                ' language, so funcInitLogo receives a byte path in that encoding.
                pathBytes = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.GetEncoding(m_LanguageCode.GetEncodingInt(m_LanguageCode.CurrentLanguageCode)), tmp)
                ' strlen is the byte count in that same target encoding, so it matches the length
                ' of pathBytes.
                Dim strlen As Integer = System.Text.Encoding.GetEncoding(m_LanguageCode.GetEncodingInt(m_LanguageCode.CurrentLanguageCode)).GetByteCount(LogoParam.ImageFile)
                Dim i As Integer
                ' The array has strlen+2 elements (0 to strlen+1), so a terminating zero fits
                ' after the copied bytes. For example, an 8-byte path gives a 10-element array
                ' with index 8 set to 0.
                Dim logopath(strlen + 1) As Byte
                For i = 0 To strlen - 1
                    logopath(i) = pathBytes(i)
                Next
                logopath(strlen) = &H0
                ' The first element is passed, in the same way the passcode buffer is passed
                ' above.
                LogoAuthorityStatus = funcInitLogo(CommDevId, logopath(0))

                ' A return above Success is taken as the remaining count and becomes the progress
                ' maximum. Success or anything below it skips the whole transfer.
                If LogoAuthorityStatus > ErrorCodeTable.Success Then
                    Dim count As Integer
                    Dim uamax As Integer

                    'タイムアウト値の設定
                    CommSdk.PJSetStatusCheckTimeForSetLogo(LOGO_TRANSPORT_POLLING_TIMEOUT)
                    ' The timeout is raised for the upload and put back to TRANSPORT_TIMEOUT after
                    ' the loop.
                    CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, LOGO_TRANSPORT_TIMEOUT, 0)
                    'プログレスバーの位置
                    count = 0
                    uamax = LogoAuthorityStatus

                    Dim ProgForm As WaitProgressForm = New WaitProgressForm
                    ProgForm.ProgressBarMax = uamax
                    ProgForm.Show(ProgressForm)
                    Application.DoEvents()

                    Do
                        ' Each call sends the next part and returns what remains: 0 means done and
                        ' a negative value means failure.
                        LogoAuthorityStatus = funcSetLogo(1)

                        ' In demo mode the device reply is overwritten by a simulated count that
                        ' drops by one per pass. With uamax 3 it yields 2, 1, 0, and the loop ends
                        ' after three passes.
                        If (IsDemo = True) Then
                            If count < uamax Then
                                count = count + 1
                            End If
                            LogoAuthorityStatus = (uamax - count)
                            WaitDoEventsMillisecond(1)
                        End If

                        If LogoAuthorityStatus < ErrorCodeTable.Success Then
                            Exit Do
                        End If

                        ' Progress is what has been sent so far. For example, uamax 50 with 20
                        ' remaining shows 30.
                        ProgForm.ProgressBarValue = uamax - LogoAuthorityStatus
                        Application.DoEvents()

                        If LogoAuthorityStatus = 0 Then
                            'Wait 1 millisecond
                            WaitDoEventsMillisecond(1)
                            Exit Do
                        End If

                        'Cancel?
                        If ProgForm.IsCancel Then
                            ProgressForm.Cursor = Cursors.Default
                            Dim Title As String = m_Resources.GetString("CommonAppName")
                            Dim MsgText As String = m_Resources.GetString("LOGO_ERR9")
                            Dim res As System.Windows.Forms.DialogResult
                            ' Cancel is the default button, so pressing Enter keeps the upload
                            ' going.
                            res = MessageBox.Show(ProgressForm, MsgText, Title, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                            If res = Windows.Forms.DialogResult.OK Then
                                ' A confirmed cancel ends the transfer on the device. A successful
                                ' end becomes -99, so the upload counts as stopped; a failed end
                                ' keeps its own error code.
                                LogoAuthorityStatus = funcPJLogoTransferEnd(CommDevId)
                                If (LogoAuthorityStatus <> ErrorCodeTable.Success) Then
                                    Exit Do
                                Else
                                    LogoAuthorityStatus = -99
                                    Exit Do
                                End If
                            Else
                                ' When the user declines, the cancel flag is cleared so the next
                                ' pass does not ask again at once.
                                ProgForm.CancelStatus = False
                                ProgressForm.Cursor = Cursors.WaitCursor
                            End If
                        End If

                        'Busyのときはタイムアウト値を変更(0=>30000)
                        If LogoAuthorityStatus = CommStateCode.Busy Then
                            ' From a Busy reply onwards, the data link uses
                            ' COMM_DEV_ACK_TIMEOUT_MS_MAX with two resends.
                            CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_DATA_LINK, COMM_DEV_ACK_TIMEOUT_MS_MAX, 2)
                        End If
                    Loop

                    ' Both links return to TRANSPORT_TIMEOUT however the loop ended: finished,
                    ' failed or cancelled.
                    CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT, 0)
                    CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_DATA_LINK, TRANSPORT_TIMEOUT, 0)

                    ProgForm.Close()
                    ProgForm.Dispose()

                    'Success?
                    If LogoAuthorityStatus = ErrorCodeTable.Success Then
                        ' The success box appears only when the loop ended with exactly Success.
                        ProgressForm.Cursor = Cursors.Default
                        Dim caption As String = m_Resources.GetString("CommonAppName")
                        Dim message2 As String = m_Resources.GetString("LOGO_WIN28")
                        MessageBox.Show(ProgressForm, message2, caption, MessageBoxButtons.OK)
                    End If
                End If
            End If

            'Error?
            If (LogoAuthorityStatus < ErrorCodeTable.Success) AndAlso (LogoAuthorityStatus <> ErrorCodeTable.Execute.DoNotSupport) Then
                ' Every negative status, the cancel value -99 included, goes to
                ' LogoCommErrorMsgDraw here, unless it equals DoNotSupport.
                ProgressForm.Cursor = Cursors.Default
                LogoCommErrorMsgDraw(LogoAuthorityStatus)
                result = LogoAuthorityStatus
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        If message <> Nothing Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        funcDeviceClose(False)

        Return result
    End Function

    ''' <summary>
    ''' Flash-write upload for LogoExtensionLimit 1 models (serial link, projector in standby): asks
    ''' the projector where the logo goes and how large it may be, rewrites the file's header for
    ''' that address, switches the projector to logo update mode and connects again in that mode,
    ''' has the header checked, writes the whole file in LOGO_BINDATA_WRITE_SIZE blocks and ends the
    ''' mode. Returns Success, -8888 when the file is not smaller than the size the projector
    ''' reports (kept in m_ChopinMaxLogoSize for the form), -9999 when the upload failed after
    ''' update mode was entered, -99 when the user stopped it, or a device error from before.
    ''' </summary>
    Private Function LogoTransExecuteChopin2Proc(ByVal LogoParam As LogoActionEventArgs) As Integer
        ' Stays Success unless a device call, the file-size check, a failed write or a cancel
        ' changes it. A message on its own, as from the bitmap-size check, leaves it at Success.
        Dim result As Integer = ErrorCodeTable.Success
        Dim ProgressForm As System.Windows.Forms.Form = Nothing
        Dim message As String = Nothing
        Dim Func As ProfileModel
        ' Filled by PjGetLogoParameters. Of its outputs, only FlashAddr, MaxSize, Horizontal and
        ' Vertical are used afterwards.
        Dim Status, Format, Res As Byte
        Dim FlashAddr As UInt32
        Dim MaxSize, Horizontal, Vertical As Integer
        ' Stays Nothing unless the parameters were read, and the write step below runs only in
        ' that case.
        Dim LogoData() As Byte = Nothing
        ' 進捗ダイアログを取得する
        ProgressForm = FrmManeger.GetShowForm()
        If (ProgressForm Is Nothing) Then
            ProgressForm = Me
        End If

        ' カーソルを砂時計にする
        ProgressForm.Cursor = Cursors.WaitCursor

        '---Get Function----------
        Func = CurrentProfile
        '-------------------------

        If (Func.Func.SetLogo = False) Then
            ' Unlike LogoTransExecuteProc, power on is refused here, and run-length encoding of
            ' the same type is required on both the profile and the image.
            message = m_Resources.GetString("OTHER_9015")
        ElseIf (AppCtlInf.GetCurrentPjInfo.IsPowerOn = True) Then
            ' The logo memory is written in standby only.
            message = m_Resources.GetString("LOGO_TurnOffMsg")
        ElseIf (Func.Func.UseLogoRunLengthEncoding = False) OrElse (LogoParam.RunLengthEncoding = False) OrElse _
                (Func.Func.RunLengthEncodingType <> LogoParam.RunLengthEncodingType) Then
            message = m_Resources.GetString("NotSupportTransferFormatLogoImage")
        Else
            ' The same call returns the result code and fills the flash address, size limit and
            ' resolution.
            result = CommSdk.PjGetLogoParameters(CommDevId, Status, Format, FlashAddr, MaxSize, Horizontal, Vertical)
            If (result < ErrorCodeTable.Success) Then
                ' The device error is shown here. result keeps the negative code, which also
                ' blocks the write step.
                LogoCommErrorMsgDraw(result)
            Else
                ' The file is read whole; these exact bytes, with the header rewritten in place,
                ' are what is written.
                LogoData = System.IO.File.ReadAllBytes(LogoParam.ImageFile)
                ' The projector's own limit replaces the profile's; the form shows it on -8888.
                m_ChopinMaxLogoSize = MaxSize
                ' The limit is exclusive: with MaxSize 65536, a 65536-byte file is refused and a
                ' 65535-byte file is accepted.
                If (LogoData.Length >= MaxSize) Then
                    message = m_Resources.GetString("LOGO_ErrorMaxSizeChgMsg")
                    result = -8888
                ElseIf (LogoParam.BitmapWidth > Horizontal) OrElse (LogoParam.BitmapHeight > Vertical) Then
                    message = m_Resources.GetString("LOGO_ERR15")
                    message = AppendStringMsg(message, Horizontal.ToString)
                    message = AppendStringMsg(message, Vertical.ToString)
                End If
            End If
        End If

        If (message = Nothing) AndAlso (result >= ErrorCodeTable.Success) Then
            ' The header inside LogoData is rewritten before anything is sent. It uses the
            ' profile's fields, the payload length (file length minus LOGO_BINDATA_HEADER_SIZE)
            ' and the flash address reported by the projector.
            RemakeLogoBindataHeader(LogoData, Func.LogoExtParams.ModelField, Func.LogoExtParams.OEMField, Func.LogoExtParams.DerivedField, _
                                    LogoData.Length - LOGO_BINDATA_HEADER_SIZE, FlashAddr)

            ' result carries the call's outcome and Res carries the projector's answer.
            result = CommSdk.PjSetLogoUpdateMode(CommDevId, Res)
            ' A refusal (Res not 0) is reported as the projector not taking the command.
            If (result >= ErrorCodeTable.Success) AndAlso (Res <> 0) Then
                result = -3
            End If

            If (result < ErrorCodeTable.Success) Then
                ' A failed or refused mode change ends here. funcPJLogoTransferEnd is not called,
                ' and no LOGO_ERR12 message follows.
                LogoCommErrorMsgDraw(result)
            Else
                ' The projector changes to update mode; the link is opened again in that mode.
                WaitDoEvents(Func.LogoExtParams.ChgWriteModeAfterWait)
                ' -9999 is the default failure from here on. Only a complete write followed by an
                ' accepted mode end replaces it with Success.
                result = -9999

                ' If reconnecting in update mode fails, nothing is written and result stays -9999.
                If (ConnectLogoUpdateModePJProc() = OK) Then
                    ' Each flash command gets LOGO_BINDATA_WRITE_TIMEOUT with no resends until the
                    ' restore below.
                    CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, LOGO_BINDATA_WRITE_TIMEOUT, 0)

                    ' Only the first LOGO_BINDATA_HEADER_SIZE bytes are sent for checking. Any
                    ' refusal leaves result at -9999 and nothing is written.
                    If (CommSdk.PjSetLogoHeaderInfoCheck(CommDevId, LogoData, 0, LOGO_BINDATA_HEADER_SIZE, Res) >= ErrorCodeTable.Success) AndAlso (Res = 0) Then
                        Dim ProgForm As WaitProgressForm = New WaitProgressForm
                        Dim i As Integer
                        Dim Length As Integer

                        ' Progress is counted in bytes of the file.
                        ProgForm.ProgressBarMax = LogoData.Length
                        ProgForm.Show(ProgressForm)
                        Application.DoEvents()

                        ' The whole file, header included, goes to FlashAddr onwards.
                        For i = 0 To LogoData.Length - 1 Step LOGO_BINDATA_WRITE_SIZE
                            ' The last block is shorter. For example, if LOGO_BINDATA_WRITE_SIZE
                            ' were 4096 and the file 10000 bytes, blocks would start at 0, 4096
                            ' and 8192 with lengths 4096, 4096 and 1808.
                            Length = Math.Min(LOGO_BINDATA_WRITE_SIZE, LogoData.Length - i)
                            ' Offset i sets both the source position in LogoData and the flash
                            ' address, so each block lands at FlashAddr plus its offset in the
                            ' file.
                            If (CommSdk.PJFlashRomWriteProc(CommDevId, FlashAddr + i, LogoData, i, Length, Res) < ErrorCodeTable.Success) OrElse (Res <> 0) Then
                                Exit For
                            End If
                            ' Shows the bytes written so far, for example 8192 after the second of
                            ' the blocks above.
                            ProgForm.ProgressBarValue = i + Length
                            Application.DoEvents()

                            'Cancel?
                            If ProgForm.IsCancel Then
                                ProgressForm.Cursor = Cursors.Default
                                If MessageBox.Show(ProgressForm, m_Resources.GetString("LOGO_ERR9"), m_Resources.GetString("CommonAppName"), _
                                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                                    ' Exit For leaves i below the file length, so update mode is
                                    ' not ended normally and the failure path below runs.
                                    result = -99
                                    Exit For
                                End If
                                ' Declining clears the flag, and writing continues with the next
                                ' block.
                                ProgForm.CancelStatus = False
                                ProgressForm.Cursor = Cursors.WaitCursor
                            End If
                        Next

                        ProgForm.Close()
                        ProgForm.Dispose()

                        ' Every block written: ending update mode makes the projector take the logo.
                        If (i >= LogoData.Length) Then
                            ' After a complete loop, i is past the last byte (12288 in the
                            ' 10000-byte example). Any Exit For leaves it below LogoData.Length,
                            ' so this runs only when every block was written.
                            CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, LOGO_UPDATEMODE_END_TIMEOUT, 0)
                            ' This is the only place where result can become Success. A refused
                            ' end leaves -9999.
                            If (CommSdk.PjSetLogoUpdateModeEnd(CommDevId, Res) >= ErrorCodeTable.Success) AndAlso (Res = 0) Then
                                result = ErrorCodeTable.Success
                            End If
                        End If
                    End If

                    ' Restored only when the reconnect succeeded, the one case where it was
                    ' changed.
                    CommSdk.PJCommDevSetAckTimeoutAndReSendCount(PJCOMM_DEV_FOR_PJCOMM, TRANSPORT_TIMEOUT, 0)
                End If

                If (result = ErrorCodeTable.Success) Then
                    ' Waits RebootWait before the success box.
                    WaitDoEvents(Func.LogoExtParams.RebootWait)
                    ProgressForm.Cursor = Cursors.Default
                    MessageBox.Show(ProgressForm, m_Resources.GetString("LOGO_WIN28") & ControlChars.CrLf & m_Resources.GetString("LOGO_ACPowerOnMsg"), _
                                    m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK)
                Else
                    ' Update mode is left without taking what was written.
                    funcPJLogoTransferEnd(CommDevId)
                    ' Only Success, -99 and -9999 reach this point. Cancelling (-99) shows no
                    ' further message.
                    If (result = -9999) Then
                        message = m_Resources.GetString("LOGO_ERR12")
                    End If
                End If
            End If
        End If

        ProgressForm.Cursor = Cursors.Default

        ' Shows precondition, size and LOGO_ERR12 messages.
        If message <> Nothing Then
            Dim Title As String = m_Resources.GetString("CommonAppName")
            MessageBox.Show(ProgressForm, message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs on every path, as in the other procedures here.
        funcDeviceClose(False)

        ' On -8888 the caller can read the projector's limit from m_ChopinMaxLogoSize, which was
        ' set before the size comparison.
        Return result
    End Function

End Class
