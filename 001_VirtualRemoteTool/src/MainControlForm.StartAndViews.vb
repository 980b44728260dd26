Imports System.Runtime.InteropServices

'==========================================================================================
'   Partial Class of MainControlForm : 起動・画面管理・タスクトレイ・終了
'==========================================================================================
Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

    '設定ファイル (ユーザーの設定フォルダ)
    Private Const SETTINGS_FILE_NAME As String = "VirtualRemoteTool.ini"

#Region "Start"
    ''' <summary>
    ''' Reads the command line and the saved settings, opens the control library and starts with
    ''' the wizard (use assist) or a connect.
    ''' </summary>
    Private Sub MainControlForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parsed arguments are read once here; they pick the language and set the demo,
        ' communication-log, I2C and logic fields that later steps check.
        Dim args As New CommandLineArguments()

        ' The language code is chosen from the argument and applied with SetCulture before
        ' ResourceAccess is created, so the culture is in place before any text is fetched from
        ' the resources.
        m_LanguageCode = New LanguageCodeTable()
        m_LanguageCode.SetLanguageCodeByArg(args.Language)
        m_LanguageCode.SetCulture()
        m_Resources = New ResourceAccess("VirtualRemoteTool")
        m_Demo = args.IsDemo
        m_CommLog = args.IsCommLog
        ' The I2C values reach the library only when they are not -1 (see the CommSdk lines
        ' below), so -1 leaves the library's own settings untouched.
        I2CFreq = args.I2CFreq
        I2CTOut = args.I2CTOut
        CommLogic = args.CommLogic

        AppCtlInf = New AppControlInfo()
        AppCtlInf.CurrentLanguage = m_LanguageCode.CurrentLanguageCode
        ' LoadSettings fills the live options in place from the ini file. WorkAppOption is built
        ' from them afterwards and is the set the Options and communication dialogs edit. It
        ' becomes live again only through AppOption.Copy in ViewFormClosedProc or ApplyOptions.
        LoadSettings(AppCtlInf.AppOption)
        WorkAppOption = New OptionData(AppCtlInf.AppOption)
        WizardControl = New WizardControlInfo()
        FrmManeger = New FormManeger()
        Profile = New ProfileManeger(Application.StartupPath)
        ' INVALID_DATA marks "no device opened yet"; RemoteKeyProc sees it and runs CommStartProc
        ' before the first key is sent.
        CommDevId = INVALID_DATA

        ' An unmanaged 400-byte block receives WSAStartup's output; AppEnd calls WSACleanup, frees
        ' the block and sets the pointer back to IntPtr.Zero.
        m_wsaData = Marshal.AllocHGlobal(400)
        WSAStartup(&H202, m_wsaData)

        ' Library options are set right after the control object is created, before any connection
        ' is tried, so the first link already uses them.
        CommSdk = New PelviNexCtlIf()
        If I2CFreq <> -1 Then CommSdk.DdcCiSetLibraryOption(OPT_I2CFREQ, I2CFreq, True)
        If I2CTOut <> -1 Then CommSdk.DdcCiSetLibraryOption(OPT_I2CTOUT, I2CTOut, True)
        ' The log folder under ApplicationData is created first. LogName has 129 bytes (indices 0
        ' to 128); StrToByte writes the log file path into it, and its first element is passed to
        ' CommunicationLogEnable with 1.
        If IsCommLog Then
            Dim LogPath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), DEF_DDCCI_COMMLOGPATH)
            System.IO.Directory.CreateDirectory(LogPath)
            Dim LogName(128) As Byte
            StrToByte(LogName, System.IO.Path.Combine(LogPath, "CommLog.txt"))
            CommSdk.CommunicationLogEnable(LogName(0), 1)
        End If

        ' The two delegates are kept in fields so the same instances can be passed to BeginInvoke
        ' wherever an action has to be posted instead of run at once.
        m_InvVRTActionProcProc = AddressOf VRTActionProc
        m_InvPjSearchEventProc = AddressOf PjSearchCloseProc

        ' The saved main position is restored. The tray icon is made visible before the form
        ' hides, so the program stays reachable from the tray. Hide is posted rather than called
        ' because a Hide inside Load would be undone when the form is then shown.
        Me.Location = New Point(AppCtlInf.AppOption.Position.MainLeft, AppCtlInf.AppOption.Position.MainTop)
        tsktrayNotifyIcon.Visible = True
        ' The host window only carries the tray icon (Opacity 0 hides it only where windows blend).
        BeginInvoke(New MethodInvoker(AddressOf Hide))

        ' The start action depends on the saved assist setting. When UseAssist is Used, the start
        ' action is AssistExecute; for any other value it is Reconnect. The action is posted after
        ' the Hide, so it runs once Load has returned and the host window is already hidden.
        Dim StartAction As New VRTActionEventArgs()
        If AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used Then
            StartAction.UserAction = VRTActionEventArgs.Action.AssistExecute
        Else
            StartAction.UserAction = VRTActionEventArgs.Action.Reconnect
        End If
        BeginInvoke(m_InvVRTActionProcProc, Me, StartAction)
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' The settings file lives in the same ApplicationData subfolder as the communication log.
    ''' CreateDirectory does nothing when the folder exists, so the check runs on every load and
    ''' save without harm.
    ''' </summary>
    Private Function SettingsFile() As IniFileAccess
        Dim dir As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), DEF_DDCCI_COMMLOGPATH)
        System.IO.Directory.CreateDirectory(dir)
        Return New IniFileAccess(dir, SETTINGS_FILE_NAME)
    End Function

    ''' <summary>
    ''' Each part of OptionData is a section; its Boolean, number, enum and String properties are
    ''' the keys. The logo history is LogoSel1 .. LogoSelN of [Hist].
    ''' </summary>
    Private Sub LoadSettings(ByVal opt As OptionData)
        ' Each part's section name is its type name, and each key is a property name. For example,
        ' a writable Boolean property Skin in a part whose type is OptionSetting is read from key
        ' Skin of section OptionSetting.
        Dim ini As IniFileAccess = SettingsFile()
        Dim parts() As Object = {opt.AppOption, opt.Device, opt.Assist, opt.Position, opt.Hist}

        ' A key that is missing or empty returns "" and is skipped, so that property keeps the
        ' value OptionData gave it. Read-only and array properties are never set from the file.
        For Each part As Object In parts
            For Each prop As System.Reflection.PropertyInfo In part.GetType().GetProperties()
                Dim value As String = ini.GetProfileString(part.GetType().Name, prop.Name, "")
                If value <> "" AndAlso prop.CanWrite AndAlso Not prop.PropertyType.IsArray Then
                    If prop.PropertyType.IsEnum Then
                        ' Enums are parsed from their names, matching SaveSettings, which writes
                        ' value.ToString(). Other types go through Convert.ChangeType, which uses
                        ' the culture set during Load.
                        prop.SetValue(part, [Enum].Parse(prop.PropertyType, value), Nothing)
                    Else
                        prop.SetValue(part, Convert.ChangeType(value, prop.PropertyType), Nothing)
                    End If
                End If
            Next
        Next
        ' The logo history is kept apart in section HistSetting under keys counted from 1. With
        ' LogoSelCnt = 3, keys LogoSel1..LogoSel3 fill LogoSel(0)..LogoSel(2). Unlike the loop
        ' above, a missing key here stores "".
        For i As Integer = 1 To opt.Hist.LogoSelCnt
            opt.Hist.LogoSel(i - 1) = ini.GetProfileString("HistSetting", "LogoSel" & i, "")
        Next
    End Sub

    ''' <summary>
    ''' Only the live options are written, never WorkAppOption, so unconfirmed dialog edits are not
    ''' saved. Every call rewrites every key.
    ''' </summary>
    Private Sub SaveSettings()
        Dim ini As IniFileAccess = SettingsFile()
        Dim opt As OptionData = AppCtlInf.AppOption
        Dim parts() As Object = {opt.AppOption, opt.Device, opt.Assist, opt.Position, opt.Hist}

        For Each part As Object In parts
            For Each prop As System.Reflection.PropertyInfo In part.GetType().GetProperties()
                ' Unlike loading, CanWrite is not checked here. Read-only properties are written
                ' too, but LoadSettings ignores them when it reads the file back.
                If Not prop.PropertyType.IsArray Then
                    Dim value As Object = prop.GetValue(part, Nothing)
                    ' Nothing is written as "", which LoadSettings skips, so such a property
                    ' returns to its default on the next start.
                    ini.WriteProfileString(part.GetType().Name, prop.Name, If(value Is Nothing, "", value.ToString()))
                End If
            Next
        Next
        ' Writes the history under the same HistSetting keys LogoSel1..LogoSelN that LoadSettings
        ' reads.
        For i As Integer = 1 To opt.Hist.LogoSelCnt
            ini.WriteProfileString("HistSetting", "LogoSel" & i, opt.Hist.LogoSel(i - 1))
        Next
    End Sub
#End Region

#Region "Views"
    ''' <summary>
    ''' Creates a view through FormManeger, hands it what it shows, joins its events and shows it.
    ''' </summary>
    Private Sub ShowAnyForm(ByVal view As ViewFromValue)
        ' Every case first unhooks any existing view of that kind. FormAddRemoveHandler returns at
        ' once when none exists, so handlers are never attached twice when the view is created and
        ' hooked again.
        Select Case view
            ' The remote view gets the shared AppCtlInf and the current model's profile. Its
            ' topmost flag comes from ZOder and its location from the saved RemoteLeft/RemoteTop,
            ' applied through Manual start position.
            Case ViewFromValue.Remote
                FormAddRemoveHandler(view, False)
                FrmManeger.RemoteFormCreate()
                With FrmManeger.RemoteFrm
                    .AppCtlInf = AppCtlInf
                    .Profile = CurrentProfile
                    .TopMost = AppCtlInf.AppOption.AppOption.ZOder
                    .StartPosition = FormStartPosition.Manual
                    .Location = New Point(AppCtlInf.AppOption.Position.RemoteLeft, AppCtlInf.AppOption.Position.RemoteTop)
                End With
                FormAddRemoveHandler(view, True)
                FrmManeger.RemoteFrm.Show()
                ' ChangeProjectorStatus is raised only after the view has subscribed, so the new
                ' view receives the current status at once.
                RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)

            ' Same steps as the remote view, but the position comes from the saved
            ' ToolBarLeft/ToolBarTop.
            Case ViewFromValue.Toolbar
                FormAddRemoveHandler(view, False)
                FrmManeger.ToolbarFormCreate()
                With FrmManeger.ToolbarFrm
                    .AppCtlInf = AppCtlInf
                    .Profile = CurrentProfile
                    .TopMost = AppCtlInf.AppOption.AppOption.ZOder
                    .StartPosition = FormStartPosition.Manual
                    .Location = New Point(AppCtlInf.AppOption.Position.ToolBarLeft, AppCtlInf.AppOption.Position.ToolBarTop)
                End With
                FormAddRemoveHandler(view, True)
                FrmManeger.ToolbarFrm.Show()
                RaiseEvent ChangeProjectorStatus(AppCtlInf, CurrentProfile, Nothing)

            ' The About view shows header data from Profile (the ProfileManeger), not from the
            ' connected model's profile.
            Case ViewFromValue.About
                FormAddRemoveHandler(view, False)
                FrmManeger.AboutFormCreate()
                With Profile.ProfileSetting.HeaderInfo
                    FrmManeger.AboutFrm.ProfileVersion = .ProfileVersion
                    FrmManeger.AboutFrm.ExtraVersion = .ExtraVersion
                    FrmManeger.AboutFrm.CopyrightYear = .CopyrightYear
                End With
                FormAddRemoveHandler(view, True)
                FrmManeger.AboutFrm.Show(Me)

            ' Both communication dialogs edit WorkAppOption.Device. Their result is copied to the
            ' live options only when ViewFormClosedProc sees ReConnect.
            Case ViewFromValue.CommSetSerial
                FormAddRemoveHandler(view, False)
                FrmManeger.CommSetSerialFormCreate()
                FrmManeger.CommSetSerialFrm.Device = WorkAppOption.Device
                FormAddRemoveHandler(view, True)
                FrmManeger.CommSetSerialFrm.Show(Me)

            Case ViewFromValue.CommSetLan
                FormAddRemoveHandler(view, False)
                FrmManeger.CommSetLanFormCreate()
                FrmManeger.CommSetLanFrm.Device = WorkAppOption.Device
                FormAddRemoveHandler(view, True)
                FrmManeger.CommSetLanFrm.Show(Me)

            Case ViewFromValue.Options
                FormAddRemoveHandler(view, False)
                FrmManeger.OptionFormCreate()
                FrmManeger.OptionFrm.AppOption = WorkAppOption
                FormAddRemoveHandler(view, True)
                FrmManeger.OptionFrm.Show(Me)

            ' The toolbar editor starts from the live ToolbarItemOff. The edited value is read
            ' back in ViewFormClosedProc.
            Case ViewFromValue.EditToolbar
                FormAddRemoveHandler(view, False)
                FrmManeger.EditToolbarFormCreate()
                FrmManeger.EditToolbarFrm.ToolbarItemOff = AppCtlInf.AppOption.AppOption.ToolbarItemOff
                FormAddRemoveHandler(view, True)
                FrmManeger.EditToolbarFrm.Show(Me)

            Case ViewFromValue.Logo
                FormAddRemoveHandler(view, False)
                FrmManeger.LogoFormCreate()
                FrmManeger.LogoFrm.AppCtlInf = AppCtlInf
                FrmManeger.LogoFrm.Profile = CurrentProfile
                FormAddRemoveHandler(view, True)
                FrmManeger.LogoFrm.Show(Me)

            ' The password dialog is owned by the logo view, so a logo view must exist first.
            ' Closing the logo view also unhooks and deletes this dialog.
            Case ViewFromValue.LogoPasswordSettings
                FormAddRemoveHandler(view, False)
                FrmManeger.LogoPasswordSettingsFormCreate()
                FrmManeger.LogoPasswordSetFrm.PasswordStatus = PasswordStatus
                FrmManeger.LogoPasswordSetFrm.RequestCode = RequestCode
                FormAddRemoveHandler(view, True)
                FrmManeger.LogoPasswordSetFrm.Show(FrmManeger.LogoFrm)
        End Select
    End Sub

    ''' <summary>
    ''' Joins (add = True) or parts a view's events and the host events it receives.
    ''' </summary>
    Private Sub FormAddRemoveHandler(ByVal view As ViewFromValue, ByVal add As Boolean)
        ' Each known case either returns early, when FrmManeger has no such view, or sets frm.
        ' That lets the FormClosed hookup at the end treat all views the same way.
        Dim frm As Form = Nothing

        Select Case view
            ' Remote and toolbar views get the same wiring. Their user actions, busy queries and
            ' moves come up to this form, and projector-status and tray-menu-state events go down
            ' to the view. RemoveHandler with AddressOf the same methods detaches the same
            ' delegates.
            Case ViewFromValue.Remote
                If Not FrmManeger.IsRemoteForm Then Return
                Dim f As RemoteForm = FrmManeger.RemoteFrm
                frm = f
                If add Then
                    AddHandler f.VRTUserAction, AddressOf VRTActionProc
                    AddHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    AddHandler f.ChangeLocation, AddressOf ChangeLocationProc
                    AddHandler ChangeProjectorStatus, AddressOf f.UpdateProjectorStatus
                    AddHandler ChangeTaskTrayMenuStatus, AddressOf f.ChangeTaskTrayMenuStatus
                Else
                    RemoveHandler f.VRTUserAction, AddressOf VRTActionProc
                    RemoveHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    RemoveHandler f.ChangeLocation, AddressOf ChangeLocationProc
                    RemoveHandler ChangeProjectorStatus, AddressOf f.UpdateProjectorStatus
                    RemoveHandler ChangeTaskTrayMenuStatus, AddressOf f.ChangeTaskTrayMenuStatus
                End If
            Case ViewFromValue.Toolbar
                If Not FrmManeger.IsToolbarForm Then Return
                Dim f As ToolbarForm = FrmManeger.ToolbarFrm
                frm = f
                If add Then
                    AddHandler f.VRTUserAction, AddressOf VRTActionProc
                    AddHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    AddHandler f.ChangeLocation, AddressOf ChangeLocationProc
                    AddHandler ChangeProjectorStatus, AddressOf f.UpdateProjectorStatus
                    AddHandler ChangeTaskTrayMenuStatus, AddressOf f.ChangeTaskTrayMenuStatus
                Else
                    RemoveHandler f.VRTUserAction, AddressOf VRTActionProc
                    RemoveHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    RemoveHandler f.ChangeLocation, AddressOf ChangeLocationProc
                    RemoveHandler ChangeProjectorStatus, AddressOf f.UpdateProjectorStatus
                    RemoveHandler ChangeTaskTrayMenuStatus, AddressOf f.ChangeTaskTrayMenuStatus
                End If
            Case ViewFromValue.About
                If Not FrmManeger.IsAboutForm Then Return
                frm = FrmManeger.AboutFrm
                If add Then
                    AddHandler FrmManeger.AboutFrm.VRTUserAction, AddressOf VRTActionProc
                Else
                    RemoveHandler FrmManeger.AboutFrm.VRTUserAction, AddressOf VRTActionProc
                End If
            ' The communication dialogs raise no action events. They are only hooked for
            ' FormClosed, and their choice is read from UserAction when they close.
            Case ViewFromValue.CommSetSerial
                If Not FrmManeger.IsCommSetSerialForm Then Return
                frm = FrmManeger.CommSetSerialFrm
            Case ViewFromValue.CommSetLan
                If Not FrmManeger.IsCommSetLanForm Then Return
                frm = FrmManeger.CommSetLanFrm
            Case ViewFromValue.Options
                If Not FrmManeger.IsOptionForm Then Return
                frm = FrmManeger.OptionFrm
                If add Then
                    AddHandler FrmManeger.OptionFrm.VRTUserAction, AddressOf VRTActionProc
                Else
                    RemoveHandler FrmManeger.OptionFrm.VRTUserAction, AddressOf VRTActionProc
                End If
            Case ViewFromValue.EditToolbar
                If Not FrmManeger.IsEditToolbarForm Then Return
                frm = FrmManeger.EditToolbarFrm
                If add Then
                    AddHandler FrmManeger.EditToolbarFrm.VRTUserAction, AddressOf VRTActionProc
                Else
                    RemoveHandler FrmManeger.EditToolbarFrm.VRTUserAction, AddressOf VRTActionProc
                End If
            ' The logo view can also ask whether a logo transfer is running. It receives
            ' transfer-progress and error-end requests from this form.
            Case ViewFromValue.Logo
                If Not FrmManeger.IsLogoForm Then Return
                Dim f As LogoForm = FrmManeger.LogoFrm
                frm = f
                If add Then
                    AddHandler f.VRTUserAction, AddressOf VRTActionProc
                    AddHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    AddHandler f.LogoTransProcessingStatus, AddressOf LogoTransProcessingStatusProc
                    AddHandler ChangeLogoTransProcess, AddressOf f.ChangeLogoTransProc
                    AddHandler LogoTransErrorEndReq, AddressOf f.LogoTransErrorEndReqProc
                Else
                    RemoveHandler f.VRTUserAction, AddressOf VRTActionProc
                    RemoveHandler f.ProcessingStatus, AddressOf ProcessingStatusProc
                    RemoveHandler f.LogoTransProcessingStatus, AddressOf LogoTransProcessingStatusProc
                    RemoveHandler ChangeLogoTransProcess, AddressOf f.ChangeLogoTransProc
                    RemoveHandler LogoTransErrorEndReq, AddressOf f.LogoTransErrorEndReqProc
                End If
            Case ViewFromValue.LogoPasswordSettings
                If Not FrmManeger.IsLogoPasswordSetForm Then Return
                Dim f As LogoPasswordSettingsForm = FrmManeger.LogoPasswordSetFrm
                frm = f
                If add Then
                    AddHandler f.VRTUserAction, AddressOf VRTActionProc
                    AddHandler ChangeLogoPasswordStatus, AddressOf f.ChangePasswordStatus
                Else
                    RemoveHandler f.VRTUserAction, AddressOf VRTActionProc
                    RemoveHandler ChangeLogoPasswordStatus, AddressOf f.ChangePasswordStatus
                End If
        End Select

        ' FormClosed is what sends each view to ViewFormClosedProc. It is removed only when a view
        ' was found, so unhooking a view that does not exist does nothing.
        If add Then
            AddHandler frm.FormClosed, AddressOf ViewFormClosedProc
        ElseIf frm IsNot Nothing Then
            RemoveHandler frm.FormClosed, AddressOf ViewFormClosedProc
        End If
    End Sub

    ''' <summary>
    ''' Views raise ProcessingStatus with a ByRef flag; setting it here returns IsProcessing to the
    ''' view that asked.
    ''' </summary>
    Private Sub ProcessingStatusProc(ByRef Status As Boolean)
        Status = IsProcessing
    End Sub

    ''' <summary>
    ''' Same reply pattern as ProcessingStatusProc, for a running logo transfer.
    ''' </summary>
    Private Sub LogoTransProcessingStatusProc(ByRef Status As Boolean)
        Status = IsLogoTransProcessing
    End Sub

    ''' <summary>
    ''' A view closed by the user: its events are parted, FormManeger forgets it, and a dialog's
    ''' choice is carried out.
    ''' </summary>
    Private Sub ViewFormClosedProc(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' po stays Nothing unless the closed dialog's choice needs a follow-up action. That action
        ' is posted at the end.
        Dim po As VRTActionEventArgs = Nothing

        If TypeOf sender Is RemoteForm Then
            FormAddRemoveHandler(ViewFromValue.Remote, False)
            FrmManeger.RemoteFormDelete()
        ElseIf TypeOf sender Is ToolbarForm Then
            FormAddRemoveHandler(ViewFromValue.Toolbar, False)
            FrmManeger.ToolbarFormDelete()
        ElseIf TypeOf sender Is AboutForm Then
            FormAddRemoveHandler(ViewFromValue.About, False)
            FrmManeger.AboutFormDelete()
        ElseIf TypeOf sender Is LogoForm Then
            FormAddRemoveHandler(ViewFromValue.LogoPasswordSettings, False)
            FrmManeger.LogoPasswordSettingsFormDelete()
            FormAddRemoveHandler(ViewFromValue.Logo, False)
            FrmManeger.LogoFormDelete()
        ElseIf TypeOf sender Is LogoPasswordSettingsForm Then
            FormAddRemoveHandler(ViewFromValue.LogoPasswordSettings, False)
            FrmManeger.LogoPasswordSettingsFormDelete()
        ElseIf TypeOf sender Is CommSetSerialForm OrElse TypeOf sender Is CommSetLanForm Then
            Dim choice As Integer
            If TypeOf sender Is CommSetSerialForm Then
                choice = FrmManeger.CommSetSerialFrm.UserAction
                FormAddRemoveHandler(ViewFromValue.CommSetSerial, False)
                FrmManeger.CommSetSerialFormDelete()
            Else
                choice = FrmManeger.CommSetLanFrm.UserAction
                FormAddRemoveHandler(ViewFromValue.CommSetLan, False)
                FrmManeger.CommSetLanFormDelete()
            End If
            po = New VRTActionEventArgs()
            ' ReConnect makes the edited device settings live and saves them before asking for a
            ' reconnect. AutoSearch posts a search and copies nothing.
            If choice = CommSetLanForm.UserActionValue.ReConnect Then
                AppCtlInf.AppOption.Copy(WorkAppOption)
                SaveSettings()
                po.UserAction = VRTActionEventArgs.Action.Reconnect
            ElseIf choice = CommSetLanForm.UserActionValue.AutoSearch Then
                po.UserAction = VRTActionEventArgs.Action.AutoSearchFromCommSettings
            ElseIf (StateTransition And STATE_OPTION_SET) <> 0 Then
                po.UserAction = VRTActionEventArgs.Action.ViewOptionSettings
            Else
                po = Nothing
            End If
        ElseIf TypeOf sender Is OptionForm Then
            ' OK applies and saves through ApplyOptions. CommSettings opens the communication
            ' settings from Options. Any other choice does nothing further.
            Dim choice As OptionForm.UserActionValue = FrmManeger.OptionFrm.UserAction
            FormAddRemoveHandler(ViewFromValue.Options, False)
            FrmManeger.OptionFormDelete()
            If choice = OptionForm.UserActionValue.OK Then
                ApplyOptions()
            ElseIf choice = OptionForm.UserActionValue.CommSettings Then
                po = New VRTActionEventArgs()
                po.UserAction = VRTActionEventArgs.Action.ViewCommSettingsFromOptionSettings
            End If
        ElseIf TypeOf sender Is EditToolbarForm Then
            ' The choice and the edited item mask are read before FrmManeger deletes the editor.
            Dim choice As EditToolbarForm.UserActionValue = FrmManeger.EditToolbarFrm.UserAction
            Dim ItemOff As Integer = FrmManeger.EditToolbarFrm.ToolbarItemOff
            FormAddRemoveHandler(ViewFromValue.EditToolbar, False)
            FrmManeger.EditToolbarFormDelete()
            If choice = EditToolbarForm.UserActionValue.OK Then
                AppCtlInf.AppOption.AppOption.ToolbarItemOff = ItemOff
                SaveSettings()
                ' Closing the toolbar runs this handler again for the toolbar, which unhooks and
                ' deletes it. ShowAnyForm then builds a new toolbar, which is handed AppCtlInf
                ' holding the new ToolbarItemOff.
                If FrmManeger.IsToolbarForm Then
                    FrmManeger.ToolbarFrm.Close()
                    ShowAnyForm(ViewFromValue.Toolbar)
                End If
            End If
        End If

        ' The follow-up is posted, not called, so it runs only after this close has finished.
        If po IsNot Nothing Then
            BeginInvoke(m_InvVRTActionProcProc, Me, po)
        End If
    End Sub

    ''' <summary>
    ''' OptionForm's OK: the edited options become the live ones; a new link is chosen through
    ''' ChangeActiveDevice and the skin is shown again.
    ''' </summary>
    Private Sub ApplyOptions()
        ' The device picked in Options is kept aside, and WorkAppOption's device is set back to
        ' the live one before Copy. Copy therefore never switches the device itself; only
        ' ChangeActiveDevice does. For example, with live Lan and edited Serial, Lan is copied,
        ' Lan <> Serial, and ChangeActiveDevice(Serial, True) runs.
        Dim NewDevice As DeviceSetting.DeviceType = WorkAppOption.Device.Device

        WorkAppOption.Device.Device = AppCtlInf.AppOption.Device.Device
        AppCtlInf.AppOption.Copy(WorkAppOption)
        If NewDevice <> AppCtlInf.AppOption.Device.Device Then
            ChangeActiveDevice(NewDevice, True)
        End If
        ' Settings are saved after ChangeActiveDevice, so the file reflects whatever device that
        ' call left in place.
        SaveSettings()

        ' Both views are closed, and each close runs ViewFormClosedProc, which deletes it. Only
        ' one view is then shown: the remote view when Skin is True, else the toolbar, with the
        ' new options.
        If FrmManeger.IsRemoteForm Then FrmManeger.RemoteFrm.Close()
        If FrmManeger.IsToolbarForm Then FrmManeger.ToolbarFrm.Close()
        If AppCtlInf.AppOption.AppOption.Skin Then
            ShowAnyForm(ViewFromValue.Remote)
        Else
            ShowAnyForm(ViewFromValue.Toolbar)
        End If
    End Sub
#End Region

#Region "Remote key"
    ''' <summary>
    ''' Sends a remote-control key. The projector's model is read again only when the last key is
    ''' older than REMOTEKEYPROC_MODELCHECK_CYCLE seconds. Returns non-zero when the views should
    ''' refresh.
    ''' </summary>
    Private Function RemoteKeyProc(ByVal code As Short) As Integer
        ' result starts at WIthoutExecute and becomes non-negative only in the two later branches.
        ' The key is sent only when result >= Success.
        Dim result As Integer = ErrorCodeTable.Execute.WIthoutExecute
        Dim message As String = Nothing

        If AppCtlInf.GetCurrentPjInfo.IsConnected = False Then
            message = m_Resources.GetString("MsgErrorNoConnection")
        ElseIf (CommDevId = INVALID_DATA) OrElse (Now - m_RemoteKeySendLastTime).TotalSeconds >= REMOTEKEYPROC_MODELCHECK_CYCLE Then
            result = CommStartProc(False)
        Else
            result = ErrorCodeTable.Success
        End If

        If result >= ErrorCodeTable.Success Then
            Dim err As Integer = funcRemoteKey(CommDevId, code)
            ' The time is updated after every send attempt, even a failed one, so the next key
            ' within the cycle skips CommStartProc.
            m_RemoteKeySendLastTime = Now
            ' DoNotSupport is treated as quiet: no message is shown and result keeps its earlier
            ' value. Any other negative code is shown and returned.
            If (err < ErrorCodeTable.Success) AndAlso (err <> ErrorCodeTable.Execute.DoNotSupport) Then
                CommErrorMsgDraw(err)
                result = err
            End If
        End If

        ' The not-connected message is shown after the send block, under the application name as
        ' its title.
        If (message <> Nothing) Then
            MessageBox.Show(message, m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' DDC/CI stays open between keys; the other links close after each one.
        funcDeviceClose(False)

        ' funcDeviceClose(False) runs on every path, including when no connection existed.
        Return result
    End Function
#End Region

#Region "End"
    ''' <summary>
    ''' Settings are saved first, while AppCtlInf is still complete. Every kind of view is unhooked,
    ''' and views that do not exist are skipped. Only then are the forms deleted, the device closed
    ''' with True, the control object disposed, and Winsock released.
    ''' </summary>
    Private Sub AppEnd()
        SaveSettings()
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
        funcDeviceClose(True)
        CommSdk.Dispose()
        WSACleanup()
        ' The Winsock buffer from Load is freed only after WSACleanup, and the pointer is set to
        ' zero so it is not used again.
        Marshal.FreeHGlobal(m_wsaData)
        m_wsaData = IntPtr.Zero
        ' The tray icon is hidden before the host form closes.
        tsktrayNotifyIcon.Visible = False
        Me.Close()
    End Sub
#End Region

#Region "Task tray"
    Private Sub tsktrayNotifyIcon_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tsktrayNotifyIcon.MouseDown
        ' Any mouse button on the tray icon opens the menu at the cursor, opening above and to the
        ' left.
        ctxTaskTrayMenuStrip.Show(Cursor.Position, ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub ctxTaskTrayMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxTaskTrayMenuStrip.Opening
        ' While a command or a logo transfer runs, every item is disabled except Cancel and End.
        ' The communication-settings item does not follow Busy: it is enabled only for LAN or
        ' serial links.
        Dim opt As OptionData = AppCtlInf.AppOption
        Dim Busy As Boolean = IsProcessing OrElse IsLogoTransProcessing

        For Each item As ToolStripItem In ctxTaskTrayMenuStrip.Items
            item.Enabled = Not Busy
        Next
        mnuCancel.Enabled = True
        mnuEnd.Enabled = True
        mnuOptCommSettings.Enabled = (opt.Device.Device = DeviceSetting.DeviceType.Lan) OrElse (opt.Device.Device = DeviceSetting.DeviceType.Serial)

        ' Show, hide and edit items need an existing view of that kind, as well as being idle.
        mnuShowRemote.Enabled = Not Busy AndAlso FrmManeger.IsRemoteForm
        mnuHideRemote.Enabled = Not Busy AndAlso FrmManeger.IsRemoteForm
        mnuShowToolbar.Enabled = Not Busy AndAlso FrmManeger.IsToolbarForm
        mnuHideToolbar.Enabled = Not Busy AndAlso FrmManeger.IsToolbarForm
        mnuEditToolbar.Enabled = Not Busy AndAlso FrmManeger.IsToolbarForm

        ' Radio-like choices are marked with image 0 of imgCheckedIcons rather than with Checked.
        ' Button True marks Large, and Skin True marks Remote.
        mnuOptTopmost.Checked = opt.AppOption.ZOder
        mnuOptUseAssist.Checked = (opt.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used)
        mnuOptBtnLarge.Image = If(opt.AppOption.Button, imgCheckedIcons.Images.Item(0), Nothing)
        mnuOptBtnSmall.Image = If(opt.AppOption.Button, Nothing, imgCheckedIcons.Images.Item(0))
        mnuOptSkinRemote.Image = If(opt.AppOption.Skin, imgCheckedIcons.Images.Item(0), Nothing)
        mnuOptSkinToolbar.Image = If(opt.AppOption.Skin, Nothing, imgCheckedIcons.Images.Item(0))
        mnuOptDevSelLan.Image = If(opt.Device.Device = DeviceSetting.DeviceType.Lan, imgCheckedIcons.Images.Item(0), Nothing)
        mnuOptDevSelSerial.Image = If(opt.Device.Device = DeviceSetting.DeviceType.Serial, imgCheckedIcons.Images.Item(0), Nothing)
        mnuOptDevSelDdcCi.Image = If(opt.Device.Device = DeviceSetting.DeviceType.DdcCi, imgCheckedIcons.Images.Item(0), Nothing)
        mnuOptDevSelWinUSB.Image = If(opt.Device.Device = DeviceSetting.DeviceType.WinUSB, imgCheckedIcons.Images.Item(0), Nothing)

        ' 入力端子は接続中の機種のプロファイルから
        Dim Terms As ProfileInputTerm = CurrentProfile.InputTerm
        ' There are TERM_MAX fixed items, named mnuInput1 and upward. Only the first Terms.Count
        ' are visible; with Count = 3, mnuInput1..mnuInput3 show. Every slot still gets Name(i) as
        ' its text.
        For i As Integer = 0 To ProfileInputTerm.TERM_MAX - 1
            Dim item As ToolStripItem = mnuInput.DropDownItems("mnuInput" & (i + 1))
            item.Visible = i < Terms.Count
            item.Text = Terms.Name(i)
        Next

        ' Views are told the tray menu is open. The Closing handler sends False.
        RaiseEvent ChangeTaskTrayMenuStatus(True)
    End Sub

    Private Sub ctxTaskTrayMenuStrip_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxTaskTrayMenuStrip.Opened
        ' The menu takes focus after it opens from the tray, so keyboard input goes to it.
        ctxTaskTrayMenuStrip.Focus()
    End Sub

    Private Sub ctxTaskTrayMenuStrip_Closing(ByVal sender As Object, ByVal e As ToolStripDropDownClosingEventArgs) Handles ctxTaskTrayMenuStrip.Closing
        RaiseEvent ChangeTaskTrayMenuStatus(False)
    End Sub

    ''' <summary>
    ''' Each tray item posts its VRTActionProc action, as RemoteForm.RemoteMenu_Click does.
    ''' </summary>
    Private Sub TaskTrayMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        mnuAVMute.Click, mnuAssistExecute.Click, mnuEditToolbar.Click, mnuEnd.Click, _
        mnuFreezeOff.Click, mnuFreezeOn.Click, mnuHideRemote.Click, mnuHideToolbar.Click, _
        mnuHlpAbout.Click, mnuHlpHelp.Click, mnuLogoSel.Click, mnuOptBtnLarge.Click, mnuOptBtnSmall.Click, _
        mnuOptCommSettings.Click, mnuOptDevSelDdcCi.Click, mnuOptDevSelLan.Click, mnuOptDevSelSerial.Click, _
        mnuOptDevSelWinUSB.Click, mnuOptSkinRemote.Click, mnuOptSkinToolbar.Click, mnuOptTopmost.Click, _
        mnuOptUseAssist.Click, mnuOsdMuteOff.Click, mnuOsdMuteOn.Click, mnuPicMuteOff.Click, mnuPicMuteOn.Click, _
        mnuPowerOff.Click, mnuPowerOn.Click, mnuReconnect.Click, mnuShowRemote.Click, mnuShowToolbar.Click, _
        mnuSndMuteOff.Click, mnuSndMuteOn.Click, _
        mnuInput1.Click, mnuInput2.Click, mnuInput3.Click, mnuInput4.Click, mnuInput5.Click, mnuInput6.Click, _
        mnuInput7.Click, mnuInput8.Click, mnuInput9.Click, mnuInput10.Click, mnuInput11.Click, mnuInput12.Click, _
        mnuInput13.Click, mnuInput14.Click, mnuInput15.Click, mnuInput16.Click, mnuInput17.Click, mnuInput18.Click, _
        mnuInput19.Click, mnuInput20.Click, mnuInput21.Click, mnuInput22.Click, mnuInput23.Click, mnuInput24.Click, _
        mnuInput25.Click, mnuInput26.Click, mnuInput27.Click, mnuInput28.Click, mnuInput29.Click, mnuInput30.Click, _
        mnuInput31.Click, mnuInput32.Click, mnuInput33.Click, mnuInput34.Click, mnuInput35.Click

        ' The sender's Name selects the action. Every non-input item has its own Case, so only the
        ' mnuInput items reach Case Else.
        Dim Name As String = CType(sender, ToolStripMenuItem).Name
        Dim po As New VRTActionEventArgs()

        Select Case Name
            Case "mnuAVMute" : po.UserAction = VRTActionEventArgs.Action.ToggleAVMute
            Case "mnuAssistExecute" : po.UserAction = VRTActionEventArgs.Action.AssistExecute
            Case "mnuEditToolbar" : po.UserAction = VRTActionEventArgs.Action.ViewEditToolbar
            Case "mnuEnd" : po.UserAction = VRTActionEventArgs.Action.AppEnd
            Case "mnuFreezeOff" : po.UserAction = VRTActionEventArgs.Action.FreezeOff
            Case "mnuFreezeOn" : po.UserAction = VRTActionEventArgs.Action.FreezeOn
            Case "mnuHideRemote" : po.UserAction = VRTActionEventArgs.Action.HideRemote
            Case "mnuHideToolbar" : po.UserAction = VRTActionEventArgs.Action.HideToolbar
            Case "mnuHlpAbout" : po.UserAction = VRTActionEventArgs.Action.ViewAbout
            Case "mnuHlpHelp" : po.UserAction = VRTActionEventArgs.Action.ViewHelp
            Case "mnuLogoSel" : po.UserAction = VRTActionEventArgs.Action.ViewLogo
            Case "mnuOptBtnLarge" : po.UserAction = VRTActionEventArgs.Action.OptBtnLarge
            Case "mnuOptBtnSmall" : po.UserAction = VRTActionEventArgs.Action.OptBtnSmall
            Case "mnuOptCommSettings" : po.UserAction = VRTActionEventArgs.Action.ViewCommSettings
            Case "mnuOptDevSelDdcCi" : po.UserAction = VRTActionEventArgs.Action.OptDevSelDdcCi
            Case "mnuOptDevSelLan" : po.UserAction = VRTActionEventArgs.Action.OptDevSelLan
            Case "mnuOptDevSelSerial" : po.UserAction = VRTActionEventArgs.Action.OptDevSelSerial
            Case "mnuOptDevSelWinUSB" : po.UserAction = VRTActionEventArgs.Action.OptDevSelWinUSB
            Case "mnuOptSkinRemote" : po.UserAction = VRTActionEventArgs.Action.OptSkinRemote
            Case "mnuOptSkinToolbar" : po.UserAction = VRTActionEventArgs.Action.OptSkinToolbar
            Case "mnuOptTopmost" : po.UserAction = VRTActionEventArgs.Action.OptTopmost
            Case "mnuOptUseAssist" : po.UserAction = VRTActionEventArgs.Action.OptUseAssist
            Case "mnuOsdMuteOff" : po.UserAction = VRTActionEventArgs.Action.OSDMuteOff
            Case "mnuOsdMuteOn" : po.UserAction = VRTActionEventArgs.Action.OSDMuteOn
            Case "mnuPicMuteOff" : po.UserAction = VRTActionEventArgs.Action.PictureMuteOff
            Case "mnuPicMuteOn" : po.UserAction = VRTActionEventArgs.Action.PictureMuteOn
            Case "mnuPowerOff" : po.UserAction = VRTActionEventArgs.Action.PowerOff
            Case "mnuPowerOn" : po.UserAction = VRTActionEventArgs.Action.PowerOn
            Case "mnuReconnect" : po.UserAction = VRTActionEventArgs.Action.Reconnect
            Case "mnuShowRemote" : po.UserAction = VRTActionEventArgs.Action.ShowRemote
            Case "mnuShowToolbar" : po.UserAction = VRTActionEventArgs.Action.ShowToolbar
            Case "mnuSndMuteOff" : po.UserAction = VRTActionEventArgs.Action.SoundMuteOff
            Case "mnuSndMuteOn" : po.UserAction = VRTActionEventArgs.Action.SoundMuteOn
            Case Else
                po.UserAction = VRTActionEventArgs.Action.InputSwChg
                ' The number after "mnuInput" is 1-based. "mnuInput4" gives 4, so Term(3) of the
                ' current profile is sent as the parameter.
                po.Param = CurrentProfile.InputTerm.Term(CInt(Name.Substring("mnuInput".Length)) - 1)
        End Select

        ' The action is posted, so it runs after the click handling and the closing of the menu
        ' have finished.
        BeginInvoke(m_InvVRTActionProcProc, Me, po)
    End Sub
#End Region

End Class
