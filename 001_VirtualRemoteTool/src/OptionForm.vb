''' <summary>
''' An options dialog that copies an OptionData into its controls on load and writes the controls
''' back only when OK or the communication-settings button is pressed. The caller sets AppOption
''' before showing the form and reads UserAction after it closes. OK means the settings were
''' accepted, and Cancel means they were left as loaded. CommSettings means the choices were saved
''' and the caller should open communication settings next. Help does not close the form; it raises
''' VRTUserAction with a ViewHelp action and leaves the rest to whoever handles the event.
''' </summary>
Public Class OptionForm

    Public Enum UserActionValue
        OK = 0
        Cancel = 1
        CommSettings = 2
    End Enum

    Public Delegate Sub VRTUserActionDelegate( _
        ByVal sender As Object, _
        ByVal e As VRTActionEventArgs)

    Public Event VRTUserAction As VRTUserActionDelegate

    Private m_AppOption As OptionData
    Private m_UserAction As UserActionValue
    Private m_Resources As ResourceAccess = Nothing

    Public Property AppOption() As OptionData
        Get
            Return Me.m_AppOption
        End Get
        Set(ByVal value As OptionData)
            Me.m_AppOption = value
        End Set
    End Property

    Public Property UserAction() As UserActionValue
        Get
            Return Me.m_UserAction
        End Get
        Set(ByVal value As UserActionValue)
            Me.m_UserAction = value
        End Set
    End Property

    Public Sub New()

        Me.m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.m_AppOption = New OptionData
        ' Cancel is the default, so any close other than OK or CommSettings, such as the window's
        ' close box, reports Cancel and the controls are not applied.
        Me.m_UserAction = UserActionValue.Cancel
    End Sub

    Private Sub OptionForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim pFont As Font = _
            New Font( _
            Me.m_Resources.GetString("CommonFontName"), _
            Single.Parse(Me.m_Resources.GetString("CommonFontSize")), _
            System.Drawing.FontStyle.Regular)
        CommonLib.FormFontInit(Me, pFont)

        ' Manual placement stops the form from overriding the computed position. Owner must be
        ' set, because Owner.Location is read with no null check.
        Me.StartPosition = FormStartPosition.Manual
        CommonLib.FormCenteringPoint(Me, Me.Owner.Location)

        'TopMost
        Me.chkTopmost.Checked = Me.AppOption.AppOption.ZOder
        ' Skin True maps to the remote skin and False to the toolbar. Likewise, Button True means
        ' large buttons. ApplyOptions uses the same mapping in reverse.
        If Me.AppOption.AppOption.Skin Then
            Me.optSkinRemote.Checked = True
            Me.optSkinToolbar.Checked = False
        Else
            Me.optSkinRemote.Checked = False
            Me.optSkinToolbar.Checked = True
        End If

        If Me.AppOption.AppOption.Button Then
            Me.optBtnLarge.Checked = True
            Me.optBtnSmall.Checked = False
        Else
            Me.optBtnLarge.Checked = False
            Me.optBtnSmall.Checked = True
        End If

        ' Only Used ticks the box. Any other value unticks it, and ApplyOptions then writes
        ' NotUsed back.
        If Me.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used Then
            Me.chkUseAssist.Checked = True
        Else
            Me.chkUseAssist.Checked = False
        End If

        'デバイスUI選択
        If Me.AppOption.Device.Device = DeviceSetting.DeviceType.Lan Then
            ' An unmatched device type leaves the buttons as the designer set them.
            Me.optDevDdcCi.Checked = False
            Me.optDevLan.Checked = True
            Me.optDevSerial.Checked = False
            Me.optDevUSB.Checked = False
        ElseIf Me.AppOption.Device.Device = DeviceSetting.DeviceType.Serial Then
            Me.optDevDdcCi.Checked = False
            Me.optDevLan.Checked = False
            Me.optDevSerial.Checked = True
            Me.optDevUSB.Checked = False
        ElseIf Me.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
            Me.optDevDdcCi.Checked = True
            Me.optDevLan.Checked = False
            Me.optDevSerial.Checked = False
            Me.optDevUSB.Checked = False
        ElseIf Me.AppOption.Device.Device = DeviceSetting.DeviceType.WinUSB Then
            Me.optDevDdcCi.Checked = False
            Me.optDevLan.Checked = False
            Me.optDevSerial.Checked = False
            Me.optDevUSB.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Comm settings are disabled for DDC/CI and USB and enabled for LAN and serial. The handler
    ''' also runs when a button becomes unchecked and when Load sets Checked. The result therefore
    ''' follows whichever button raised the event last.
    ''' </summary>
    Private Sub optDev_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDevSerial.CheckedChanged, optDevLan.CheckedChanged, optDevDdcCi.CheckedChanged, optDevUSB.CheckedChanged
        If sender.Equals(Me.optDevDdcCi) Or sender.Equals(Me.optDevUSB) Then
            Me.btnCommSettings.Enabled = False
        Else
            Me.btnCommSettings.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Settings are committed before closing so the caller sees the new values in AppOption.
        ' Cancel skips this, which discards any edits.
        Me.ApplyOptions()
        Me.UserAction = UserActionValue.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.UserAction = UserActionValue.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim tmp As Char()
        ' The ViewHelpOption resource text becomes the event's Param. If nothing handles
        ' VRTUserAction, RaiseEvent does nothing.
        tmp = CType(Me.m_Resources.GetString("ViewHelpOption"), Char())

        Dim vActionArg As New VRTActionEventArgs
        vActionArg.UserAction = VRTActionEventArgs.Action.ViewHelp
        vActionArg.Param = New String(tmp)
        RaiseEvent VRTUserAction(Me, vActionArg)
    End Sub

    Private Sub btnCommSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCommSettings.Click
        ' This saves the options the same way OK does, so the communication settings step begins
        ' from the user's current choices.
        Me.ApplyOptions()
        Me.UserAction = UserActionValue.CommSettings
        Me.Close()
    End Sub

    Private Sub ApplyOptions()
        Me.AppOption.AppOption.ZOder = Me.chkTopmost.Checked
        Me.AppOption.AppOption.Skin = Me.optSkinRemote.Checked
        Me.AppOption.AppOption.Button = Me.optBtnLarge.Checked
        If Me.chkUseAssist.Checked Then
            Me.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used
        Else
            Me.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.NotUsed
        End If
        'デバイスUI選択
        If Me.optDevDdcCi.Checked Then
            Me.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi
        ElseIf Me.optDevLan.Checked Then
            Me.AppOption.Device.Device = DeviceSetting.DeviceType.Lan
        ElseIf Me.optDevUSB.Checked Then
            Me.AppOption.Device.Device = DeviceSetting.DeviceType.WinUSB
        Else
            Me.AppOption.Device.Device = DeviceSetting.DeviceType.Serial
        End If
    End Sub

End Class
