''' <summary>
''' Dialog that shows the assist setting as an inverted checkbox and writes each change back to the
''' UseAssist property. Before showing the form, the caller sets UseAssist. On load, the value
''' becomes the checkbox state: the box is ticked when assist is not used. Every toggle then stores
''' the opposite status, so the property holds the latest choice when the form closes. The form
''' needs an Owner, because loading centres it on the owner's location.
''' </summary>
Public Class AssistExitConfForm

    ' AssistExitConfFormで使用するため、使用・不使用がチェックボックスで表現できるように
    ' 使用、不使用の状態とチェックボックスの状態を逆にしている。
    Private m_UseAssist As OptionSetting.UseAssistStatus
    Public Property UseAssist() As OptionSetting.UseAssistStatus
        Get
            Return m_UseAssist
        End Get
        Set(ByVal Value As OptionSetting.UseAssistStatus)
            m_UseAssist = Value
        End Set
    End Property

    ' リソース管理
    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()
        MyBase.New()

        ' リソース管理の初期化
        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub AssistExitConfForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' --- 共通設定
        Dim updateFont As New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
        ' The font size resource is parsed with Single.Parse, so a non-numeric size string throws
        ' here before any layout is done.
        CommonLib.FormFontInit(Me, updateFont)
        Me.StartPosition = FormStartPosition.Manual
        ' Manual start position is required so the computed point is not replaced by the default
        ' placement; Owner must not be Nothing.
        CommonLib.FormCenteringPoint(Me, Owner.Location)

        ' ----  使用状況をパネルから取得
        If UseAssist = OptionSetting.UseAssistStatus.Used Then
            ' Only Used leaves the box clear; any other status ticks it, and that tick fires
            ' CheckedChanged, which normalises UseAssist to NotUsed.
            chkAssistFunc.Checked = False
        Else
            chkAssistFunc.Checked = True
        End If

        ' --- 初期フォーカス設定
        Me.ActiveControl = Me.btnCancel

    End Sub

    Private Sub chkAssistFunc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAssistFunc.CheckedChanged
        ' アシスト機能選択を戻す
        If chkAssistFunc.CheckState = CheckState.Checked Then
            ' A ticked box means the assist is switched off, matching the inverted mapping used on
            ' load.
            UseAssist = OptionSetting.UseAssistStatus.NotUsed
        Else
            UseAssist = OptionSetting.UseAssistStatus.Used
        End If

    End Sub
End Class
