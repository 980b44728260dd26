''' <summary>
''' The toolbar skin of the remote: a borderless bar of the buttons chosen in EditToolbarForm,
''' between a drag grip (SystemDrag) and a menu button (SystemMenu). Like RemoteForm it never acts
''' on the device itself; every button raises its action to the parent through VRTUserAction.
''' </summary>
Public Class ToolbarForm
    ''' <summary>
    ''' Used together on the grip, as RemoteForm does on its body, so the bar moves without a
    ''' title bar.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Long
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AsAny)> ByVal lParam As Object) As Integer

    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' One entry per button, in EditToolbarForm's order: image name in ToolbarImageResBig/Sml,
    ''' ToolbarItemOff bit, and the action the button raises.
    ''' </summary>
    Private ReadOnly ItemName() As String = {"Power", "Input", "Mute", "Freeze", "Logo", "Options", "Help"}
    Private ReadOnly ItemBit() As Integer = {OptionSetting.TOOLBARITEM_MASKBIT_POWER, OptionSetting.TOOLBARITEM_MASKBIT_SOURCE, _
        OptionSetting.TOOLBARITEM_MASKBIT_MUTE, OptionSetting.TOOLBARITEM_MASKBIT_FREEZE, OptionSetting.TOOLBARITEM_MASKBIT_LOGO, _
        OptionSetting.TOOLBARITEM_MASKBIT_OPTION, OptionSetting.TOOLBARITEM_MASKBIT_HELP}
    Private ReadOnly ItemAction() As VRTActionEventArgs.Action = {VRTActionEventArgs.Action.TogglePower, _
        VRTActionEventArgs.Action.UpdatePJStatus, VRTActionEventArgs.Action.ToggleAVMute, VRTActionEventArgs.Action.ToggleFreeze, _
        VRTActionEventArgs.Action.ViewLogo, VRTActionEventArgs.Action.ViewOptionSettings, VRTActionEventArgs.Action.ViewHelp}
    ''' <summary>
    ''' Input first has the projector's status read; the input menu opens when the refreshed status
    ''' comes back with this button number.
    ''' </summary>
    Private Const INPUT_BUTTON As Integer = 1

#Region "Events to Parent Form"
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    Public Delegate Sub ProcessingStatusDelegate(ByRef Status As Boolean)
    Public Delegate Sub ChangeLocationDelegate(ByVal sender As Object, ByVal Location As Point)

    Public Event VRTUserAction As VRTUserActionDelegate
    Public Event ProcessingStatus As ProcessingStatusDelegate
    Public Event ChangeLocation As ChangeLocationDelegate
#End Region

#Region "Property"
    Public Property AppCtlInf() As AppControlInfo
    Public Property Profile() As ProfileModel

    Private ReadOnly Property IsProcessing() As Boolean
        Get
            Dim ProcessingF As Boolean
            RaiseEvent ProcessingStatus(ProcessingF)
            Return ProcessingF
        End Get
    End Property
#End Region

    Public Delegate Sub UpdatePJInfDelegate(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)

    Private m_Resources As ResourceAccess
    Private m_InvUpdatePJInf As UpdatePJInfDelegate

    Public Sub New()
        m_Resources = New ResourceAccess("VirtualRemoteTool")
        InitializeComponent()
        m_InvUpdatePJInf = AddressOf UpdateProjectorStatusProc
    End Sub

    ''' <summary>
    ''' Builds the bar from the button-size option and ToolbarItemOff, then places it at the saved
    ''' toolbar position (centred when there is none or it is off screen).
    ''' </summary>
    Private Sub ToolbarForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CommonFont As New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(ToolbarForm))
        Dim ResMan As Resources.ResourceManager
        Dim i As Integer

        If AppCtlInf.AppOption.AppOption.Button Then
            ResMan = My.Resources.ToolbarImageResBig.ResourceManager
        Else
            ResMan = My.Resources.ToolbarImageResSml.ResourceManager
        End If

        picSystemDrag.Image = SkinImage(ResMan, "SystemDrag")
        picSystemDrag.Size = picSystemDrag.Image.Size
        tipToolTip.SetToolTip(picSystemDrag, AppCtlInf.GetCurrentConnectionMethod())

        Dim x As Integer = picSystemDrag.Width
        For i = 0 To ItemName.Length - 1
            ' A set bit hides the button, as in EditToolbarForm.
            If (AppCtlInf.AppOption.AppOption.ToolbarItemOff And ItemBit(i)) = 0 Then
                Dim btn As New Button
                btn.Name = "btn" & ItemName(i)
                btn.Tag = i
                btn.Image = SkinImage(ResMan, ItemName(i))
                btn.Size = btn.Image.Size
                btn.Location = New Point(x, 0)
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                tipToolTip.SetToolTip(btn, resources.GetString(btn.Name & ".ToolTip"))
                AddHandler btn.Click, AddressOf ToolbarButton_Click
                AddHandler btn.MouseDown, AddressOf ToolbarForm_MouseDown
                Me.Controls.Add(btn)
                x += btn.Width
            End If
        Next

        picSystemMenu.Image = SkinImage(ResMan, "SystemMenu")
        picSystemMenu.Size = picSystemMenu.Image.Size
        picSystemMenu.Location = New Point(x, 0)
        Me.ClientSize = New Size(x + picSystemMenu.Width, picSystemDrag.Height)

        CommonLib.FormFontInit(Me, CommonFont)
        ctxToolbarMenuStrip.Font = CommonFont
        ctxInputMenuStrip.Font = CommonFont

        CommonLib.FormOverflowCorrection(Me, New Point(AppCtlInf.AppOption.Position.ToolBarLeft, AppCtlInf.AppOption.Position.ToolBarTop), False, Nothing)
        RaiseEvent ChangeLocation(Me, Me.Location)
    End Sub

    ''' <summary>
    ''' A copy of the image whose top-left pixel colour is made transparent, as EditToolbarForm
    ''' draws the same images.
    ''' </summary>
    Private Function SkinImage(ByVal ResMan As Resources.ResourceManager, ByVal Name As String) As Bitmap
        Dim img As New Bitmap(CType(ResMan.GetObject(Name), Bitmap))
        img.MakeTransparent(img.GetPixel(0, 0))
        Return img
    End Function

    Private Sub ToolbarButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsProcessing Then Exit Sub

        Dim i As Integer = CType(CType(sender, Control).Tag, Integer)
        Dim e2 As New VRTActionEventArgs
        e2.UserAction = ItemAction(i)
        If i = INPUT_BUTTON Then
            Dim req As New UpdatePJStsReqEventArgs
            req.Button = i
            req.MouseX = MousePosition.X
            req.MouseY = MousePosition.Y
            e2.Param = req
        End If
        RaiseEvent VRTUserAction(Me, e2)
    End Sub

    ''' <summary>
    ''' May be called from any thread; the work is queued on the UI thread as in RemoteForm.
    ''' </summary>
    Public Sub UpdateProjectorStatus(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)
        Me.BeginInvoke(m_InvUpdatePJInf, AppInf, pProfile, e)
    End Sub

    ''' <summary>
    ''' e is set only after a successful status read that a button asked for; for Input it opens
    ''' the profile's input menu at the click with the projector's current input checked.
    ''' </summary>
    Private Sub UpdateProjectorStatusProc(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)
        Me.Profile = pProfile
        tipToolTip.SetToolTip(picSystemDrag, AppCtlInf.GetCurrentConnectionMethod())

        If e IsNot Nothing AndAlso e.Button = INPUT_BUTTON Then
            Dim pj As ProjectorInfo = AppCtlInf.GetCurrentPjInfo()
            ' Slot and source are the terminal code split in groups of five (see InpSwProc).
            Dim CurTerm As Integer = (CInt(pj.InputSource) - 1) * 5 + CInt(pj.InputSlot)
            Dim i As Integer

            ctxInputMenuStrip.Items.Clear()
            For i = 0 To Profile.InputTerm.Count - 1
                Dim item As New ToolStripMenuItem(Profile.InputTerm.Name(i))
                item.Tag = Profile.InputTerm.Term(i)
                item.Checked = pj.IsPowerOn AndAlso (Profile.InputTerm.Term(i) = CurTerm)
                AddHandler item.Click, AddressOf InputMenu_Click
                ctxInputMenuStrip.Items.Add(item)
            Next
            If ctxInputMenuStrip.Items.Count > 0 Then
                ctxInputMenuStrip.Show(New Point(e.MouseX, e.MouseY))
            End If
        End If
    End Sub

    Private Sub InputMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsProcessing Then Exit Sub

        Dim e2 As New VRTActionEventArgs
        e2.UserAction = VRTActionEventArgs.Action.InputSwChg
        e2.Param = CType(sender, ToolStripMenuItem).Tag
        RaiseEvent VRTUserAction(Me, e2)
    End Sub

    ''' <summary>
    ''' The grip moves the bar; SendMessage returns when the drag ends.
    ''' </summary>
    Private Sub picSystemDrag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSystemDrag.MouseDown
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0&)
        Else
            ToolbarForm_MouseDown(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Every move of the shown bar is reported, so the position is kept whichever way the window
    ''' system ends a drag.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        MyBase.OnMove(e)
        If Me.Visible Then
            RaiseEvent ChangeLocation(Me, Me.Location)
        End If
    End Sub

    Private Sub picSystemMenu_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSystemMenu.MouseClick
        ctxToolbarMenuStrip.Show(picSystemMenu, New Point(0, picSystemMenu.Height))
    End Sub

    Private Sub ToolbarForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            ctxToolbarMenuStrip.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    Private Sub ctxToolbarMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxToolbarMenuStrip.Opening
        ' While the parent is busy only Cancel and End stay usable.
        Dim Enable As Boolean = Not IsProcessing
        mnuHide.Enabled = Enable
        mnuEditToolbar.Enabled = Enable
        mnuReconnect.Enabled = Enable
        mnuAssistExecute.Enabled = Enable
        mnuHlpAbout.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Dispatch is by the item's Name; mnuCancel only closes the menu.
    ''' </summary>
    Private Sub ToolbarMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        mnuHide.Click, mnuEditToolbar.Click, mnuReconnect.Click, mnuAssistExecute.Click, mnuHlpAbout.Click, mnuEnd.Click

        If IsProcessing Then Exit Sub

        Dim e2 As New VRTActionEventArgs
        Select Case CType(sender, ToolStripMenuItem).Name
            Case "mnuHide" : e2.UserAction = VRTActionEventArgs.Action.HideToolbar
            Case "mnuEditToolbar" : e2.UserAction = VRTActionEventArgs.Action.ViewEditToolbar
            Case "mnuReconnect" : e2.UserAction = VRTActionEventArgs.Action.Reconnect
            Case "mnuAssistExecute" : e2.UserAction = VRTActionEventArgs.Action.AssistExecute
            Case "mnuHlpAbout" : e2.UserAction = VRTActionEventArgs.Action.ViewAbout
            Case "mnuEnd" : e2.UserAction = VRTActionEventArgs.Action.AppEnd
        End Select
        RaiseEvent VRTUserAction(Me, e2)
    End Sub

    ''' <summary>
    ''' Esc hides the bar as it hides the remote, F1 opens help; Alt+F4 is swallowed so the bar is
    ''' not closed.
    ''' </summary>
    Private Sub ToolbarForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        ElseIf (e.KeyCode = Keys.Escape OrElse e.KeyCode = Keys.F1) AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            If IsProcessing Then Exit Sub
            Dim e2 As New VRTActionEventArgs
            If e.KeyCode = Keys.Escape Then
                e2.UserAction = VRTActionEventArgs.Action.HideToolbar
            Else
                e2.UserAction = VRTActionEventArgs.Action.ViewHelp
            End If
            RaiseEvent VRTUserAction(Me, e2)
        End If
    End Sub

    ''' <summary>
    ''' The tray menu opening closes the bar's own menus, so only one menu is open at a time.
    ''' </summary>
    Public Sub ChangeTaskTrayMenuStatus(ByVal ActiveF As Boolean)
        If ActiveF Then
            ctxToolbarMenuStrip.Close()
            ctxInputMenuStrip.Close()
        End If
    End Sub

End Class
