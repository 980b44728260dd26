' Routes user actions from the remote, toolbar and other child forms to the matching projector
' command or screen change, and saves where the remote or toolbar window was moved. VRTActionProc
' is one dispatcher keyed on VRTActionEventArgs.UserAction. Command cases call a *Proc helper and
' raise ChangeProjectorStatus when the helper returns non-zero; screen cases go through
' ShowAnyForm and FrmManeger. Reconnect, AssistExecute and AutoSearch first run
' FormAddRemoveHandler(..., False) for each child view and then delete all forms. Follow-up
' actions are posted with BeginInvoke, and StateTransition bits carry context between the
' comm-settings, options and search screens.
Imports System.Text

Imports VirtualRemoteTool.ProjectorControl
Imports VirtualRemoteTool.InterfaceManage
Imports VirtualRemoteTool.ProfileManage
Imports VirtualRemoteTool.LogoTransAccess

Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

#Region "VRT Action Invoke Delegate"
    ''' <summary>
    ''' Single entry point for every VRTActionEventArgs action. Errors are logged and handled in the
    ''' Catch block, so callers do not receive one unless the rethrow condition there holds. A case
    ''' may post a further action to itself through m_InvVRTActionProcProc instead of recursing.
    ''' </summary>
    Private Sub VRTActionProc(ByVal sender As Object, ByVal e As VRTActionEventArgs)
        ' While IsProcessing is set, every action except AppEnd is dropped without any effect, so
        ' shutdown can never be blocked by a busy state.
        If (IsProcessing AndAlso e.UserAction <> VRTActionEventArgs.Action.AppEnd) Then
            Return
        End If

        ' Remembers whether an outer call already owns the Process flag, for example when a modal
        ' dialog's message loop re-enters this method. Only the call that found it clear sets it
        ' and later clears it, so a nested call cannot reset the flag while the outer call is
        ' still running.
        Dim bEventProc As Boolean = Process

        If (Not bEventProc) Then
            Process = True
        End If

        ' Exceptions are written to the console. They are rethrown as ApplicationException only
        ' when m_wsaData is non-zero; otherwise they are swallowed. The flag is reset either way.
        Try
            Select Case e.UserAction

                ' The four show and hide cases act only when FrmManeger reports that the form
                ' exists, so a request for a form that was never created does nothing.
                Case VRTActionEventArgs.Action.HideToolbar
                    If FrmManeger.IsToolbarForm() Then
                        FrmManeger.ToolbarFrm.Hide()
                    End If

                Case VRTActionEventArgs.Action.ShowToolbar
                    If FrmManeger.IsToolbarForm() Then
                        FrmManeger.ToolbarFrm.Show()
                    End If

                Case VRTActionEventArgs.Action.HideRemote
                    If FrmManeger.IsRemoteForm() Then
                        FrmManeger.RemoteFrm.Hide()
                    End If

                Case VRTActionEventArgs.Action.ShowRemote
                    If FrmManeger.IsRemoteForm() Then
                        FrmManeger.RemoteFrm.Show()
                    End If

#Region "Reconnect Key Event"
                ' Reconnect rebuilds the whole UI. It calls FormAddRemoveHandler with False for
                ' all nine child views and then deletes all forms before connecting again.
                Case VRTActionEventArgs.Action.Reconnect
                    '==================
                    '各画面の表示を一時閉じる
                    '==================
                    FormAddRemoveHandler(ViewFromValue.Remote, False)
                    FormAddRemoveHandler(ViewFromValue.Toolbar, False)
                    FormAddRemoveHandler(ViewFromValue.About, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetSerial, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetLan, False)
                    FormAddRemoveHandler(ViewFromValue.Options, False)
                    FormAddRemoveHandler(ViewFromValue.EditToolbar, False)
                    FormAddRemoveHandler(ViewFromValue.Logo, False)
                    FormAddRemoveHandler(ViewFromValue.LogoPasswordSettings, False)

                    FrmManeger.AllFormDelete()

                    ' Assigning STATE_RESET_ALL replaces any pending StateTransition bits, so no
                    ' comm-settings or option context from earlier screens survives a reconnect.
                    StateTransition = STATE_RESET_ALL
                    Dim bShowForm As Boolean = False
                    Dim po As VRTActionEventArgs = Nothing
                    ' The result of ConnectionProc picks the next step. 1 shows the main form. -2
                    ' queues AutoSearch. Any other value with DDC/CI or WinUSB shows a retry
                    ' dialog. For the remaining devices it queues ViewCommSettings.
                    Dim ret As Integer = ConnectionProc()

                    If (ret = 1) Then
                        Dim nCurNum As Integer = Profile.GetProfileIndex(AppCtlInf.GetCurrentPjInfo().GetModelCode)
                        bShowForm = True
                    ElseIf (ret = -2) Then
                        'エラーの場合AutoSearchをする
                        po = New VRTActionEventArgs()
                        po.UserAction = VRTActionEventArgs.Action.AutoSearch
                        ' Seeds the working copy of the options from the live options, so the
                        ' search started next begins from the current settings.
                        WorkAppOption.Copy(AppCtlInf.AppOption)
                    ElseIf ((AppCtlInf.GetCurrentDeviceType() = DeviceSetting.DeviceType.DdcCi) Or (AppCtlInf.GetCurrentDeviceType() = DeviceSetting.DeviceType.WinUSB)) Then
                        Dim dlg As ConnectionErrForm = New ConnectionErrForm
                        dlg.ShowDialog(Me)

                        ' OK posts another Reconnect, so the connect-and-retry cycle repeats for
                        ' as long as the user keeps choosing OK. Any other result falls back to
                        ' showing the main form.
                        If (dlg.DialogResult = DialogResult.OK) Then
                            po = New VRTActionEventArgs()
                            po.UserAction = VRTActionEventArgs.Action.Reconnect
                        Else
                            bShowForm = True
                        End If
                    Else
                        po = New VRTActionEventArgs()
                        po.UserAction = VRTActionEventArgs.Action.ViewCommSettings
                    End If

                    ' Exactly one outcome applies: either an action is posted, or the form is
                    ' shown. A posted action runs later on the UI thread, after this call has
                    ' returned and its Finally block has run. Example: ret = 1 with Skin True
                    ' gives po Nothing and bShowForm True, so the remote form is shown.
                    If (po IsNot Nothing) Then
                        BeginInvoke(m_InvVRTActionProcProc, Me, po)
                    Else
                        If (bShowForm) Then
                            ' Skin True selects the remote form and False selects the toolbar. The
                            ' same rule is used by the skin, button-size and topmost cases below.
                            If (AppCtlInf.AppOption.AppOption.Skin) Then
                                ShowAnyForm(ViewFromValue.Remote)
                            Else
                                ShowAnyForm(ViewFromValue.Toolbar)
                            End If
                        End If
                    End If
#End Region

#Region "AssistExecute Event"
                Case VRTActionEventArgs.Action.AssistExecute
                    '==================
                    '各画面の表示を一時閉じる
                    '==================
                    FormAddRemoveHandler(ViewFromValue.Remote, False)
                    FormAddRemoveHandler(ViewFromValue.Toolbar, False)
                    FormAddRemoveHandler(ViewFromValue.About, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetSerial, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetLan, False)
                    FormAddRemoveHandler(ViewFromValue.Options, False)
                    FormAddRemoveHandler(ViewFromValue.EditToolbar, False)
                    FormAddRemoveHandler(ViewFromValue.Logo, False)
                    FormAddRemoveHandler(ViewFromValue.LogoPasswordSettings, False)

                    FrmManeger.AllFormDelete()

                    ' Resets the wizard to its first step, with cleared error codes, before
                    ' AssistSettingInit and ShowWizardForm, so the wizard never opens with the
                    ' previous run's result.
                    WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step1
                    WizardControl.CommResult = WizardControlInfo.WizardCondition.ErrPjSepa
                    WizardControl.ErrCode = 0
                    WizardControl.ErrCodeDetail = 0
                    WizardControl.DisplaySwitchFailStatus = False
                    '選択されているプロジェクタの設定を初期化
                    AppCtlInf.AssistSettingInit(m_LanguageCode)
                    ShowWizardForm()
#End Region

#Region "Power On Event"
                Case VRTActionEventArgs.Action.PowerOn
                    ' Projector command pattern used by the cases that follow: the argument 1
                    ' means on and 0 means off. A non-zero return from the helper raises
                    ' ChangeProjectorStatus with no request arguments, which lets listeners
                    ' refresh their state.
                    Dim nPowerOnRet As Integer = PowerProc(1)
                    If (nPowerOnRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "Power Off Event"
                Case VRTActionEventArgs.Action.PowerOff
                    Dim nPowerOffRet As Integer = PowerProc(0)
                    If (nPowerOffRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "InputSwitchChange Event"
                Case VRTActionEventArgs.Action.InputSwChg
                    ' CByte throws OverflowException when Param is outside 0 to 255. That error
                    ' ends up in the Catch block below rather than reaching the caller.
                    Dim nTermCode As Byte = CByte(e.Param)
                    Console.WriteLine("Change TermCode:0x" & nTermCode.ToString("X"))
                    Dim nInpSwRet As Integer = InpSwProc(nTermCode)

                    If (nInpSwRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "PictureMuteON Event"
                Case VRTActionEventArgs.Action.PictureMuteOn
                    ' Same on and off pattern as the power case, with 1 and 0 passed to
                    ' PictureMuteProc.
                    Dim PicMuteOnRet As Integer = PictureMuteProc(1)
                    If (PicMuteOnRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "PictureMuteOFF Event"
                Case VRTActionEventArgs.Action.PictureMuteOff
                    Dim PicMuteOffRet As Integer = PictureMuteProc(0)
                    If (PicMuteOffRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "SoundMuteON Event"
                Case VRTActionEventArgs.Action.SoundMuteOn
                    Dim SoundMuteOnRet As Integer = SoundMuteProc(1)
                    If (SoundMuteOnRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "SoundMuteOFF Event"
                Case VRTActionEventArgs.Action.SoundMuteOff
                    Dim SoundMuteOffRet As Integer = SoundMuteProc(0)
                    If (SoundMuteOffRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "OSDMuteON Event"
                Case VRTActionEventArgs.Action.OSDMuteOn
                    ' The OSD and freeze cases below follow the same 1 and 0 and non-zero-result
                    ' pattern.
                    Dim OSDMuteOnRet As Integer = OSDMuteProc(1)
                    If (OSDMuteOnRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "OSDMuteOFF Event"
                Case VRTActionEventArgs.Action.OSDMuteOff
                    Dim OSDMuteOffRet As Integer = OSDMuteProc(0)
                    If (OSDMuteOffRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region


#Region "Freeze On Event"
                Case VRTActionEventArgs.Action.FreezeOn
                    Dim nFreezeOnRet As Integer = FreezeProc(1)
                    If (nFreezeOnRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "Freeze Off Event"
                Case VRTActionEventArgs.Action.FreezeOff
                    Dim nFreezeOffRet As Integer = FreezeProc(0)
                    If (nFreezeOffRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

                Case VRTActionEventArgs.Action.TogglePower
                    ' The toggle helpers take no argument. The helper decides the new state
                    ' itself, and only a non-zero result triggers a status refresh.
                    Dim nPowerToggleRet As Integer = TogglePowerProc()
                    If (nPowerToggleRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If

                Case VRTActionEventArgs.Action.ToggleAVMute
                    Dim nAVMuteToggleRet As Integer = ToggleAVMuteProc()
                    If (nAVMuteToggleRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If

                Case VRTActionEventArgs.Action.ToggleFreeze
                    Dim nFreezeToggleRet As Integer = ToggleFreezeProc()
                    If (nFreezeToggleRet <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If

#Region "RemoteKeyEvent"
                Case VRTActionEventArgs.Action.RemoteKey
                    ' CShort throws OverflowException when Param is outside the Short range. Like
                    ' the byte conversion above, that error goes to the Catch block.
                    Dim code As Short = CShort(e.Param)

                    Console.WriteLine("Send RemoteCode:0x" & code.ToString("X"))

                    Dim retremote As Integer

                    ' Key code 279 is not sent as a remote key. Instead it becomes a direct
                    ' input-switch command with terminal code 191, and every other code goes to
                    ' RemoteKeyProc.
                    If (code = 279) Then
                        'INPUTキーはダイレクトのInput SwitchChangeを送信する
                        retremote = InpSwProc(191) ' InputSwitchChange
                    Else
                        retremote = RemoteKeyProc(code) ' RemoteKeyProc
                    End If

                    If (retremote <> 0) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If
#End Region

#Region "OptTopmost Event"
                Case VRTActionEventArgs.Action.OptTopmost
                    ' Flips the topmost option and applies it only to the form of the current
                    ' skin. The other form picks up the option when it is next shown.
                    AppCtlInf.AppOption.AppOption.ZOder = (Not (AppCtlInf.AppOption.AppOption.ZOder))
                    If AppCtlInf.AppOption.AppOption.Skin Then
                        If FrmManeger.IsRemoteForm Then
                            FrmManeger.RemoteFrm.TopMost = AppCtlInf.AppOption.AppOption.ZOder
                        End If
                    Else
                        If FrmManeger.IsToolbarForm Then
                            FrmManeger.ToolbarFrm.TopMost = AppCtlInf.AppOption.AppOption.ZOder
                        End If
                    End If
#End Region

#Region "OptSkinRemote Event"
                Case VRTActionEventArgs.Action.OptSkinRemote
                    ' スキンタイプ
                    ' * 0 - Remoteタイプ
                    ' * 1 - Toolbarタイプ
                    If AppCtlInf.AppOption.AppOption.Skin = False Then

                        AppCtlInf.AppOption.AppOption.Skin = True

                        If FrmManeger.IsToolbarForm Then
                            FrmManeger.ToolbarFrm.Close()
                        End If

                        ShowAnyForm(ViewFromValue.Remote)
                    End If
#End Region

#Region "OptSkinToolbar Event"
                Case VRTActionEventArgs.Action.OptSkinToolbar
                    ' Mirror of the remote-skin case: it acts only when the remote skin is active,
                    ' then closes the remote form and shows the toolbar.
                    If AppCtlInf.AppOption.AppOption.Skin Then

                        ' スキンタイプ
                        ' * 0 - Remoteタイプ
                        ' * 1 - Toolbarタイプ
                        AppCtlInf.AppOption.AppOption.Skin = False

                        If FrmManeger.IsRemoteForm Then
                            FrmManeger.RemoteFrm.Close()
                        End If

                        ShowAnyForm(ViewFromValue.Toolbar)
                    End If
#End Region

#Region "OptBtnLarge Event"
                Case VRTActionEventArgs.Action.OptBtnLarge
                    ' Changing the button size closes both forms and sets the flag before
                    ' ShowAnyForm, so the rebuilt form uses the new size. Choosing the size that
                    ' is already set does nothing.
                    If AppCtlInf.AppOption.AppOption.Button = False Then

                        If FrmManeger.IsRemoteForm Then
                            FrmManeger.RemoteFrm.Close()
                        End If

                        If FrmManeger.IsToolbarForm Then
                            FrmManeger.ToolbarFrm.Close()
                        End If

                        AppCtlInf.AppOption.AppOption.Button = True

                        If AppCtlInf.AppOption.AppOption.Skin Then
                            ShowAnyForm(ViewFromValue.Remote)
                        Else
                            ShowAnyForm(ViewFromValue.Toolbar)
                        End If
                    End If
#End Region

#Region "OptBtnSmall Event"
                Case VRTActionEventArgs.Action.OptBtnSmall
                    If AppCtlInf.AppOption.AppOption.Button Then

                        If FrmManeger.IsRemoteForm Then
                            FrmManeger.RemoteFrm.Close()
                        End If

                        If FrmManeger.IsToolbarForm Then
                            FrmManeger.ToolbarFrm.Close()
                        End If

                        AppCtlInf.AppOption.AppOption.Button = False

                        If AppCtlInf.AppOption.AppOption.Skin Then
                            ShowAnyForm(ViewFromValue.Remote)
                        Else
                            ShowAnyForm(ViewFromValue.Toolbar)
                        End If
                    End If
#End Region

                Case VRTActionEventArgs.Action.OptUseAssist
                    ' 使用してる場合
                    If (AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used) Then
                        AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.NotUsed
                    Else
                        AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used
                    End If

#Region "OptDevSelDdcCi Event"
                Case VRTActionEventArgs.Action.OptDevSelDdcCi
                    Console.WriteLine(e.UserAction.ToString & " Selected!")
                    ' Calls ChangeActiveDevice only when a different device is chosen. The three
                    ' device cases below follow the same rule, so choosing the current device
                    ' again does nothing.
                    If AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.DdcCi Then
                        ChangeActiveDevice(DeviceSetting.DeviceType.DdcCi, True)
                    End If
#End Region

#Region "OptDevSelLan Event"
                Case VRTActionEventArgs.Action.OptDevSelLan
                    If (AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.Lan) Then
                        ChangeActiveDevice(DeviceSetting.DeviceType.Lan, True)
                    End If
#End Region

#Region "OptDevSelSerial Event"
                Case VRTActionEventArgs.Action.OptDevSelSerial
                    If (AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.Serial) Then
                        ChangeActiveDevice(DeviceSetting.DeviceType.Serial, True)
                    End If
#End Region

#Region "OptDevSelWinUSB Event"
                Case VRTActionEventArgs.Action.OptDevSelWinUSB
                    Console.WriteLine(e.UserAction.ToString & " Selected!")
                    If (AppCtlInf.AppOption.Device.Device <> DeviceSetting.DeviceType.WinUSB) Then
                        ChangeActiveDevice(DeviceSetting.DeviceType.WinUSB, True)
                    End If
#End Region

#Region "ViewEditToolbar Event"
                Case VRTActionEventArgs.Action.ViewEditToolbar
                    ShowAnyForm(ViewFromValue.EditToolbar)
#End Region

#Region "ViewCommSettings Event"
                ' The first matching branch decides where the working options come from. If the
                ' LAN bit is set, the settings screen is returning from an AutoSearch it started,
                ' so the bit is cleared and the existing edits are kept. A request from the
                ' options screen sets the option bit, so the later return to options keeps these
                ' edits. Any other request takes a fresh copy of the live options.
                Case VRTActionEventArgs.Action.ViewCommSettings, VRTActionEventArgs.Action.ViewCommSettingsFromOptionSettings
                    'Main,Remote,ToolbarからViewCommSettingsEventが発行されたがOKの処理を行っていないためこの処理を行う
                    'つまり通常の編集処理
                    If (StateTransition And STATE_COMM_LAN_SET) <> 0 Then
                        StateTransition = StateTransition And STATE_COMM_LAN_RESET
                    ElseIf (e.UserAction = VRTActionEventArgs.Action.ViewCommSettingsFromOptionSettings) Then
                        StateTransition = StateTransition Or STATE_OPTION_SET
                    Else
                        WorkAppOption.Copy(AppCtlInf.AppOption)
                    End If
                    '選択されているデバイスの通信設定画面を開く
                    If (WorkAppOption.Device.Device = DeviceSetting.DeviceType.Serial) Then
                        ShowAnyForm(ViewFromValue.CommSetSerial)
                    ElseIf (WorkAppOption.Device.Device = DeviceSetting.DeviceType.Lan) Then
                        ShowAnyForm(ViewFromValue.CommSetLan)
                    End If
#End Region

                ' The logo screen opens only after a status refresh. It goes ahead when the
                ' refresh succeeded or retUpdate is -1; any other failure only raises a status
                ' change.
                Case VRTActionEventArgs.Action.ViewLogo
                    Dim retUpdate As Integer = 0
                    Dim bUpdate As Boolean = UpdateProjectorStatusProc(retUpdate)

                    If (bUpdate = True) OrElse (retUpdate = -1) Then
                        Dim prf As ProfileModel = CurrentProfile
                        Dim caption As String = m_Resources.GetString("CommonAppName")
                        Dim msg As String = Nothing
                        ' The first failing check sets msg, and later checks are skipped. The
                        ' order of checks is: connected, model supports logos, not connected over
                        ' DDC/CI.
                        If (AppCtlInf.GetCurrentPjInfo().IsConnected = False) Then
                            'プロジェクタが未接続の場合
                            msg = m_Resources.GetString("MsgErrorNoConnection")
                        ElseIf (prf.Func.SetLogo = False) Then
                            'ロゴ機能を持たない機種の場合
                            msg = m_Resources.GetString("OTHER_9015")
                        ElseIf (AppCtlInf.GetCurrentDeviceType() = DeviceSetting.DeviceType.DdcCi) Then
                            'ddc/ciで接続されている場合
                            msg = m_Resources.GetString("MsgErrorNotSupportSelectDevice")
                        End If
                        If (msg Is Nothing) Then
                            'ロゴ拡張機能
                            If (prf.Func.LogoExtensionLimit = 1) Then
                                If (AppCtlInf.GetCurrentDeviceType() <> DeviceSetting.DeviceType.Serial) Then
                                    'シリアル以外で選択されている場合
                                    msg = m_Resources.GetString("MsgErrorNotSupportSelectDevice")
                                End If
                            ElseIf (AppCtlInf.GetCurrentPjInfo().IsPowerSaving = True) Then
                                '省電力中の場合
                                msg = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                                msg = msg & ControlChars.NewLine & m_Resources.GetString("ErrMsgProjectorPowerOn")
                            End If
                        End If

                        If (msg Is Nothing) Then
                            ShowAnyForm(ViewFromValue.Logo)
                            If FrmManeger.IsLogoForm() Then
                                'ロゴ制御タイプをセットする
                                FrmManeger.LogoFrm.LogoControlType = GetLogoControlType(prf)
                                ' Only control type 5 needs the model's maximum logo size.
                                If (FrmManeger.LogoFrm.LogoControlType = 5) Then
                                    FrmManeger.LogoFrm.ChopinMaxLogoSize = prf.LogoExtParams.MaxSize
                                End If
                            End If
                        Else
                            ' Any refusal is shown in a single error box and no logo form is
                            ' opened.
                            MessageBox.Show(msg, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If

#Region "ViewOptionSettings Event"
                Case VRTActionEventArgs.Action.ViewOptionSettings
                    ' If the option bit is set, the comm-settings screen opened from options is
                    ' returning, so the bit is cleared and WorkAppOption keeps those edits.
                    ' Otherwise the options screen starts from a fresh copy of the live options.
                    If (StateTransition And STATE_OPTION_SET) <> 0 Then
                        StateTransition = StateTransition And STATE_OPTION_RESET
                    Else
                        WorkAppOption.Copy(AppCtlInf.AppOption)
                    End If
                    ShowAnyForm(ViewFromValue.Options)
#End Region

#Region "ViewAbout Event"
                Case VRTActionEventArgs.Action.ViewAbout
                    ShowAnyForm(ViewFromValue.About)
#End Region

#Region "ViewHelp Event"
                Case VRTActionEventArgs.Action.ViewHelp
                    ' The help file is looked up in the folder of the running assembly, using the
                    ' file name taken from resources.
                    Dim HelpPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\\"
                    Dim HelpFile As String = m_Resources.GetString("VER_WIN4011")
                    Dim TopicName As String = Nothing

                    If (e.Param IsNot Nothing) Then
                        TopicName = CStr(e.Param)
                    End If

                    ' If the help file is missing, an error is shown over whichever child form is
                    ' currently shown, or over this form when none is shown.
                    If (Not System.IO.File.Exists(HelpPath & HelpFile)) Then
                        Dim frm As Form = FrmManeger.GetShowForm()
                        If (frm Is Nothing) Then
                            frm = Me
                        End If
                        MessageBox.Show(frm, m_Resources.GetString("RES_12125"), m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' TopicName stays Nothing when no Param was supplied.
                        System.Windows.Forms.Help.ShowHelp(Me,
                                               HelpPath & HelpFile,
                                               System.Windows.Forms.HelpNavigator.Topic,
                                               TopicName)
                    End If
#End Region

#Region "AutoSearch Event"
                ' Both search actions tear the UI down in the same way as Reconnect before the
                ' projector search is shown.
                Case VRTActionEventArgs.Action.AutoSearch, VRTActionEventArgs.Action.AutoSearchFromCommSettings
                    '==================
                    '各画面の表示を一時閉じる
                    '==================
                    FormAddRemoveHandler(ViewFromValue.Remote, False)
                    FormAddRemoveHandler(ViewFromValue.Toolbar, False)
                    FormAddRemoveHandler(ViewFromValue.About, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetSerial, False)
                    FormAddRemoveHandler(ViewFromValue.CommSetLan, False)
                    FormAddRemoveHandler(ViewFromValue.Options, False)
                    FormAddRemoveHandler(ViewFromValue.EditToolbar, False)
                    FormAddRemoveHandler(ViewFromValue.Logo, False)
                    FormAddRemoveHandler(ViewFromValue.LogoPasswordSettings, False)

                    FrmManeger.AllFormDelete()

                    ' Setting the LAN bit marks that the search came from the comm-settings
                    ' screen, so the next ViewCommSettings keeps WorkAppOption instead of copying
                    ' it again.
                    If (e.UserAction = VRTActionEventArgs.Action.AutoSearchFromCommSettings) Then
                        StateTransition = StateTransition Or STATE_COMM_LAN_SET
                    End If

                    ShowPjSearch()
#End Region

#Region "LogoTransExecute Event"
                Case VRTActionEventArgs.Action.LogoTransExecute
                    ' A logo transfer runs only while the logo form exists.
                    If (FrmManeger.IsLogoForm()) Then
                        '==================
                        'ロゴ転送処理
                        '==================      
                        Dim LogoArg As LogoActionEventArgs = Nothing
                        If (e.Param IsNot Nothing) Then
                            ' CType throws InvalidCastException when Param is not a
                            ' LogoActionEventArgs. That error goes to the Catch block.
                            LogoArg = CType(e.Param, LogoActionEventArgs)
                        End If
                        ' A missing argument ends the case quietly, with no transfer attempted.
                        If (LogoArg Is Nothing) Then
                            Exit Select
                        End If
                        Console.WriteLine("Send Image file:" & LogoArg.ImageFile)
                        Console.WriteLine("Send Image BitmapWidth:" & LogoArg.BitmapWidth.ToString())
                        Console.WriteLine("Send Image BitmapHeight:" & LogoArg.BitmapHeight.ToString())
                        'ロゴ転送処理中は操作をできないようする
                        m_LogoTrans = True
                        FrmManeger.LogoFrm.Cursor = Cursors.WaitCursor
                        RaiseEvent ChangeLogoTransProcess(IsLogoTransProcessing)

                        'ロゴ転送
                        Dim LogoTransRet As Integer = PreLogoTransExecuteProc(LogoArg)

                        If (LogoTransRet <> 0) Then
                            RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                        End If
                        ' If focus left the application during the transfer, the logo form is
                        ' activated again.
                        If (Form.ActiveForm Is Nothing) Then
                            FrmManeger.LogoFrm.Activate()
                        End If

                        FrmManeger.LogoFrm.Cursor = Cursors.Default
                        m_LogoTrans = False
                        RaiseEvent ChangeLogoTransProcess(IsLogoTransProcessing)

                        ' After the UI is unlocked, two special results are handled. -8888 sets
                        ' the logo control type again and redraws the form with
                        ' m_ChopinMaxLogoSize. -9999 raises LogoTransErrorEndReq. Other results
                        ' need no further step.
                        If (LogoTransRet = -8888) Then
                            'チョビンかValidかを再設定し再描画
                            FrmManeger.LogoFrm.LogoControlType = GetLogoControlType(CurrentProfile)
                            FrmManeger.LogoFrm.ChangeMaxLogoSizeProc(m_ChopinMaxLogoSize)
                        ElseIf (LogoTransRet = -9999) Then
                            'ロゴの転送サイズのInquireの理由でロゴ転送が正しく行われていない
                            'もしくはエラーであることを通知
                            RaiseEvent LogoTransErrorEndReq()
                        End If
                    End If
#End Region


#Region "ViewLogoPasswordSettings Event"
                Case VRTActionEventArgs.Action.ViewLogoPasswordSettings
                    If (FrmManeger.IsLogoForm()) Then
                        'ロゴ画面でロゴ・パスワード設定ボタンがクリックされた
                        Dim retPasswordStatus As Byte
                        Dim retReqCode As String = Nothing

                        ' ChangeLogoTransProcess is raised with True and then False around the
                        ' query, so listeners lock the logo UI only while it runs.
                        RaiseEvent ChangeLogoTransProcess(True)
                        Dim retPasswordSettings As Integer = LogoPasswordSettingsPretreatmentProc(retPasswordStatus, retReqCode)
                        RaiseEvent ChangeLogoTransProcess(False)

                        ' A non-negative result opens the password form. A status byte of 1 means
                        ' a password is set, and the request code is stored for that form to read.
                        If (retPasswordSettings >= 0) Then
                            'ロゴ・パスワード設定画面を開く
                            PasswordStatus = (retPasswordStatus = 1)
                            RequestCode = retReqCode
                            ShowAnyForm(ViewFromValue.LogoPasswordSettings)
                        End If
                    End If
#End Region

#Region "LogoPasswordSettingsExecute Event"
                Case VRTActionEventArgs.Action.LogoPasswordSettingsExecute
                    If (FrmManeger.IsLogoPasswordSetForm()) Then
                        'ロゴ・パスワード設定画面でOKボタンがクリックされた

                        FrmManeger.LogoPasswordSetFrm.Enabled = False
                        ' The password form is disabled while the settings call runs. A result of
                        ' -1 re-enables the form, leaves it open and raises
                        ' ChangeLogoPasswordStatus with True. Any other result closes the form.
                        Dim retLogoPasswordSettings As Integer = LogoPasswordSettingsExecuteProc(FrmManeger.LogoPasswordSetFrm.SettingsMode,
                                                                                                 FrmManeger.LogoPasswordSetFrm.NowPassword,
                                                                                                 FrmManeger.LogoPasswordSetFrm.NewPassword)
                        If (retLogoPasswordSettings = -1) Then
                            FrmManeger.LogoPasswordSetFrm.Enabled = True

                            RaiseEvent ChangeLogoPasswordStatus(PasswordStatus, RequestCode, True)
                        Else
                            ' Enabled first: Mono ignores Close on a disabled form.
                            FrmManeger.LogoPasswordSetFrm.Enabled = True
                            FrmManeger.LogoPasswordSetFrm.Close()
                        End If
                    End If
#End Region

                ' The caller's UpdatePJStsReqEventArgs is passed on only when the refresh
                ' succeeded. On failure, listeners receive Nothing instead.
                Case VRTActionEventArgs.Action.UpdatePJStatus
                    Dim retUpdate As Integer = 0
                    Dim bUpdate As Boolean = UpdateProjectorStatusProc(retUpdate)

                    If (bUpdate = True) Then
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, DirectCast(e.Param, UpdatePJStsReqEventArgs))
                    Else
                        RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)
                    End If

                Case VRTActionEventArgs.Action.AppEnd
                    ' AppEnd is the only action that passes the IsProcessing guard at the top of
                    ' this method.
                    AppEnd()

            End Select
        Catch ex As System.Exception
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)
            If (m_wsaData <> IntPtr.Zero) Then
                Throw New ApplicationException(ex.Message)
            End If
        Finally
            ' Only the call that set Process at entry clears it, whether the action succeeded,
            ' returned early or threw.
            If (Not bEventProc) Then
                Process = False
            End If
        End Try
    End Sub
#End Region

#Region "Form Change Location invoke Delegate"
    ''' <summary>
    ''' Stores a moved window's position. It matches the sender by its runtime type name and ignores
    ''' any other sender.
    ''' </summary>
    Private Sub ChangeLocationProc(ByVal sender As Object, ByVal pPoint As System.Drawing.Point)
        Dim bSetLocation As Boolean = False


        If sender.GetType().Name = "RemoteForm" Then
            ' Remote and toolbar positions are both set to the same point, so after a skin switch
            ' the other form opens where this one was.
            AppCtlInf.AppOption.Position.RemoteLeft = pPoint.X
            AppCtlInf.AppOption.Position.RemoteTop = pPoint.Y
            AppCtlInf.AppOption.Position.ToolBarLeft = pPoint.X
            AppCtlInf.AppOption.Position.ToolBarTop = pPoint.Y
            bSetLocation = True
        ElseIf sender.GetType().Name = "ToolbarForm" Then
            AppCtlInf.AppOption.Position.ToolBarLeft = pPoint.X
            AppCtlInf.AppOption.Position.ToolBarTop = pPoint.Y
            AppCtlInf.AppOption.Position.RemoteLeft = pPoint.X
            AppCtlInf.AppOption.Position.RemoteTop = pPoint.Y
            bSetLocation = True
        End If

        If bSetLocation Then
            ' メインフォームをセンタリングする。
            FormCenteringPoint(Me, pPoint)
            AppCtlInf.AppOption.Position.MainLeft = MyBase.Left
            AppCtlInf.AppOption.Position.MainTop = MyBase.Top
        End If

    End Sub
#End Region

End Class
