' Lets the user create, change or delete a password tied to a request code, then passes the
' entered values back through the VRTUserAction event. ChangePasswordStatus stores the status and
' request code and picks the mode. No password always means new mode. With Update False, a set
' password always means edit mode; with Update True, a set password only moves new mode to edit
' and otherwise keeps the user's edit or delete choice. UpdateViewObject redraws the controls from
' SettingsMode, and every mode change, including the radio clicks, goes through it and clears all
' three password boxes. Each keystroke is filtered to ASCII letters and digits, and OK checks the
' input for the current mode before copying the boxes into the properties and raising the event.
Option Strict On
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports System.Text
Imports System.Text.RegularExpressions

Public Class LogoPasswordSettingsForm

#Region "定数定義"

#End Region

#Region "列挙体定義"

    ''' <summary>
    ''' These values decide which inputs UpdateViewObject enables; NewPassword is the constructor's
    ''' default.
    ''' </summary>
    Enum SettingsModeValue As Integer
        NewPassword = 0
        EditPassword = 1
        DeletePassword = 2
    End Enum

#End Region

#Region "イベント定義"

    ''' <summary>
    ''' Raised only from the OK handler, after its checks pass, with LogoPasswordSettingsExecute as
    ''' the action; Cancel closes without raising it.
    ''' </summary>
    Public Event VRTUserAction As VRTUserActionDelegate
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)

#End Region

#Region "プロパティ定義"

    Public Property PasswordStatus() As Boolean
        Set(ByVal Value As Boolean)
            m_PasswordStatus = Value
        End Set
        Get
            Return m_PasswordStatus
        End Get
    End Property

    ''' <summary>
    ''' Holds the code without hyphens; UpdateViewObject only formats a copy for display, so callers
    ''' get back exactly what they set.
    ''' </summary>
    Public Property RequestCode() As String
        Set(ByVal Value As String)
            m_RequestCode = Value
        End Set
        Get
            Return m_RequestCode
        End Get
    End Property

    ''' <summary>
    ''' Setting this alone does not refresh the controls; the form's own code always follows it with
    ''' UpdateViewObject.
    ''' </summary>
    Public Property SettingsMode() As SettingsModeValue
        Set(ByVal Value As SettingsModeValue)
            m_SettingsMode = Value
        End Set
        Get
            Return m_SettingsMode
        End Get
    End Property

    ''' <summary>
    ''' These three stay Nothing until OK passes its checks, then hold the box texts; in delete mode
    ''' the new and confirmation values are the disabled boxes' cleared, empty text.
    ''' </summary>
    Public Property NowPassword() As String
        Set(ByVal Value As String)
            m_NowPassword = Value
        End Set
        Get
            Return m_NowPassword
        End Get
    End Property

    Public Property NewPassword() As String
        Set(ByVal Value As String)
            m_NewPassword = Value
        End Set
        Get
            Return m_NewPassword
        End Get
    End Property

    Public Property CnfPassword() As String
        Set(ByVal Value As String)
            m_CnfPassword = Value
        End Set
        Get
            Return m_CnfPassword
        End Get
    End Property

#End Region

#Region "メンバー変数定義"

    Dim m_PasswordStatus As Boolean
    Dim m_RequestCode As String

    Dim m_SettingsMode As SettingsModeValue

    Dim m_NowPassword As String = Nothing
    Dim m_NewPassword As String = Nothing
    Dim m_CnfPassword As String = Nothing

    ''' <summary>
    ''' Created in the constructor before InitializeComponent and read for the font, the app name
    ''' and the message text.
    ''' </summary>
    Dim m_Resources As ResourceAccess = Nothing

#End Region

#Region "パブリックメソッド定義"

#End Region

#Region "プライベートメソッド定義"

    '------------------------------------------------------------------------------------
    '   機能：コンストラクタ
    '   備考：
    '------------------------------------------------------------------------------------
    Sub New()

        '----------------------------------------
        ' フォーム初期処理
        '----------------------------------------
        ' ローカルプロジェクトリソースアクセス
        m_Resources = New ResourceAccess("VirtualRemoteTool")

        InitializeComponent()

        ' Resets state so that, unless a caller sets PasswordStatus and RequestCode before the
        ' form loads, Load treats it as having no password and starts in new mode.
        m_PasswordStatus = False
        m_RequestCode = Nothing

        m_SettingsMode = SettingsModeValue.NewPassword

        m_NowPassword = Nothing
        m_NewPassword = Nothing
        m_CnfPassword = Nothing

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：フォームロード
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub LogoPasswordSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Font name and size come from resources; Single.Parse throws if the size text is not a
        ' number in the current culture. Owner must be set before Load because centering reads
        ' Owner.Location, and the closing ChangePasswordStatus call with Update False picks the
        ' mode from PasswordStatus alone.
        Dim CommonFont As Font = New System.Drawing.Font(m_Resources.GetString("CommonFontName"), _
                                        Single.Parse(m_Resources.GetString("CommonFontSize")), _
                                        CType(0, System.Drawing.FontStyle))

        ' フォント設定
        CommonLib.FormFontInit(Me, CommonFont)

        ' スタートポジション設定(手動)
        Me.StartPosition = FormStartPosition.Manual

        ' フォーム表示中央位置設定
        CommonLib.FormCenteringPoint(Me, Owner.Location)

        ' パスワード設定状態初期化
        ChangePasswordStatus(PasswordStatus, RequestCode, False)

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：パスワード設定状態変更
    '   備考：
    '------------------------------------------------------------------------------------
    Public Sub ChangePasswordStatus(ByVal PasswordSts As Boolean, ByVal RequestCd As String, ByVal Update As Boolean)

        ' パスワード状態設定
        PasswordStatus = PasswordSts

        ' リクエストコード設定
        RequestCode = RequestCd

        ' 画面更新指定の場合
        If Update = True Then

            ' パスワードが設定されていない場合
            If PasswordStatus = False Then

                ' 動作モードが新規の場合
                SettingsMode = SettingsModeValue.NewPassword
            ElseIf SettingsMode = SettingsModeValue.NewPassword Then

                ' 動作モードが編集の場合
                SettingsMode = SettingsModeValue.EditPassword
            End If
        Else

            ' パスワードが設定されていない場合
            If PasswordStatus = False Then

                ' 動作モードが新規の場合
                SettingsMode = SettingsModeValue.NewPassword
            Else

                ' 動作モードが編集の場合
                SettingsMode = SettingsModeValue.EditPassword
            End If
        End If

        ' 表示オブジェクトの更新
        UpdateViewObject()

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：表示オブジェクト更新
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub UpdateViewObject()

        ' Stays Nothing when there is no request code, which leaves the label empty.
        Dim StrKeyView As String = Nothing

        ' キーが存在する場合
        If RequestCode IsNot Nothing Then

            ' 表示用キーの作成
            Dim StrKey As String = RequestCode
            ' Cuts four characters at a time while more than four remain, so no trailing hyphen
            ' appears: ABCDEFGHIJ gives ABCD-EFGH-IJ, and an eight-character code gives two groups
            ' with one hyphen.
            While StrKey.Length > 4

                ' ４文字分キー文字列を取得する
                Dim Str4Code As String = StrKey.Substring(0, 4)

                ' ハイフンを挿入する
                StrKeyView = StrKeyView & Str4Code & "-"

                ' 残りの文字列
                StrKey = StrKey.Substring(4, StrKey.Length - 4)
            End While

            ' Appends the last one to four characters; a code of four or fewer characters is shown
            ' unchanged.
            StrKeyView = StrKeyView + StrKey
        End If

        ' リクエストコードの表示
        lblRequestCode.Text = StrKeyView

        ' パスワード入力欄クリア
        txtNowPassword.Text = Nothing
        ' Clearing the boxes fires TextChanged, so CheckPassword runs on empty text and changes
        ' nothing; switching mode always discards typed passwords.
        txtNewPassword.Text = Nothing
        txtCnfPassword.Text = Nothing

        Select Case SettingsMode

            ' In new mode only the new option is enabled, so the user cannot switch to edit or
            ' delete, and the request code and current password are hidden or disabled.
            Case SettingsModeValue.NewPassword

                ' 動作モードの更新
                optNewPassword.Checked = True

                optNewPassword.Enabled = True
                optEdtPassword.Enabled = False
                optDelPassword.Enabled = False

                lblRequestCodeTitle.Enabled = False
                lblRequestCode.Visible = False

                lblNowPassword.Enabled = False
                txtNowPassword.Enabled = False

                lblNewPassword.Enabled = True
                txtNewPassword.Enabled = True

                lblCnfPassword.Enabled = True
                txtCnfPassword.Enabled = True

            ' Edit and delete both disable the new option, so once a password exists the user can
            ' only move between these two.
            Case SettingsModeValue.EditPassword

                ' 動作モードの更新
                optEdtPassword.Checked = True

                optNewPassword.Enabled = False
                optEdtPassword.Enabled = True
                optDelPassword.Enabled = True

                lblRequestCodeTitle.Enabled = True
                lblRequestCode.Visible = True

                lblNowPassword.Enabled = True
                txtNowPassword.Enabled = True

                lblNewPassword.Enabled = True
                txtNewPassword.Enabled = True

                lblCnfPassword.Enabled = True
                txtCnfPassword.Enabled = True

            ' Delete needs just the current password, so the new and confirmation boxes are
            ' disabled.
            Case SettingsModeValue.DeletePassword

                ' 動作モードの更新
                optDelPassword.Checked = True

                optNewPassword.Enabled = False
                optEdtPassword.Enabled = True
                optDelPassword.Enabled = True

                lblRequestCodeTitle.Enabled = True
                lblRequestCode.Visible = True

                lblNowPassword.Enabled = True
                txtNowPassword.Enabled = True

                lblNewPassword.Enabled = False
                txtNewPassword.Enabled = False

                lblCnfPassword.Enabled = False
                txtCnfPassword.Enabled = False

        End Select

        ' Invalidate followed by Update repaints at once instead of waiting for the next paint
        ' message.
        Me.Invalidate()
        Me.Update()

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：新規選択ラジオボタンクリック時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub optNewPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNewPassword.Click

        ' 設定モード新規
        SettingsMode = SettingsModeValue.NewPassword

        ' 表示オブジェクトの更新
        UpdateViewObject()

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：編集選択ラジオボタンクリック時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub optEdtPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optEdtPassword.Click

        ' 設定モード編集
        SettingsMode = SettingsModeValue.EditPassword

        ' 表示オブジェクトの更新
        UpdateViewObject()

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：削除選択ラジオボタンクリック時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub optDelPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDelPassword.Click

        ' 設定モード削除
        SettingsMode = SettingsModeValue.DeletePassword

        ' 表示オブジェクトの更新
        UpdateViewObject()

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：パスワード変更時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub Password_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNowPassword.TextChanged, txtNewPassword.TextChanged, txtCnfPassword.TextChanged

        ' パスワードチェック
        CheckPassword(sender, e)

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：パスワードチェック
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub CheckPassword(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Reg As String

        ' DirectCast throws if the sender is not a TextBox; the handler is wired only to the three
        ' password boxes.
        Dim TextPass As TextBox = DirectCast(sender, TextBox)

        For i = 0 To TextPass.Text.Length - 1

            Reg = TextPass.Text.Substring(i, 1)

            ' Tests one character at a time against ASCII letters and digits, so accented letters,
            ' symbols and spaces all fail.
            If Regex.IsMatch(Reg, "^[0-9a-zA-Z]+$") = False Then

                ' Remove(i) drops everything from the first bad character onward, not just that
                ' character: ab#cd becomes ab. Assigning Text fires TextChanged again, and that
                ' nested pass finds nothing to remove.
                TextPass.Text = TextPass.Text.Remove(i)
                ' Puts the caret at the end, since replacing Text would otherwise move it.
                TextPass.SelectionStart = TextPass.Text.Length

                ' Leaving the loop is required because the For bound was fixed before the text got
                ' shorter, so later Substring calls would run past its end.
                Exit For
            End If

        Next

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：OKボタンクリック時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Set by any failed check; one shared message is shown whatever the reason.
        Dim InputRejected As Boolean = False

        Select Case SettingsMode

            ' In Visual Basic a string equals Nothing when it is empty, so these checks catch
            ' blank boxes. Both boxes blank is rejected; if only one is blank, the mismatch test
            ' rejects it.
            Case SettingsModeValue.NewPassword

                ' パスワードチェック
                If txtCnfPassword.Text = Nothing AndAlso _
                    txtNewPassword.Text = Nothing Then

                    ' パスワードが設定されていない場合はAPIは実行しない
                    InputRejected = True

                ElseIf txtCnfPassword.Text <> txtNewPassword.Text Then

                    ' パスワードの不一致が検出された場合はAPIは実行しない
                    InputRejected = True
                End If

            ' Same checks as new mode, plus the current password must be entered; its value is not
            ' compared with anything here.
            Case SettingsModeValue.EditPassword

                ' パスワードチェック
                If txtNowPassword.Text = Nothing Then

                    ' パスワードチェックNG
                    InputRejected = True

                ElseIf txtCnfPassword.Text = Nothing AndAlso _
                    txtNewPassword.Text = Nothing Then

                    ' パスワードが設定されていない場合はAPIは実行しない
                    InputRejected = True

                ElseIf txtCnfPassword.Text <> txtNewPassword.Text Then

                    ' パスワードの不一致が検出された場合はAPIは実行しない
                    InputRejected = True
                End If

            ' Only the current password is required.
            Case SettingsModeValue.DeletePassword

                ' パスワードチェック
                If txtNowPassword.Text = Nothing Then

                    ' パスワードチェックNG
                    InputRejected = True
                End If

        End Select

        ' パスワードチェックNGの場合
        If InputRejected = True Then

            ' 処理を抜ける
            Dim AppName As String = m_Resources.GetString("CommonAppName")
            Dim AppMessage As String

            ' メッセージ設定
            AppMessage = m_Resources.GetString("RES_12123")

            ' ご指定のパスワードが一致しません
            MessageBox.Show(Me, AppMessage, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Returns before copying the boxes, so the properties keep their previous values, no
            ' event is raised, and the form stays open for another try.
            Exit Sub
        End If

        ' 現在のパスワードを更新する
        NowPassword = txtNowPassword.Text

        ' 新しいパスワードを更新する
        NewPassword = txtNewPassword.Text

        ' 確認用パスワードを更新する
        CnfPassword = txtCnfPassword.Text

        ' The properties are assigned before the event is raised so a handler can read them; the
        ' form is not closed here.
        Dim EventArgs As VRTActionEventArgs = New VRTActionEventArgs

        ' 「依頼者提供ロゴ password」設定実行のアクションを返す
        EventArgs.UserAction = VRTActionEventArgs.Action.LogoPasswordSettingsExecute
        RaiseEvent VRTUserAction(Me, EventArgs)

    End Sub

    '------------------------------------------------------------------------------------
    '   機能：キャンセルボタンクリック時実行
    '   備考：
    '------------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Closes without updating the properties or raising VRTUserAction.
        Me.Close()

    End Sub

#End Region

End Class
