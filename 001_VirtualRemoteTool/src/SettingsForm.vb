' Edits the output switch key option in the shared AppControlInfo through a modal dialog. Load
' fills the combo with 13 resource strings and maps the stored key onto it, then shows a procedure
' image taken from the executable's folder. OK maps the selection back into AppCtlInf, and Cancel
' leaves it untouched. AppCtlInf and Owner must both be set before the form loads, because Load
' reads both.
Option Explicit On
Option Strict On

Imports VirtualRemoteTool.ResourceAccess
Imports System.IO

Public Class SettingsForm

    'ユーザー プロパティ
    Public Property AppCtlInf() As AppControlInfo
        Get
            AppCtlInf = m_AppCtlInf
        End Get
        Set(ByVal Value As AppControlInfo)
            m_AppCtlInf = Value
        End Set
    End Property

    'ユーザー 変数
    Private m_AppCtlInf As AppControlInfo = Nothing	'アプリケーション管理情報構造体の参照

    'リソース
    Private m_Resources As ResourceAccess = Nothing
    Private m_Resources2 As ResourceAccess = Nothing


    'コンストラクタ
    Public Sub New()
        ' Form-specific strings come from the first resource set, and the shared font settings
        ' come from the second.
        m_Resources = New ResourceAccess("SettingsForm")
        m_Resources2 = New ResourceAccess("VirtualRemoteTool")
        InitializeComponent()
    End Sub


    'フォーム ロード
    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Dim strImageFileFolder As String		'イメージ ファイルの属するフォルダ
        Dim strImageFilePath As String			'イメージ ファイルパス
        Dim strImageFilePathUri As String		'イメージ ファイルパス (URI)

        'フォント設定
        CommonLib.FormFontInit(Me, New Font(m_Resources2.GetString("CommonFontName"), _
                                            Single.Parse(m_Resources2.GetString("CommonFontSize")), FontStyle.Regular))

        'フォーム位置設定
        Me.StartPosition = FormStartPosition.Manual
        ' Centers the form over its owner using integer division, so an 800-wide owner and a
        ' 400-wide form give an X offset of 200.
        Me.Location = New Point(Me.Owner.Location.X + (Me.Owner.Width - Me.Width) \ 2, _
                                Me.Owner.Location.Y + (Me.Owner.Height - Me.Height) \ 2)

        '出力切り替えキー コンボ ボックス のコンボ ボックス一覧設定
        cboOutSwKey.Items.Clear()
        cboOutSwKey.Items.AddRange(New Object() { _
                m_Resources.GetString("cboOutSwKey.Items"), m_Resources.GetString("cboOutSwKey.Items1"), m_Resources.GetString("cboOutSwKey.Items2"), _
                m_Resources.GetString("cboOutSwKey.Items3"), m_Resources.GetString("cboOutSwKey.Items4"), m_Resources.GetString("cboOutSwKey.Items5"), _
                m_Resources.GetString("cboOutSwKey.Items6"), m_Resources.GetString("cboOutSwKey.Items7"), m_Resources.GetString("cboOutSwKey.Items8"), _
                m_Resources.GetString("cboOutSwKey.Items9"), m_Resources.GetString("cboOutSwKey.Items10"), m_Resources.GetString("cboOutSwKey.Items11"), _
                m_Resources.GetString("cboOutSwKey.Items12")})

        '現在の出力切り替えキー設定
        If (0 <= AppCtlInf.AppOption.Assist.OutputSwitchKey And _
                AppCtlInf.AppOption.Assist.OutputSwitchKey <= 11) Then
            ' The combo is offset by one so that item 0 stands for an unset key; a stored key of 3
            ' selects item 4.
            cboOutSwKey.SelectedIndex = AppCtlInf.AppOption.Assist.OutputSwitchKey + 1
        Else
            ' Any stored value outside 0..11, such as -1, falls back to the first item.
            cboOutSwKey.SelectedIndex = 0
        End If

        '手順イメージ設定
        strImageFileFolder = System.IO.Path.GetDirectoryName( _
                                    System.Reflection.Assembly.GetExecutingAssembly.Location)
        ' Element 4 of ImageProcedure is treated as a file name relative to the executable's
        ' folder.
        strImageFilePath = strImageFileFolder & "\" & AppCtlInf.ImageProcedure(4)
        If File.Exists(strImageFilePath) Then
            strImageFilePathUri = "file:///" & strImageFilePath
        Else
            ' A missing image is only logged to the console and the picture stays empty, so
            ' loading still succeeds.
            System.Console.WriteLine("'" & strImageFilePath & "' is not found.")
            strImageFilePathUri = Nothing
        End If
        If (strImageFilePathUri IsNot Nothing) Then
            picProcedureImage.ImageLocation = strImageFilePathUri
        Else
            picProcedureImage.ImageLocation = Nothing
        End If
        ' The image is loaded synchronously rather than in the background.
        picProcedureImage.WaitOnLoad = True
        picProcedureImage.Visible = True

        '手順イメージ下コントロール類位置決定
        lblOutSwKey.Top = picProcedureImage.Top + picProcedureImage.Height + 8
        ' The label sits 8 pixels below the picture, and the combo shares its top.
        cboOutSwKey.Top = lblOutSwKey.Top
    End Sub

    'OK ボタン押下
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim iOutSwKey As Integer

        '出力切り替えキー設定
        iOutSwKey = cboOutSwKey.SelectedIndex - 1
        ' Selecting item 0 gives -1, which means unset. No selection (index -1) gives -2, which is
        ' clamped back to -1, so only -1..11 is ever stored.
        If (iOutSwKey < -1) Or (12 <= iOutSwKey) Then
            iOutSwKey = -1
        End If
        AppCtlInf.AppOption.Assist.OutputSwitchKey = iOutSwKey

        'フォーム クローズ
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' DialogResult is set before closing so the caller's ShowDialog returns OK.
        Me.Close()
    End Sub

    'キャンセル ボタン押下
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'フォーム クローズ
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Only OK writes back, so closing with Cancel discards the combo change.
        Me.Close()
    End Sub

End Class
