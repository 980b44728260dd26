''' <summary>
''' A dialog shown after a connection failure: Reconnect closes it with DialogResult OK and Close
''' with Cancel, and the owner reads that result. On load it applies the font from the resources and
''' centres itself on its owner, so it must be shown with an Owner set; otherwise Me.Owner is
''' Nothing and loading fails.
''' </summary>
Public Class ConnectionErrForm

    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()

        Me.m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub ConnectionErrForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pFont As Font = _
            New Font( _
            Me.m_Resources.GetString("CommonFontName"), _
            Single.Parse(Me.m_Resources.GetString("CommonFontSize")), _
            System.Drawing.FontStyle.Regular)
        CommonLib.FormFontInit(Me, pFont)

        Me.StartPosition = FormStartPosition.Manual
        CommonLib.FormCenteringPoint(Me, Me.Owner.Location)
    End Sub

    Private Sub btnReconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReconnect.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
