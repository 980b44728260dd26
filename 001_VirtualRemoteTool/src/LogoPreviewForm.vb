Imports System.IO

''' <summary>
''' Shows the logo image file ViewFileName: at its own size when it fits the picture area,
''' otherwise scaled down to fit. The file is read into memory, so it is not held open.
''' </summary>
Public Class LogoPreviewForm

    Public ViewFileName As String

    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()

        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub LogoPreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)

        CommonLib.FormFontInit(Me, font)
        Me.StartPosition = FormStartPosition.Manual
        ' Shown with ShowDialog(owner), so Owner is set.
        CommonLib.FormCenteringPoint(Me, Owner.Location)

        picPreview.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(ViewFileName)))
        If picPreview.Image.Width > picPreview.Width OrElse picPreview.Image.Height > picPreview.Height Then
            picPreview.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub

    Private Sub LogoPreviewForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If picPreview.Image IsNot Nothing Then
            picPreview.Image.Dispose()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
