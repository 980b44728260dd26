' Dialog for choosing which of seven toolbar buttons are shown, exchanged with the caller as a
' bitmask of hidden items in ToolbarItemOff. The caller sets the mask before the form loads. Load
' turns each bit into a checkbox state, with a set bit meaning unchecked. Clicking a button image
' toggles its checkbox. OK rebuilds the mask from the unchecked boxes and sets UserAction to OK,
' while Cancel leaves the mask untouched. Help only raises VRTUserAction so the listener can show
' help.
Imports System.Drawing.Image

Public Class EditToolbarForm
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    Public Event VRTUserAction As VRTUserActionDelegate

    ''' <summary>
    ''' A set bit hides an item; the bit for each index comes from the table {1, 2, 4, 8, 128, 32,
    ''' 64}, so bit 16 is never read or written here.
    ''' </summary>
    Public Property ToolbarItemOff() As Integer
        Get
            Return (m_ToolbarItemOff)
        End Get
        Set(ByVal Value As Integer)
            m_ToolbarItemOff = Value
        End Set
    End Property
    Public Enum UserActionValue As Integer
        OK
        Cancel
    End Enum
    ''' <summary>
    ''' Starts as Cancel and only btnOK changes it, so any close other than OK reads as Cancel.
    ''' </summary>
    Public Property UserAction() As UserActionValue
        Get
            Return (m_UserAction)
        End Get
        Set(ByVal Value As UserActionValue)
            m_UserAction = Value
        End Set
    End Property

    Private Property ToolbarButtons() As PictureBox()
        Get
            Return (m_ToolbarButtons)
        End Get
        Set(value As PictureBox())
            m_ToolbarButtons = value
        End Set
    End Property
    Private Property ToolbarSettings() As CheckBox()
        Get
            Return (m_ToolbarSettings)
        End Get
        Set(value As CheckBox())
            m_ToolbarSettings = value
        End Set
    End Property

    Private m_ToolbarItemOff As Integer
    Private m_UserAction As UserActionValue
    Private m_ToolbarButtons() As PictureBox
    Private m_ToolbarSettings() As CheckBox

    Dim m_Resources As ResourceAccess = Nothing


    Public Sub New()
        m_Resources = New ResourceAccess("VirtualRemoteTool")
        InitializeComponent()

        m_ToolbarItemOff = 0
        m_UserAction = UserActionValue.Cancel
        ' ReDim with upper bound 6 gives seven slots, indices 0 to 6, matching the seven controls
        ' and both bit tables.
        ReDim m_ToolbarButtons(6)
        ReDim m_ToolbarSettings(6)
    End Sub
    Private Sub EditToolbarForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim appFont As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
        Dim i As Integer
        FormFontInit(Me, appFont)
        Me.StartPosition = FormStartPosition.Manual
        ' Owner is dereferenced here, so the form has to be shown with an owner set.
        FormCenteringPoint(Me, Owner.Location)

        ToolbarButtons(0) = picBottunPower
        ToolbarButtons(1) = picBottunInput
        ToolbarButtons(2) = picBottunMute
        ToolbarButtons(3) = picBottunFreeze
        ToolbarButtons(4) = picBottunLogo
        ToolbarButtons(5) = picBottunOption
        ToolbarButtons(6) = picBottunHelp

        ToolbarSettings(0) = chkBottunPower
        ToolbarSettings(1) = chkBottunInput
        ToolbarSettings(2) = chkBottunMute
        ToolbarSettings(3) = chkBottunFreeze
        ToolbarSettings(4) = chkBottunLogo
        ToolbarSettings(5) = chkBottunOption
        ToolbarSettings(6) = chkBottunHelp

        Dim VRTAsm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        ' Images are looked up by the names in strToolBottun inside the assembly's
        ' ToolbarImageResBig resources.
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(VRTAsm.GetName.Name & ".ToolbarImageResBig", VRTAsm)

        Dim strToolBottun() As String = {"Power", "Input", "Mute", "Freeze", "Logo", "Options", "Help"}
        ' Index order fixes the bit for each button, e.g. index 4 (Logo) is 128 and index 5
        ' (Options) is 32; btnOK_Click repeats this table and both must stay in step.
        Dim intToolBottunItem() As Integer = {1, 2, 4, 8, 128, 32, 64}
        Dim bottunMap As System.Drawing.Bitmap
        Dim transparentColor As Color
        Dim compareItem As Integer
        compareItem = 1

        For i = 0 To ToolbarButtons.Length - 1
            '----- Set bottun image and mask color / no border -----
            bottunMap = New Bitmap(CType(rm.GetObject(strToolBottun(i)), System.Drawing.Bitmap))
            ' The top-left pixel is taken as the background colour and made transparent on a new
            ' copy of the resource bitmap.
            transparentColor = bottunMap.GetPixel(0, 0)
            bottunMap.MakeTransparent(transparentColor)
            ToolbarButtons(i).Image = bottunMap

            '----- Setting Tag / Setting buttun ON/OFF / Setting font -----
            ToolbarButtons(i).Tag = i
            compareItem = intToolBottunItem(i)
            ' The masked Integer acts as a Boolean when nonzero, e.g. ToolbarItemOff = 129 leaves
            ' Power (1) and Logo (128) unchecked and the rest checked.
            If (ToolbarItemOff And compareItem) Then
                'Boutte OFF
                ToolbarSettings(i).CheckState = CheckState.Unchecked
            Else
                'Bottun ON
                ToolbarSettings(i).CheckState = CheckState.Checked
            End If
            ToolbarSettings(i).Tag = i
            ToolbarButtons(i).Font = appFont
            ToolbarSettings(i).Font = appFont

            '----- Setting click event -----
            AddHandler ToolbarButtons(i).Click, AddressOf Me.ToolbarButtons_Click
        Next


    End Sub

    Private Sub ToolbarButtons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Tag holds the boxed index set in Load.
        Dim i As Integer = CType(CType(sender, PictureBox).Tag, Integer)
        If (ToolbarSettings(i).CheckState = CheckState.Checked) Then
            'Boutte OFF
            ToolbarSettings(i).CheckState = CheckState.Unchecked
        Else
            'Bottun ON
            ToolbarSettings(i).CheckState = CheckState.Checked
        End If
        ToolbarSettings(i).Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim compareItem As Integer = 1
        Dim tmp As Integer = 0

        Dim intToolBottunItem() As Integer = {1, 2, 4, 8, 128, 32, 64}

        ' Checked boxes add nothing, so a fully checked form yields 0.
        For i = 0 To ToolbarSettings.Length - 1
            compareItem = intToolBottunItem(i)
            ' Example: unchecked Mute and Help give 4 Or 64 = 68.
            If (ToolbarSettings(i).CheckState = CheckState.Unchecked) Then
                'Boutte OFF
                tmp = tmp Or compareItem
            End If
        Next

        ' The mask is written only on OK, so Cancel keeps the caller's value.
        ToolbarItemOff = tmp
        UserAction = UserActionValue.OK
        '----- Close form -----
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        UserAction = UserActionValue.Cancel
        '----- Close form -----
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim aryChar As String
        Dim RaiseEventArgs As VRTActionEventArgs
        ' The resource text under ViewHelpToolbarEdit becomes Param, and the event listener, not
        ' this form, acts on it.
        aryChar = CType(m_Resources.GetString("ViewHelpToolbarEdit"), Char())
        RaiseEventArgs = New VRTActionEventArgs
        RaiseEventArgs.UserAction = VRTActionEventArgs.Action.ViewHelp
        RaiseEventArgs.Param = aryChar
        RaiseEvent VRTUserAction(Me, RaiseEventArgs)
    End Sub
End Class
