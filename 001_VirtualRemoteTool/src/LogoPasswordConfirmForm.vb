''' <summary>
''' Shows the request code and asks for the projector's logo password. OK closes with
''' DialogResult.OK and leaves the entry in Password; Cancel (or Esc) closes with Cancel.
''' </summary>
Public Class LogoPasswordConfirmForm

    Public RequestCode As String
    Public Password As String

    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()

        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        RequestCode = Nothing
        Password = Nothing
    End Sub

    Private Sub LogoPasswordConfirmForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)

        CommonLib.FormFontInit(Me, font)
        Me.StartPosition = FormStartPosition.Manual
        ' Shown with ShowDialog(owner), so Owner is set.
        CommonLib.FormCenteringPoint(Me, Owner.Location)

        ' Grouped by four as LogoPasswordSettingsForm shows it: "ABCDEFGHIJ" becomes "ABCD-EFGH-IJ".
        If RequestCode IsNot Nothing Then
            lblRequestCode.Text = System.Text.RegularExpressions.Regex.Replace(RequestCode, "(.{4})(?!$)", "$1-")
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The caller copies the password into a 129-byte buffer, so txtPassword holds at most 128
        ' characters.
        Password = txtPassword.Text
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
