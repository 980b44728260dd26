' Implements a button drawn from bitmaps whose window region is clipped to the bitmap's
' non-background pixels, so its clickable area takes the shape of the picture. Each state setter
' triggers a synchronous repaint; the paint handler picks a bitmap by state and rebuilds the
' region only when the kind of bitmap changes. A left-button press sets the pushed state and, when
' long-push or key-repeat is on, starts tmrKeyTimer. Each timer tick counts how long the button
' has been held, fires synthetic clicks at two rates, and raises one long-click event. Hosts
' listen to the Button* events, and the click handler drops the mouse click that follows a long
' click.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D

Partial Public Class RgnButton
	Inherits System.Windows.Forms.UserControl

	Public Sub New()
		MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

		Me.Image = Nothing
		Me.PushedImage = Nothing
		Me.FocusedOrHoverImage = Nothing
		Me.DisabledImage = Nothing
		Me.Pushed = False
		Me.HasFocus = False
		Me.IsHover = False
		m_BtnPushedCnt = 0
		m_LongPushedEvent = False
		Me.LongPushed = False
		Me.KeyRepeat = False
		' Stored in timer ticks, not the unit the public property uses: 100 here reads back as
		' 10000 through LongPushedTime.
		m_LongPushedTime = 100
		m_KeyRepeatChange = KEY_REPEAT_CHANGE
		m_KeyRepeatTimeFst = KEY_REPEAT_1ST
		m_KeyRepeatTimeSnd = KEY_REPEAT_2ST
		m_DrawImageType = DrawImageType.NoImage

		' Double buffering plus user painting lets Invalidate/Update redraw the bitmap without a
		' background flash.
		SetStyle(ControlStyles.ResizeRedraw, True)
		SetStyle(ControlStyles.DoubleBuffer, True)
		SetStyle(ControlStyles.UserPaint, True)
		SetStyle(ControlStyles.AllPaintingInWmPaint, True)
	End Sub

    #Region "Properties"
	Public Delegate Sub ButtonClickDelegate(ByVal Sender As Object, ByVal e As EventArgs)
	Public Delegate Sub ButtonDoubleClickDelegate(ByVal Sender As Object, ByVal e As EventArgs)
	Public Delegate Sub ButtonLongClickDelegate(ByVal Sender As Object, ByVal e As EventArgs)
	Public Delegate Sub ButtonMouseDownDelegate(ByVal Sender As Object, ByVal e As MouseEventArgs)
	Public Delegate Sub ButtonMouseUpDelegate(ByVal Sender As Object, ByVal e As MouseEventArgs)

	''' <summary>
	''' ButtonMouseDown and ButtonMouseUp are raised even while the control is disabled; the other
	''' events are not.
	''' </summary>
	Public Event ButtonClick As ButtonClickDelegate
	Public Event ButtonDoubleClick As ButtonDoubleClickDelegate
	Public Event ButtonLongClick As ButtonLongClickDelegate
	Public Event ButtonMouseDown As ButtonMouseDownDelegate
	Public Event ButtonMouseUp As ButtonMouseUpDelegate

    Public Property Image() As Bitmap
        Get
            Return m_NormalImage
        End Get

        Set(ByVal Value As Bitmap)
            m_NormalImage = Value
            UpdateImage()
        End Set
    End Property

    Public Property PushedImage() As Bitmap
        Get
            Return m_PushedImage
        End Get

        Set(ByVal Value As Bitmap)
            m_PushedImage = Value
            UpdateImage()
        End Set
    End Property

    Public Property FocusedOrHoverImage() As Bitmap
        Get
            Return m_FocusedOrHoverImage
        End Get

        Set(ByVal Value As Bitmap)
            m_FocusedOrHoverImage = Value
            UpdateImage()
        End Set
    End Property

    Public Property DisabledImage() As Bitmap
        Get
            Return m_DisabledImage
        End Get

        Set(ByVal Value As Bitmap)
            m_DisabledImage = Value
            UpdateImage()
        End Set
    End Property

    Public Property Pushed() As Boolean
        Get
            Return m_Pushed
        End Get

        Set(ByVal Value As Boolean)
            m_Pushed = Value
            UpdateImage()
        End Set
    End Property

    Public Property HasFocus() As Boolean
        Get
            Return m_HasFocus
        End Get

        Set(ByVal Value As Boolean)
            m_HasFocus = Value
            UpdateImage()
        End Set
    End Property

    Private Property IsHover() As Boolean
        Get
            Return m_IsHover
        End Get

        Set(ByVal Value As Boolean)
            ' With TabStop on, hover is ignored, because DrawImage then uses focus instead of
            ' hover for the highlighted image.
            If MyBase.TabStop Then Exit Property
            m_IsHover = Value
            UpdateImage()
        End Set
    End Property

    Public Property LongPushed() As Boolean
        Get
            Return m_LongPushed
        End Get

        Set(ByVal Value As Boolean)
            m_LongPushed = Value
        End Set
    End Property

    Public Property KeyRepeat() As Boolean
        Get
            Return m_KeyRepeat
        End Get

        Set(ByVal Value As Boolean)
            m_KeyRepeat = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer division truncates: setting 1550 stores 15 ticks and reads back as 1500; values
    ''' below 100 store 0.
    ''' </summary>
    Public Property LongPushedTime() As Short
        Get
            Return m_LongPushedTime * 100
        End Get

        Set(ByVal Value As Short)
            m_LongPushedTime = Value \ 100
        End Set
    End Property

    Public Property FstKeyRepeatTime() As Short
        Get
            Return m_KeyRepeatTimeFst * 100
        End Get

        Set(ByVal Value As Short)
            ' Setting 1000 stores 10 ticks and moves the switch to the second repeat rate to 20
            ' ticks, which keeps that switch at twice the first period.
            m_KeyRepeatTimeFst = Value \ 100
            m_KeyRepeatChange = m_KeyRepeatTimeFst * 2
        End Set
    End Property

    Public Property SndKeyRepeatTime() As Short
        Get
            Return m_KeyRepeatTimeSnd * 100
        End Get

        Set(ByVal Value As Short)
            m_KeyRepeatTimeSnd = Value \ 100
        End Set
    End Property
    #End Region

    #Region " Draw Image "
	Private m_NormalImage As Bitmap
	Private m_PushedImage As Bitmap
	Private m_FocusedOrHoverImage As Bitmap
	Private m_DisabledImage As Bitmap

	Private m_Pushed As Boolean
	Private m_HasFocus As Boolean
	Private m_IsHover As Boolean
	Private Const KEY_REPEAT_CHANGE As Short = 20
	Private Const KEY_REPEAT_1ST As Short = 10
	Private Const KEY_REPEAT_2ST As Short = 5
	''' <summary>
	''' Ticks counted since the current press; it is reset on each press that starts the timer and
	''' on Leave.
	''' </summary>
	Private m_BtnPushedCnt As Short
	''' <summary>
	''' Set once a long click has fired for the current press, so the release click and further long
	''' clicks are suppressed.
	''' </summary>
	Private m_LongPushedEvent As Boolean
	Private m_LongPushed As Boolean
	Private m_KeyRepeat As Boolean
	Private m_LongPushedTime As Short
	Private m_KeyRepeatChange As Short
	Private m_KeyRepeatTimeFst As Short
	Private m_KeyRepeatTimeSnd As Short

	Private Enum DrawImageType
		''' <summary>
		''' DrawImage also records NoImage when it falls back to the normal Image, so NoImage and
		''' the normal image share one region state.
		''' </summary>
		NoImage = -1
		NormalImage = 0
		PushedImage = 1
		FocusedOrHoverImage = 2
		DisabledImage = 3
	End Enum
	''' <summary>
	''' Kind of bitmap the current Region was built from; it begins as NoImage, matching the region
	''' OnHandleCreated builds from Image.
	''' </summary>
	Private m_DrawImageType As Integer

	Private Sub RgnButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		' The fallback in DrawImage relies on Image, so nothing is drawn until a normal image is
		' set.
		If Not Me.Image Is Nothing Then
			DrawImage(e.Graphics)
		End If
	End Sub


	Private Sub DrawImage(ByVal g As Graphics)
		Dim imageToDraw As Image = Nothing
		Dim imageToDrawType As Integer = DrawImageType.NoImage

		' Priority is disabled, then pushed, then focus (TabStop buttons) or hover (others); a
		' state whose bitmap is null falls through to Image.
		If Me.Enabled = False Then
			If Not DisabledImage Is Nothing Then
				imageToDraw = DisabledImage
				imageToDrawType = DrawImageType.DisabledImage
			End If
		ElseIf Me.Pushed Then
			If Not PushedImage Is Nothing Then
				imageToDraw = PushedImage
				imageToDrawType = DrawImageType.PushedImage
			End If
		ElseIf Me.TabStop Then
			If Me.HasFocus Then
				If Not FocusedOrHoverImage Is Nothing Then
					imageToDraw = FocusedOrHoverImage
					imageToDrawType = DrawImageType.FocusedOrHoverImage
				End If
			End If
		ElseIf IsHover Then
			If Not FocusedOrHoverImage Is Nothing Then
				imageToDraw = FocusedOrHoverImage
				imageToDrawType = DrawImageType.FocusedOrHoverImage
			End If
		End If

		If imageToDraw Is Nothing Then
			imageToDraw = Me.Image
			imageToDrawType = DrawImageType.NoImage
		End If


		' Rebuilding the region scans every pixel, so it only runs when the chosen kind changes;
		' for example, pressing switches to PushedImage once, and repaints while held reuse the
		' region.
		If m_DrawImageType <> imageToDrawType Then
			UpdateRegion(imageToDraw)
			m_DrawImageType = imageToDrawType
		End If

        g.DrawImage(imageToDraw, 0, 0, imageToDraw.Width, imageToDraw.Height)
	End Sub

	Private Sub UpdateImage()
		' Update forces the paint to happen now rather than when the message queue gets to it, so
		' a state change shows at once.
		Me.Invalidate()
		Me.Update()
	End Sub

	Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
		' Shapes and sizes the control from Image before the handle finishes creating.
		UpdateRegion(Me.Image)
		MyBase.OnHandleCreated(e)
	End Sub

	Private Sub UpdateRegion(ByVal bitmap As Bitmap)
		If Me Is Nothing Or bitmap Is Nothing Then Exit Sub

		' The control is resized to the bitmap, so each state image decides the control's size as
		' well as its shape.
		Me.Width = bitmap.Width
		Me.Height = bitmap.Height

        Dim bitmapRegionPath As GraphicsPath = CalculateControlGraphicsPath(bitmap)
        Dim oldRegion As Region = Me.Region
        ' The old region is held and disposed only after the new one is assigned, so the control
        ' always has a live region.
        Me.Region = New Region(bitmapRegionPath)
        bitmapRegionPath.Dispose()
        If Not oldRegion Is Nothing Then oldRegion.Dispose()
	End Sub

	Private Function CalculateControlGraphicsPath(ByVal bitmap As Bitmap) As GraphicsPath
		' Create GraphicsPath for our bitmap calculation
        Dim graphicsPath As New GraphicsPath

		' The top-left pixel's colour is taken as the background key; every pixel of exactly that
		' colour is cut out of the region.
		Dim pixelColor As Color = bitmap.GetPixel(0, 0)

		Dim regionRectangleTopLeftX As Integer = 0
        Dim pixelX As Integer
        Dim pixelY As Integer

		For pixelY = 0 To bitmap.Height - 1
			regionRectangleTopLeftX = 0
			' Each row becomes one-pixel-high rectangles, one per run of non-key pixels; for a row
			' K A A K B, the rectangles are at x=1 (width 2) and at x=4 (width 1).
			For pixelX = 0 To bitmap.Width - 1
				If bitmap.GetPixel(pixelX, pixelY) <> pixelColor Then
					' New path rectangle
					Dim pixelXSnapshot As Integer = pixelX
					regionRectangleTopLeftX = pixelX

					' On exit this index is the first key pixel after the run, or Width when the
					' run reaches the row's end, which makes the width calculation correct in both
					' cases.
					For pixelXSnapshot = regionRectangleTopLeftX To bitmap.Width - 1
						If bitmap.GetPixel(pixelXSnapshot, pixelY) = pixelColor Then
							Exit For
						End If
					Next

					graphicsPath.AddRectangle(New Rectangle(regionRectangleTopLeftX, pixelY, _
						pixelXSnapshot - regionRectangleTopLeftX, _
						 1))

					' Jumps past the run; the outer Next then steps over the key pixel that ended
					' it.
					pixelX = pixelXSnapshot
				End If
			Next
		Next

		Return graphicsPath
	End Function

	Private Sub RgnButton_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
		UpdateImage()
	End Sub

	Private Sub RgnButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
		HasFocus = True
	End Sub

	Private Sub RgnButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
		HasFocus = False
		' Losing focus drops the hold count and long-click flag, so the next press starts fresh.
		m_BtnPushedCnt = 0
		m_LongPushedEvent = False
	End Sub
	#End Region

    #Region " Overwrite Event Code "
	Private Sub RgnButton_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
		If Me.Enabled Then
			Try
				' Matches the exact type name, so timer clicks and mouse clicks take the first
				' branch and other EventArgs, such as a keyboard-triggered click, always raise
				' ButtonClick.
				If e.GetType.Name = "MouseEventArgs" Then
					' Bitwise And gives a nonzero value for the left button, which Option Strict
					' Off treats as True.
					If CType(e, System.Windows.Forms.MouseEventArgs).Button And System.Windows.Forms.MouseButtons.Left Then
						If Not m_LongPushedEvent Then
							RaiseEvent ButtonClick(Sender, e)
						End If
					End If
				Else
					RaiseEvent ButtonClick(Sender, e)
				End If
			Catch ex As Exception
				Console.WriteLine(ex.Message)
			End Try
		End If
	End Sub

	Private Sub RgnButton_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
		If Me.Enabled Then
			RaiseEvent ButtonDoubleClick(Sender, e)
		End If
	End Sub

    Private Sub RgnButton_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.Enabled Then
            ' The Pushed check ignores a second press while already pushed, so the tick count is
            ' not restarted.
            If Not Pushed And e.Button = MouseButtons.Left Then
                Pushed = True
                If LongPushed Or KeyRepeat Then
                    m_BtnPushedCnt = 0
                    m_LongPushedEvent = False
                    tmrKeyTimer.Enabled = True
                End If
            End If
        End If
        RaiseEvent ButtonMouseDown(Sender, e)

    End Sub

    Private Sub RgnButton_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Me.Enabled Then
            If Pushed And e.Button = MouseButtons.Left Then
                Pushed = False
                ' Stopping the timer here ends repeats; a release after a long click finds Pushed
                ' already false and leaves everything as is.
                tmrKeyTimer.Enabled = False
            End If
        End If
        RaiseEvent ButtonMouseUp(Sender, e)
    End Sub

    Private Sub RgnButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, MyBase.Enter

    End Sub

    Private Sub RgnButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, MyBase.Leave

    End Sub

    Private Sub RgnButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Private Sub RgnButton_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    Private Sub RgnButton_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub

    Private Sub tmrKeyTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrKeyTimer.Tick
        ' With default settings and both modes on, repeat clicks fire at ticks 10 and 20, then at
        ' 25, 30 and so on up to 95, and the long click fires at 100.
        m_BtnPushedCnt = m_BtnPushedCnt + 1

        If m_LongPushed Then
            ' The long-press check runs first and exits, so the tick that fires the long click
            ' never also produces a repeat click.
            If m_BtnPushedCnt >= m_LongPushedTime Then
                If Not m_LongPushedEvent Then
                    tmrKeyTimer.Enabled = False
                    SetLongClickEvent()
                End If
                m_LongPushedEvent = True
                Exit Sub
            End If
        End If
        If m_KeyRepeat Then
            If m_BtnPushedCnt > m_KeyRepeatChange Then
                ' A second period of 0 (set from a value below 100) turns off second-stage clicks
                ' rather than dividing by zero.
                If m_KeyRepeatTimeSnd > 0 AndAlso m_BtnPushedCnt Mod m_KeyRepeatTimeSnd = 0 Then
                    ' The synthetic left-button click goes through the Click handler, so it raises
                    ' ButtonClick unless a long click has already fired.
                    OnClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    ' Reads the live mouse state, so repeats stop even when the MouseUp that would
                    ' disable the timer never arrives.
                    If IsMouseLeftButtonDownNow() = False Then tmrKeyTimer.Enabled = False
                End If
            Else
                If m_BtnPushedCnt Mod m_KeyRepeatTimeFst = 0 Then
                    OnClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    If IsMouseLeftButtonDownNow() = False Then tmrKeyTimer.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub SetLongClickEvent()
        If Me.Enabled Then
            ' Clearing Pushed repaints the button as released while the mouse is still held down.
            Pushed = False
            If Not m_LongPushedEvent Then
                RaiseEvent ButtonLongClick(Me, New System.EventArgs)
            End If
        End If
    End Sub

    Private Function IsMouseLeftButtonDownNow() As Boolean
        IsMouseLeftButtonDownNow = False

        ' The comparison is exact, so this returns True only when the left button is the only one
        ' held.
        Select Case System.Windows.Forms.Control.MouseButtons
            Case MouseButtons.Left
                IsMouseLeftButtonDownNow = True
            Case Else
                IsMouseLeftButtonDownNow = False
        End Select
    End Function
#End Region
End Class
