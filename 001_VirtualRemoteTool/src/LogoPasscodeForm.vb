''' <summary>
''' Asks for the projector's logo passcode. OK closes with DialogResult.OK and leaves the entry in
''' Passcode; Cancel (or Esc) closes with Cancel and leaves Passcode Nothing.
''' </summary>
Public Class LogoPasscodeForm

    Public Passcode As String

    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()

        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Passcode = Nothing
    End Sub

    Private Sub LogoPasscodeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)

        CommonLib.FormFontInit(Me, font)
        Me.StartPosition = FormStartPosition.Manual
        ' Shown with ShowDialog(owner), so Owner is set.
        CommonLib.FormCenteringPoint(Me, Owner.Location)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The caller copies the passcode into a 129-byte buffer, so txtPasscode holds at most 128
        ' characters.
        Passcode = txtPasscode.Text
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
