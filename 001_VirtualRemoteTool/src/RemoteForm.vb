' Draws a borderless, skin-shaped remote-control window and turns mouse clicks, long presses,
' keyboard keys and context-menu choices into VRTUserAction events for the owning form. Button
' presses are queued in RemoteEventCtl and read back one at a time by tmrEventTimer. The timer
' maps each press to a remote code, raises it, and then blocks further presses for a number of
' ticks. Keyboard input has its own countdown in milliseconds, which is reset whenever the window
' or its menu regains focus. The owner must set AppCtlInf and Profile before Load, and it reports
' whether it is busy through ProcessingStatus. The LocalProcessing flag keeps the menu, timer and
' key handlers from running into each other.
Imports System.Resources.ResourceManager
Imports System.Reflection
Imports System.Reflection.Assembly
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Bitmap

Public Class RemoteForm
    ''' <summary>
    ''' ReleaseCapture and SendMessage are used together in the MouseMove handler, so that dragging
    ''' anywhere on the borderless form moves it the way a title bar would.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Long
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AsAny)> ByVal lParam As Object) As Integer

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat the press as a press on the
    ''' caption, which starts the system's move loop.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2
    ''' <summary>
    ''' This remote code is sent in place of button 0's normal code when the profile's
    ''' RemotePowerOff2ndCode flag is set.
    ''' </summary>
    Private Const CD_POWEROFFCONF As Short = &HDB&

#Region "Events to Parent Form"
    ''' <summary>
    ''' These events are the only way this form reports user actions, busy queries and moves to its
    ''' owner.
    ''' </summary>
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    ''' <summary>
    ''' Status is ByRef so that a handler can write the busy state back into the caller's variable.
    ''' </summary>
    Public Delegate Sub ProcessingStatusDelegate(ByRef Status As Boolean)
    Public Delegate Sub ChangeLocationDelegate(ByVal sender As Object, ByVal Location As Point)

    Public Event VRTUserAction As VRTUserActionDelegate
    Public Event ProcessingStatus As ProcessingStatusDelegate
    Public Event ChangeLocation As ChangeLocationDelegate
#End Region

#Region "Property"
    ''' <summary>
    ''' Load, the timer and the menu handlers read both properties without null checks, so the owner
    ''' has to assign them before the form loads.
    ''' </summary>
    Public Property AppCtlInf() As AppControlInfo
    Public Property Profile() As ProfileModel

    ''' <summary>
    ''' Raises ProcessingStatus with a local flag that starts as False and returns whatever the
    ''' handlers leave in it. If no handler is attached, the form is never treated as busy.
    ''' </summary>
    Private ReadOnly Property IsProcessing() As Boolean
        Get
            Dim ProcessingF As Boolean
            RaiseEvent ProcessingStatus(ProcessingF)
            Return ProcessingF
        End Get
    End Property
    ''' <summary>
    ''' This table holds each button's images, position, codes and repeat flags. A button's index in
    ''' the table is also its Tag and the index of its control in BitmapButtons.
    ''' </summary>
    Private Property ButtonSettings() As RemoteButtonSettings
    Private Property BitmapButtons() As RgnButton()
    ''' <summary>
    ''' ProhibitionTime counts timer ticks, not milliseconds. While it is above zero, AddEvent drops
    ''' presses and the menu items are disabled.
    ''' </summary>
    Private Property ProhibitionTime() As Integer
    Private Property RemoteEventCtl() As RemoteSkinEventCtl
#End Region


    Public Sub New()
		' The resource reader is created before InitializeComponent because Load and every handler
		' read strings from it.
		m_Resources = New ResourceAccess("VirtualRemoteTool")
		' この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
		' UpdateProjectorStatus passes this delegate to BeginInvoke so that the update runs on the
		' form's thread.
		m_InvUpdatePJInf = AddressOf UpdateProjectorStatusProc

		ButtonSettings = New RemoteButtonSettings
		' BitmapButtons gets the same upper bound as the settings table, so the two arrays share
		' indices. Later code refers to indices 9 to 14 directly.
		ReDim BitmapButtons(UBound(ButtonSettings.Profile))
		ProhibitionTime = 0
		RemoteEventCtl = New RemoteSkinEventCtl
		' InitializeComponent() 呼び出しの後で初期化を追加します。
		InputKeyCode = -1

		' A keyboard countdown of zero means key presses are accepted straight away.
		KeyboardProhibitionTime = 0

		' Double-buffered user painting keeps the skin and the buttons from flickering when the
		' whole form is invalidated after moves and activation.
		SetStyle(ControlStyles.ResizeRedraw, True)
		SetStyle(ControlStyles.DoubleBuffer, True)
		SetStyle(ControlStyles.UserPaint, True)
		SetStyle(ControlStyles.AllPaintingInWmPaint, True)
	End Sub

    Private Sub RemoteForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while it is resized, skinned and filled with buttons. The Shown
        ' handler makes it visible.
        Me.Hide()

		Dim ResFontName As String, ResFontSize As String

		ResFontName = m_Resources.GetString("CommonFontName")
		ResFontSize = m_Resources.GetString("CommonFontSize")

		' The size string is parsed with Single.Parse in the current culture, so a value it cannot
		' parse throws here and stops Load.
		Dim CommonFont As New Font(ResFontName, Single.Parse(ResFontSize), FontStyle.Regular)
		CommonLib.FormFontInit(Me, CommonFont)

		' The Button option selects the large layout. The same flag chooses the image resource set
		' further down and the position column used for each button.
		If AppCtlInf.AppOption.AppOption.Button Then
			picConnectedArea.Left = 13
			picConnectedArea.Top = 17
			picConnectedArea.Width = 168
		Else
			picConnectedArea.Left = 10
			picConnectedArea.Top = 11
			picConnectedArea.Width = 109
		End If
		picConnectedArea.Height = 19

		' Parenting the label to the picture box makes its Left and Top relative to that box. Its
		' width is 5 pixels less than the box.
		lblConnectInf.Parent = picConnectedArea
		lblConnectInf.Left = 2
		lblConnectInf.Top = 3
		lblConnectInf.Width = picConnectedArea.Width - 5
		lblConnectInf.Height = 14
		lblConnectInf.SendToBack()

		lblConnectInf.Text = AppCtlInf.GetCurrentConnectionMethod()
		tipToolTip.SetToolTip(lblConnectInf, lblConnectInf.Text)

		' The resource set is found by the executing assembly's name plus RemoteImageResBig or
		' RemoteImageResSml.
		Dim CurExeAss As [Assembly] = System.Reflection.Assembly.GetExecutingAssembly()
		Dim ResMan As Resources.ResourceManager

		If AppCtlInf.AppOption.AppOption.Button Then
			ResMan = New System.Resources.ResourceManager(CurExeAss.GetName.Name & ".RemoteImageResBig", CurExeAss)
		Else
			ResMan = New System.Resources.ResourceManager(CurExeAss.GetName.Name & ".RemoteImageResSml", CurExeAss)
		End If

		Dim AppImage As Bitmap

		Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

		' The form is sized to match the skin bitmap, so the skin decides the window's outer
		' dimensions.
		AppImage = New Bitmap(CType(ResMan.GetObject("RemoteSkin"), Bitmap))
		Me.Size = New System.Drawing.Size(AppImage.Width, AppImage.Height)
		' The pixel at (0,0) is taken as the transparent colour. Using the same colour for
		' TransparencyKey and BackColor makes those pixels, and any unpainted background,
		' see-through, so the window takes the shape of the skin.
		Dim TranClr As System.Drawing.Color = AppImage.GetPixel(0, 0)
		AppImage.MakeTransparent(TranClr)
		Me.BackgroundImage = AppImage
		Me.BackColor = TranClr
		Me.TransparencyKey = TranClr

		AppImage = New Bitmap(CType(ResMan.GetObject("ConnectedAreaInActive"), Bitmap))
		picConnectedArea.Image = AppImage

		Dim i As Integer
		Dim LocNumber As Integer

		' LocNumber picks the column of each button's Left and Top arrays: 1 for the large layout
		' and 0 for the small one.
		If AppCtlInf.AppOption.AppOption.Button Then
			LocNumber = 1
		Else
			LocNumber = 0
		End If
		For i = 0 To UBound(BitmapButtons)
			BitmapButtons(i) = New RgnButton
			BitmapButtons(i).Image = CType(ResMan.GetObject(ButtonSettings.Profile(i).ResNormalImage), Bitmap)
			BitmapButtons(i).PushedImage = CType(ResMan.GetObject(ButtonSettings.Profile(i).ResPushedImage), Bitmap)
			' In VB, comparing a String with Nothing also matches an empty string, so a focus
			' image is loaded only when a resource name is actually given.
			If ButtonSettings.Profile(i).ResFocusedImage <> Nothing Then
				BitmapButtons(i).FocusedOrHoverImage = CType(ResMan.GetObject(ButtonSettings.Profile(i).ResFocusedImage), Bitmap)
			End If
			BitmapButtons(i).Location = New Point(ButtonSettings.Profile(i).Left(LocNumber), ButtonSettings.Profile(i).Top(LocNumber))
			If ButtonSettings.Profile(i).ResToolTipText <> Nothing Then
				tipToolTip.SetToolTip(BitmapButtons(i), m_Resources.GetString(ButtonSettings.Profile(i).ResToolTipText))
			End If

			' A button repeats only when both the profile-wide KeyRepeat switch and that button's
			' own flag are on.
			If Profile.Func.KeyRepeat Then
				BitmapButtons(i).KeyRepeat = ButtonSettings.Profile(i).KeyRepeat
			Else
				BitmapButtons(i).KeyRepeat = False
			End If
			BitmapButtons(i).FstKeyRepeatTime = Profile.SubFunc.RemoteRepeatTimeFst
			BitmapButtons(i).SndKeyRepeatTime = Profile.SubFunc.RemoteRepeatTimeSnd

			BitmapButtons(i).LongPushed = ButtonSettings.Profile(i).KeyLongPushed
			BitmapButtons(i).LongPushedTime = ButtonSettings.Profile(i).LongPushedTime
			' The click handlers read the Tag back as the code they queue, and the timer uses that
			' code to index ButtonSettings.Profile.
			BitmapButtons(i).Tag = i

			BitmapButtons(i).Enabled = True

			' Only click and long-click queue remote events. Mouse-down is used to open the
			' context menu, and the double-click and mouse-up handlers are empty.
			AddHandler BitmapButtons(i).ButtonClick, _
				AddressOf RgnButton_Click
			AddHandler BitmapButtons(i).ButtonDoubleClick, _
				AddressOf RgnButton_DoubleClick
			AddHandler BitmapButtons(i).ButtonLongClick, _
				AddressOf RgnButton_LongClick

			AddHandler BitmapButtons(i).ButtonMouseDown, _
				AddressOf RgnButton_MouseDown
			AddHandler BitmapButtons(i).ButtonMouseUp, _
				AddressOf RgnButton_MouseUp

			BitmapButtons(i).Font = CommonFont
			Me.Controls.Add(BitmapButtons(i))
		Next

		' A Manual start position lets the saved coordinates, or the computed centre, take effect.
		Me.StartPosition = Windows.Forms.FormStartPosition.Manual

		Dim XPos As Integer = AppCtlInf.AppOption.Position.RemoteLeft
		Dim YPos As Integer = AppCtlInf.AppOption.Position.RemoteTop

		' DEF_POSITION marks a position that was never saved, and the form is centred in the working
		' area instead. Integer division is used: a 1920×1040 area and a 200×400 form give (860,
		' 320).
		If XPos = PositionSetting.DEF_POSITION Or YPos = PositionSetting.DEF_POSITION Then
			Dim X As Integer
			Dim Y As Integer

			X = System.Windows.Forms.SystemInformation.WorkingArea.Width
			Y = System.Windows.Forms.SystemInformation.WorkingArea.Height

			XPos = ((X - Me.Width) \ 2)
			YPos = ((Y - Me.Height) \ 2)
		End If
		' ChangeLocation reports Me.Location as it stands after the correction call, not the point
		' that was requested, so the owner can store the actual position.
		CommonLib.FormOverflowCorrection(Me, New Point(XPos, YPos), False, Nothing)
		RaiseEvent ChangeLocation(Me, Me.Location)

		Dim StrToolTip As String

		StrToolTip = m_Resources.GetString("REMOTE_TOOLTIP_FORM")
		tipRemoteFormToolTip.SetToolTip(Me, StrToolTip)
		' The form-wide tooltip delay comes from the profile. The MouseEnter and MouseLeave
		' handlers turn this tooltip on and off.
		tipRemoteFormToolTip.InitialDelay = Profile.SubFunc.RemoteTooltipDelay
		tipRemoteFormToolTip.Active = True

		' The timer is started last because its Tick handler indexes BitmapButtons, which must be
		' filled first.
		tmrEventTimer.Enabled = True
	End Sub

    ''' <summary>
    ''' OnActivated is called directly so that the active cross-key images and the keyboard
    ''' countdown are applied on the first show as well.
    ''' </summary>
    Private Sub RemoteForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		Me.TopMost = AppCtlInf.AppOption.AppOption.ZOder
		Me.Show()
		Me.OnActivated(e)

	End Sub
    ''' <summary>
    ''' Activated can fire while the form is still hidden during Load. The Visible check skips that
    ''' case.
    ''' </summary>
    Private Sub RemoteForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.Visible Then
            ChangeCrossKeyImage(True)
            Me.Invalidate(True)
            Me.Update()

            ' Resetting the countdown means key-up events that arrive just after activation, such
            ' as the key that switched to this window, are ignored until the timer counts down to
            ' zero.
            KeyboardProhibitionTime = Profile.SubFunc.RemoteKeyboardProhibitionTime
            Console.WriteLine("SetsKeyboardProhibitionTime=" & KeyboardProhibitionTime.ToString)
        End If
    End Sub

    Private Sub RemoteForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ChangeCrossKeyImage(False)
    End Sub

    ''' <summary>
    ''' Buttons 9 to 12 are the up, left, right and down cross keys, as ProcessDialogKey maps them.
    ''' When the form is active they show their profile images. When it is not, they show the
    ''' NoActive images, and the connection area and label are switched to match.
    ''' </summary>
    Private Sub ChangeCrossKeyImage(ByVal ActiveF As Boolean)
        Dim CurExeAss As [Assembly] = System.Reflection.Assembly.GetExecutingAssembly()
        Dim ResMan As Resources.ResourceManager

        If AppCtlInf.AppOption.AppOption.Button Then
            ResMan = New System.Resources.ResourceManager(CurExeAss.GetName.Name & ".RemoteImageResBig", CurExeAss)
        Else
            ResMan = New System.Resources.ResourceManager(CurExeAss.GetName.Name & ".RemoteImageResSml", CurExeAss)
        End If

        Dim AppImage As Bitmap
        ' The current images are collected first and disposed only after the new ones are assigned
        ' and repainted, so no control is ever drawn with a disposed bitmap. Focus images are
        ' collected only for buttons whose profile names one, which matches the buttons whose
        ' focus image is replaced.
        Dim OldImages As New List(Of Image)
        Dim Idx As Integer
        For Idx = 9 To 12
            OldImages.Add(BitmapButtons(Idx).Image)
            If ButtonSettings.Profile(Idx).ResFocusedImage <> Nothing Then
                OldImages.Add(BitmapButtons(Idx).FocusedOrHoverImage)
            End If
        Next

        If ActiveF Then
            BitmapButtons(9).Image = CType(ResMan.GetObject(ButtonSettings.Profile(9).ResNormalImage), Bitmap)
            BitmapButtons(10).Image = CType(ResMan.GetObject(ButtonSettings.Profile(10).ResNormalImage), Bitmap)
            BitmapButtons(11).Image = CType(ResMan.GetObject(ButtonSettings.Profile(11).ResNormalImage), Bitmap)
            BitmapButtons(12).Image = CType(ResMan.GetObject(ButtonSettings.Profile(12).ResNormalImage), Bitmap)
            If ButtonSettings.Profile(9).ResFocusedImage <> Nothing Then
                BitmapButtons(9).FocusedOrHoverImage = CType(ResMan.GetObject(ButtonSettings.Profile(9).ResFocusedImage), Bitmap)
            End If
            If ButtonSettings.Profile(10).ResFocusedImage <> Nothing Then
                BitmapButtons(10).FocusedOrHoverImage = CType(ResMan.GetObject(ButtonSettings.Profile(10).ResFocusedImage), Bitmap)
            End If
            If ButtonSettings.Profile(11).ResFocusedImage <> Nothing Then
                BitmapButtons(11).FocusedOrHoverImage = CType(ResMan.GetObject(ButtonSettings.Profile(11).ResFocusedImage), Bitmap)
            End If
            If ButtonSettings.Profile(12).ResFocusedImage <> Nothing Then
                BitmapButtons(12).FocusedOrHoverImage = CType(ResMan.GetObject(ButtonSettings.Profile(12).ResFocusedImage), Bitmap)
            End If

            ' The resource bitmap is disposed at the end of the Using block. The picture box keeps
            ' only the copy made from it.
            Using ResImage As Bitmap = CType(ResMan.GetObject("ConnectedAreaActive"), Bitmap)
                AppImage = New Bitmap(ResImage)
            End Using
        Else
            BitmapButtons(9).Image = CType(ResMan.GetObject("SelUpNoActive"), Bitmap)
            BitmapButtons(10).Image = CType(ResMan.GetObject("SelLeftNoActive"), Bitmap)
            BitmapButtons(11).Image = CType(ResMan.GetObject("SelRightNoActive"), Bitmap)
            BitmapButtons(12).Image = CType(ResMan.GetObject("SelDownNoActive"), Bitmap)
            If ButtonSettings.Profile(9).ResFocusedImage <> Nothing Then
                BitmapButtons(9).FocusedOrHoverImage = CType(ResMan.GetObject("SelUpNoActive"), Bitmap)
            End If
            If ButtonSettings.Profile(10).ResFocusedImage <> Nothing Then
                BitmapButtons(10).FocusedOrHoverImage = CType(ResMan.GetObject("SelLeftNoActive"), Bitmap)
            End If
            If ButtonSettings.Profile(11).ResFocusedImage <> Nothing Then
                BitmapButtons(11).FocusedOrHoverImage = CType(ResMan.GetObject("SelRightNoActive"), Bitmap)
            End If
            If ButtonSettings.Profile(12).ResFocusedImage <> Nothing Then
                BitmapButtons(12).FocusedOrHoverImage = CType(ResMan.GetObject("SelDownNoActive"), Bitmap)
            End If
            Using ResImage As Bitmap = CType(ResMan.GetObject("ConnectedAreaInActive"), Bitmap)
                AppImage = New Bitmap(ResImage)
            End Using
        End If

        Dim CommonLabelColor As Color

        If ActiveF Then
            CommonLabelColor = Color.White
        Else
            ' The inactive label colour is grey (169, 169, 169). The active label is white.
            CommonLabelColor = Color.FromArgb(169, 169, 169)
        End If

        ' The previous connection-area image is disposed only after the new image has been
        ' assigned, for the same reason as the button images.
        If Not AppImage Is Nothing Then
            Dim OldArea As Image = picConnectedArea.Image
            picConnectedArea.Image = AppImage
            If OldArea IsNot Nothing Then OldArea.Dispose()
        End If
        lblConnectInf.ForeColor = CommonLabelColor
        lblConnectInf.BackColor = System.Drawing.Color.Transparent

        ' Refresh repaints these controls at once instead of waiting for the next paint message.
        BitmapButtons(9).Refresh()
        BitmapButtons(10).Refresh()
        BitmapButtons(11).Refresh()
        BitmapButtons(12).Refresh()
        picConnectedArea.Refresh()
        lblConnectInf.Refresh()

        For Each OldImage As Image In OldImages
            If OldImage IsNot Nothing Then OldImage.Dispose()
        Next
    End Sub

    Private Sub RemoteForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Releasing capture before the message is sent lets the system move loop take over the
        ' mouse.
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0&)
        End If
    End Sub

    Private Sub RemoteForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' The form tooltip is active only while the pointer is over the form itself.
        tipRemoteFormToolTip.Active = True
    End Sub

    Private Sub RemoteForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        tipRemoteFormToolTip.Active = False
    End Sub

    Private Sub RemoteForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Right-clicking the form, the connection label or any skin button opens the same context
        ' menu at the cursor.
        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            Me.ctxRemoteMenuStrip.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub
	''' <summary>
	''' OnMove sets this flag, and ResizeEnd clears it. Because ResizeEnd fires when the user
	''' finishes moving, ChangeLocation is raised once per drag rather than once for every
	''' intermediate position.
	''' </summary>
	Private moving As Boolean = False

	Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
		MyBase.OnMove(e)
		' Moves made while the form is hidden, such as the positioning done in Load, do not set
		' the flag.
		If Me.Visible Then
			moving = True
			Me.Invalidate(True)
		End If
	End Sub

	Private Sub RemoteForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
		If moving Then
			Console.WriteLine("フォームの移動が終了しました。")
			moving = False
			RaiseEvent ChangeLocation(Me, Me.Location)

			Me.Invalidate(True)
			Me.Update()
		End If

	End Sub

	''' <summary>
	''' F1 is forwarded as a ViewHelp action. Marking the event handled stops it from going any
	''' further.
	''' </summary>
	Private Sub RemoteForm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
		Dim e As New VRTActionEventArgs

		e.UserAction = VRTActionEventArgs.Action.ViewHelp
		RaiseEvent VRTUserAction(Me, e)

		hlpevent.Handled = True
	End Sub

    ''' <summary>
    ''' Opening is cancelled while another handler holds LocalProcessing. Otherwise each item's
    ''' enabled state and check mark are rebuilt from AppCtlInf every time the menu opens.
    ''' </summary>
    Private Sub ctxRemoteMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxRemoteMenuStrip.Opening
        If LocalProcessing Then
            e.Cancel = True
            Exit Sub
        End If

        LocalProcessing = True
        ' Every action item except Cancel and End is disabled while the owner reports busy or
        ' while a post-send block is still counting down.
        If IsProcessing Or ProhibitionTime > 0 Then
            mnuHide.Enabled = False
            mnuReconnect.Enabled = False
            mnuAssistExecute.Enabled = False
            mnuOption.Enabled = False
            mnuHelp.Enabled = False
        Else
            mnuHide.Enabled = True
            mnuReconnect.Enabled = True
			mnuAssistExecute.Enabled = True
			mnuOption.Enabled = True
            mnuHelp.Enabled = True

			' Communication settings cannot be chosen when the device type is DdcCi or WinUSB.
			If AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi _
				Or AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.WinUSB Then
				mnuOptCommSettings.Enabled = False
            Else
                mnuOptCommSettings.Enabled = True
            End If

        End If

        mnuCancel.Enabled = True
        mnuEnd.Enabled = True

        mnuOptTopmost.Checked = AppCtlInf.AppOption.AppOption.ZOder

        ' The layout, skin and device groups mark their current choice with a check icon image.
        ' Topmost and UseAssist use the item's Checked state instead.
        If AppCtlInf.AppOption.AppOption.Button Then
            mnuOptBtnLarge.Image = imgCheckedIcons.Images.Item(0)
            mnuOptBtnSmall.Image = Nothing
        Else
            mnuOptBtnLarge.Image = Nothing
            mnuOptBtnSmall.Image = imgCheckedIcons.Images.Item(0)
        End If

        If AppCtlInf.AppOption.AppOption.Skin Then
            mnuOptSkinRemote.Image = imgCheckedIcons.Images.Item(0)
            mnuOptSkinToolbar.Image = Nothing
        Else
            mnuOptSkinRemote.Image = Nothing
            mnuOptSkinToolbar.Image = imgCheckedIcons.Images.Item(0)
        End If

        If AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used Then
            mnuOptUseAssist.Checked = True
        Else
            mnuOptUseAssist.Checked = False
        End If

		' All device marks are cleared first and then only the matching one is set. A device type
		' that matches none of the four branches leaves no item marked.
		mnuOptDevSelDdcCi.Image = Nothing
		mnuOptDevSelLan.Image = Nothing
		mnuOptDevSelSerial.Image = Nothing
		mnuOptDevSelWinUSB.Image = Nothing

		If AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.Lan Then
			mnuOptDevSelLan.Image = imgCheckedIcons.Images.Item(0)
		ElseIf AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.Serial Then
			mnuOptDevSelSerial.Image = imgCheckedIcons.Images.Item(0)
		ElseIf AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.DdcCi Then
			mnuOptDevSelDdcCi.Image = imgCheckedIcons.Images.Item(0)
		ElseIf AppCtlInf.AppOption.Device.Device = DeviceSetting.DeviceType.WinUSB Then
			mnuOptDevSelWinUSB.Image = imgCheckedIcons.Images.Item(0)
		End If

		' The cross keys are shown as inactive while the menu is open. The Closing handler
		' restores them.
		ChangeCrossKeyImage(False)

		LocalProcessing = False
    End Sub

    Private Sub ctxRemoteMenuStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ctxRemoteMenuStrip.Closing
        ' The active images come back only if some form of the application is active after the
        ' menu closes.
        If Form.ActiveForm IsNot Nothing Then
            ChangeCrossKeyImage(True)
        Else
            ChangeCrossKeyImage(False)
        End If
        ' The keyboard countdown is restarted so that the key that closed the menu is not also
        ' handled by the form.
        KeyboardProhibitionTime = Profile.SubFunc.RemoteKeyboardProhibitionTime
        Console.WriteLine("SetsKeyboardProhibitionTime=" & KeyboardProhibitionTime.ToString)
    End Sub

    ''' <summary>
    ''' This single handler serves every menu item and tells them apart by the control's Name, so
    ''' the names here must match the designer's names. An item that is not listed only writes a
    ''' console line.
    ''' </summary>
    Private Sub RemoteMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    mnuHide.Click, mnuReconnect.Click, _
	mnuAssistExecute.Click, _
	mnuOptTopmost.Click, _
        mnuOptSkinRemote.Click, mnuOptSkinToolbar.Click, _
        mnuOptBtnLarge.Click, mnuOptBtnSmall.Click, _
		mnuOptUseAssist.Click, _
		mnuOptDevSelDdcCi.Click, mnuOptDevSelLan.Click, _
		mnuOptDevSelSerial.Click, _
		mnuOptCommSettings.Click, _
		mnuOptDevSelWinUSB.Click, _
		mnuHlpHelp.Click, mnuHlpAbout.Click, mnuEnd.Click

        If IsProcessing Then Exit Sub
        If LocalProcessing Then Exit Sub
        ' LocalProcessing stays set while VRTUserAction runs, so menu clicks, timer ticks and
        ' Escape that arrive during the owner's handling are ignored.
        LocalProcessing = True

        Dim Ctl As ToolStripMenuItem

        Ctl = CType(sender, ToolStripMenuItem)

        Dim e2 As VRTActionEventArgs

        e2 = Nothing
        If Ctl.Name.CompareTo("mnuHide") = 0 Then
            e2 = New VRTActionEventArgs
            e2.UserAction = VRTActionEventArgs.Action.HideRemote
        ElseIf Ctl.Name.CompareTo("mnuReconnect") = 0 Then
            e2 = New VRTActionEventArgs
            e2.UserAction = VRTActionEventArgs.Action.Reconnect
		ElseIf Ctl.Name.CompareTo("mnuAssistExecute") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.AssistExecute
		ElseIf Ctl.Name.CompareTo("mnuOptTopmost") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptTopmost
		ElseIf Ctl.Name.CompareTo("mnuOptSkinRemote") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptSkinRemote
		ElseIf Ctl.Name.CompareTo("mnuOptSkinToolbar") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptSkinToolbar
		ElseIf Ctl.Name.CompareTo("mnuOptBtnLarge") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptBtnLarge
		ElseIf Ctl.Name.CompareTo("mnuOptBtnSmall") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptBtnSmall
		ElseIf Ctl.Name.CompareTo("mnuOptUseAssist") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptUseAssist
		ElseIf Ctl.Name.CompareTo("mnuOptDevSelDdcCi") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptDevSelDdcCi
		ElseIf Ctl.Name.CompareTo("mnuOptDevSelLan") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptDevSelLan
		ElseIf Ctl.Name.CompareTo("mnuOptDevSelSerial") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptDevSelSerial
		ElseIf Ctl.Name.CompareTo("mnuOptCommSettings") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.ViewCommSettings
		ElseIf Ctl.Name.CompareTo("mnuOptDevSelWinUSB") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.OptDevSelWinUSB
		ElseIf Ctl.Name.CompareTo("mnuHlpHelp") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.ViewHelp
        ElseIf Ctl.Name.CompareTo("mnuHlpAbout") = 0 Then
            e2 = New VRTActionEventArgs
            e2.UserAction = VRTActionEventArgs.Action.ViewAbout
		ElseIf Ctl.Name.CompareTo("mnuEnd") = 0 Then
			e2 = New VRTActionEventArgs
			e2.UserAction = VRTActionEventArgs.Action.AppEnd
        Else
            Console.WriteLine("Not Control Menu(" & Ctl.Name & ") Click!")
        End If
        If Not e2 Is Nothing Then
            RaiseEvent VRTUserAction(Me, e2)
        End If
        LocalProcessing = False
    End Sub

    Private Sub lblConnectInf_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblConnectInf.MouseDown
        ' The label covers the connection area, so it has to open the context menu itself.
        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            Me.ctxRemoteMenuStrip.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    ''' <summary>
    ''' A left-button release opens communication settings only if the pointer is still inside
    ''' picConnectedArea when the button goes up. Releasing outside the area does nothing.
    ''' </summary>
    Private Sub lblConnectInf_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblConnectInf.MouseUp
        If IsProcessing Then Exit Sub
        If LocalProcessing Then Exit Sub

        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            LocalProcessing = True

            ' picConnectedArea's Location is relative to the form, so the rectangle and the
            ' pointer converted with PointToClient use the same form client coordinates.
            Dim rect As New Rectangle(picConnectedArea.Location, picConnectedArea.Bounds.Size)
            Dim sc, cc As Point
            sc = MousePosition
            cc = Me.PointToClient(sc)
            If (rect.Contains(cc)) Then
                Dim e2 As VRTActionEventArgs
                e2 = New VRTActionEventArgs
                e2.UserAction = VRTActionEventArgs.Action.ViewCommSettings
                RaiseEvent VRTUserAction(Me, e2)
            End If
            LocalProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' For a form, this maps the form's screen location into its own client coordinates. For any
    ''' other control, it maps the control's location to the screen through its parent and then back
    ''' into the control's own client coordinates. In both cases the size is kept from Bounds.
    ''' </summary>
    Private Function GetWindowRectangle(ByVal ctrl As Control) As Rectangle
        If TypeOf ctrl Is Form Then
            Dim pos As Point = ctrl.PointToClient(ctrl.Bounds.Location)
            Dim rect As Rectangle = New Rectangle(pos, ctrl.Bounds.Size)
            Return rect
        Else
            Dim pos1 As Point = ctrl.Parent.PointToScreen(ctrl.Bounds.Location)
            Dim pos2 As Point = ctrl.PointToClient(pos1)
            Dim rect As Rectangle = New Rectangle(pos2, ctrl.Bounds.Size)
            Return rect
        End If
    End Function


    ''' <summary>
    ''' A plain click queues content 1, which the timer resolves to the button's normal remote code.
    ''' </summary>
    Private Sub RgnButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Code As Integer

        Code = CType(CType(sender, RgnButton).Tag, Integer)
        AddEvent(Code, 1)
    End Sub

    ''' <summary>
    ''' Double clicks queue no remote event.
    ''' </summary>
    Private Sub RgnButton_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' A long press queues content 3, which the timer resolves to the button's long remote code.
    ''' </summary>
    Private Sub RgnButton_LongClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Code As Integer

        Code = CType(CType(sender, RgnButton).Tag, Integer)
        AddEvent(Code, 3)
    End Sub

    ''' <summary>
    ''' Presses made during the post-send block are dropped rather than kept for later.
    ''' </summary>
    Private Sub AddEvent(ByVal Index As Integer, ByVal EventContent As Integer)
        If ProhibitionTime = 0 Then
            RemoteEventCtl.SetUserCtlEvent(Index, EventContent)
        End If
    End Sub

    Private Sub RgnButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            Me.ctxRemoteMenuStrip.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    Private Sub RgnButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Each tick counts down both blocks and then sends at most one queued press. Tick handling is
    ''' skipped entirely while the owner is busy or while another handler holds LocalProcessing.
    ''' </summary>
    Private Sub tmrEventTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrEventTimer.Tick
        If IsProcessing Then Exit Sub
        If LocalProcessing Then Exit Sub

        LocalProcessing = True

        If KeyboardProhibitionTime > 0 Then
            ' The keyboard countdown is in milliseconds. With an interval of 100, a value of 250
            ' goes to 150, then 50, then 0 after clamping.
            KeyboardProhibitionTime -= tmrEventTimer.Interval
            If KeyboardProhibitionTime < 0 Then
                KeyboardProhibitionTime = 0
            End If
            Console.WriteLine("KeyboardProhibitionTime=" & KeyboardProhibitionTime.ToString)
        End If

        If ProhibitionTime > 0 Then
            ProhibitionTime = ProhibitionTime - 1
            ' The tick on which the block reaches zero only restores the cursor. The queued press
            ' is read on the following tick.
            If ProhibitionTime = 0 Then
                If Me.Cursor Is Cursors.WaitCursor Then
                    Me.Cursor = Cursors.Default
                End If
                LocalProcessing = False
                Exit Sub
            End If
        End If

        ' The timer stays stopped while the press is processed, because the MessageBox below runs
        ' its own message loop.
        tmrEventTimer.Enabled = False


        Dim e2 As New RemoteActionEventArgs
        Dim RemoteCode As Short
        Dim ErrMsg As String, ErrTitle As String


        ' Events whose Button is -1 are skipped, as are events whose content is neither 1 nor 3,
        ' since both leave RemoteCode at 0.
        If RemoteEventCtl.GetUserCtlEvent(e2) Then
            If e2.Button <> -1 Then
                RemoteCode = 0
                If e2.EventContent = 1 Then
                    RemoteCode = ButtonSettings.Profile(e2.Button).RemoteCodeNormal

                    ' Button 0 sends CD_POWEROFFCONF instead of its normal code when the profile
                    ' flag asks for it. Button 2 shows an error and sends nothing unless
                    ' SetRemoteComputer1 is enabled.
                    If 0 = e2.Button AndAlso Profile.Func.RemotePowerOff2ndCode Then
                        RemoteCode = CD_POWEROFFCONF
                    ElseIf 2 = e2.Button AndAlso Not Profile.Func.SetRemoteComputer1 Then
                        ErrTitle = m_Resources.GetString("CommonAppName")
                        ErrMsg = m_Resources.GetString("ErrMsgFunctionIsNotAvailable")
                        MessageBox.Show(ErrMsg, _
                                        ErrTitle, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                        RemoteCode = 0
                    End If
                ElseIf e2.EventContent = 3 Then
                    RemoteCode = ButtonSettings.Profile(e2.Button).RemoteCodeLong
                End If

                ' A code of 0 is never sent. After a send, RemoteProhibitionTime in milliseconds
                ' becomes a tick count: 500 ms with a 100 ms interval gives 5 ticks, and any value
                ' below the interval gives 0, which means no block.
                If RemoteCode <> 0 Then
                    Console.WriteLine("Send Remote:0x" & RemoteCode.ToString("X"))
                    Dim e3 As New VRTActionEventArgs
                    e3.UserAction = VRTActionEventArgs.Action.RemoteKey
                    e3.Param = RemoteCode
                    RaiseEvent VRTUserAction(Me, e3)
                    ProhibitionTime = Profile.SubFunc.RemoteProhibitionTime \ tmrEventTimer.Interval
                End If
            End If
        End If

        tmrEventTimer.Enabled = True

        ' The wait cursor is shown for the whole block and is switched back on the tick that
        ' reaches zero.
        If ProhibitionTime > 0 Then
            If Me.Cursor Is Cursors.Default Then
                Me.Cursor = Cursors.WaitCursor
            End If
        End If
        LocalProcessing = False
    End Sub


    ''' <summary>
    ''' The delegate's signature matches UpdateProjectorStatusProc so that it can be used with
    ''' BeginInvoke.
    ''' </summary>
    Public Delegate Sub UpdatePJInfDelegate(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)

    Private m_Resources As ResourceAccess

	Private m_InvUpdatePJInf As UpdatePJInfDelegate
	Public Sub UpdateProjectorStatus(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, _
   ByRef e As UpdatePJStsReqEventArgs)
		' BeginInvoke queues the update on the form's thread and returns without waiting. The
		' form's window handle must already exist when this is called.
		Me.BeginInvoke(m_InvUpdatePJInf, AppInf, pProfile, e)

	End Sub


    ''' <summary>
    ''' Only the profile, the connection text and each button's repeat settings are refreshed here.
    ''' Images, positions and codes keep the values set in Load. The connection text is read from
    ''' the AppCtlInf property.
    ''' </summary>
    Private Sub UpdateProjectorStatusProc(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, _
   ByRef e As UpdatePJStsReqEventArgs)

        Me.Profile = pProfile

        lblConnectInf.Text = AppCtlInf.GetCurrentConnectionMethod()
        tipToolTip.SetToolTip(lblConnectInf, lblConnectInf.Text)

        Dim i As Integer
        For i = 0 To UBound(BitmapButtons)
            If Profile.Func.KeyRepeat Then
                BitmapButtons(i).KeyRepeat = ButtonSettings.Profile(i).KeyRepeat
            Else
                BitmapButtons(i).KeyRepeat = False
            End If
            BitmapButtons(i).FstKeyRepeatTime = Profile.SubFunc.RemoteRepeatTimeFst
            BitmapButtons(i).SndKeyRepeatTime = Profile.SubFunc.RemoteRepeatTimeSnd

        Next
    End Sub

    ''' <summary>
    ''' Arrow keys would normally move focus from control to control. Here each arrow focuses its
    ''' own cross-key button, records the key in InputKeyCode, and returns True so that no default
    ''' navigation happens. Every other key goes to the base class.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Up
                If Not BitmapButtons(9).Focused Then
                    BitmapButtons(9).Focus()
                    BitmapButtons(9).Select()
                End If
                InputKeyCode = keyData
            Case Keys.Down
                If Not BitmapButtons(12).Focused Then
                    BitmapButtons(12).Focus()
                    BitmapButtons(12).Select()
                End If
                InputKeyCode = keyData
            Case Keys.Left
                If Not BitmapButtons(10).Focused Then
                    BitmapButtons(10).Focus()
                    BitmapButtons(10).Select()
                End If
                InputKeyCode = keyData
            Case Keys.Right
                If Not BitmapButtons(11).Focused Then
                    BitmapButtons(11).Focus()
                    BitmapButtons(11).Select()
                End If
                InputKeyCode = keyData
            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select

        Return True
    End Function


    ''' <summary>
    ''' InputKeyCode holds the key last seen going down, or -1 for none. KeyUp compares against it
    ''' and resets it on every call.
    ''' </summary>
    Private Property InputKeyCode() As Integer
    Private Sub RemoteForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim ButtonIndex As Integer

        ' A key pressed together with Alt, Control or Shift maps to no button.
        If ((e.Modifiers And Keys.Alt) = Keys.Alt) _
        Or ((e.Modifiers And Keys.Control) = Keys.Control) _
        Or ((e.Modifiers And Keys.Shift) = Keys.Shift) Then
            ButtonIndex = -1
        Else
            Select Case e.KeyCode
                Case Keys.Up
                    ButtonIndex = 9
                Case Keys.Down
                    ButtonIndex = 12
                Case Keys.Left
                    ButtonIndex = 10
                Case Keys.Right
                    ButtonIndex = 11
                Case Keys.Enter
                    ButtonIndex = 13
                Case Keys.Back
                    ButtonIndex = 14
                Case Else
                    ButtonIndex = -1
            End Select
        End If
        ' A button is clicked only if the same key was recorded on the way down and the keyboard
        ' countdown is zero. A key-up without a matching key-down on this form is ignored.
        ' InvokeOnClick raises the button's Click event.
        If ButtonIndex <> -1 _
        And InputKeyCode = e.KeyCode _
        And KeyboardProhibitionTime = 0 Then
            Dim ctl As Control

            ctl = BitmapButtons(ButtonIndex)
            InvokeOnClick(ctl, e)

            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape _
         And InputKeyCode = e.KeyCode _
         And KeyboardProhibitionTime = 0 Then
            e.Handled = True

            If IsProcessing Then
                InputKeyCode = -1
                Exit Sub
            End If
            If LocalProcessing Then
                InputKeyCode = -1
                Exit Sub
            End If
            LocalProcessing = True

            Dim e2 As VRTActionEventArgs
            e2 = New VRTActionEventArgs
            If Not e2 Is Nothing Then
                e2.UserAction = VRTActionEventArgs.Action.HideRemote
                RaiseEvent VRTUserAction(Me, e2)
            End If
            LocalProcessing = False
        End If

        InputKeyCode = -1
    End Sub

    Private Sub RemoteForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim ButtonIndex As Integer

        ' Alt+F4 is marked handled and the rest of the handler is skipped, so InputKeyCode is left
        ' unchanged.
        If (e.Modifiers And Keys.Alt) = Keys.Alt _
         AndAlso e.KeyCode = Keys.F4 Then
            ButtonIndex = -1
            e.Handled = True

            Exit Sub
        End If

        ' During the keyboard countdown, no button gets focus. The key is still recorded in
        ' InputKeyCode.
        If KeyboardProhibitionTime > 0 Then
            ButtonIndex = -1
            e.Handled = True
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    ButtonIndex = 13
                Case Keys.Back
                    ButtonIndex = 14
                Case Else
                    ButtonIndex = -1
            End Select
        End If

        ' Enter and Backspace focus buttons 13 and 14 here, and KeyUp then clicks them. Arrow keys
        ' do not reach this point because ProcessDialogKey consumes them.
        InputKeyCode = e.KeyCode
        If ButtonIndex <> -1 Then
            If Not BitmapButtons(ButtonIndex).Focused Then
                BitmapButtons(ButtonIndex).Focus()
                BitmapButtons(ButtonIndex).Select()
            End If

            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            e.Handled = True
        End If
    End Sub

    Private Sub RemoteForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter (13), Backspace (8) and Escape (27) are consumed as characters too, so they are
        ' acted on only through KeyDown and KeyUp.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(8) Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' LocalProcessing is the form's shared re-entry flag, and KeyboardProhibitionTime is the
    ''' keyboard countdown in milliseconds.
    ''' </summary>
    Private Property LocalProcessing() As Boolean
    Private Property KeyboardProhibitionTime() As Integer

    ''' <summary>
    ''' ActiveF True greys out the cross keys. False restores their active images, but only when
    ''' some form of the application is active. In both cases the keyboard countdown is restarted.
    ''' </summary>
    Public Sub ChangeTaskTrayMenuStatus(ByVal ActiveF As Boolean)

        If ActiveF Then
            ChangeCrossKeyImage(False)
        Else
            If Form.ActiveForm IsNot Nothing Then
                ChangeCrossKeyImage(True)
            End If
        End If
        KeyboardProhibitionTime = Profile.SubFunc.RemoteKeyboardProhibitionTime
        Console.WriteLine("SetsKeyboardProhibitionTime=" & KeyboardProhibitionTime.ToString)
    End Sub

End Class
