' Provides a dialog for editing a device's LAN connection target, either as an IP address typed
' into four segment boxes or as a host name, plus a port. The caller assigns Device before the
' form loads, and the Load handler copies its values into the controls. While the user types, the
' key and text handlers on the segment boxes move focus between segments and keep only digits. OK
' and AutoSearch validate through IsEffectiveLanParam, write the chosen mode, address, host and
' port back into Device, and record UserAction. Cancel records Close only, and the caller reads
' Device and UserAction once the form has closed.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Text.RegularExpressions

Public Class CommSetLanForm

    Private Const MaxHostNameLength As Integer = 32     ' ホスト名最大文字数
    Private Const MaxLANPortValue As Integer = 65535   ' ポートの最大値
    ''' <summary>
    ''' The handlers read from and write to this object through the Device property, so the caller's
    ''' settings come back in it after OK or AutoSearch.
    ''' </summary>
    Private m_Device As DeviceSetting       ' 接続先デバイス設定情報
    ''' <summary>
    ''' Tells the caller which button ended the dialog; it starts as Close and only the three button
    ''' handlers change it.
    ''' </summary>
    Private m_UserAction As UserActionValue 'ユーザー動作
    ''' <summary>
    ''' Resource reader for font settings and message texts; it is created in the constructor, so
    ''' Load and the validation messages can use it.
    ''' </summary>
    Private m_Resources As ResourceAccess = Nothing

    ''' <summary>
    ''' OK sets ReConnect, Cancel sets Close and AutoSearch sets AutoSearch; closing the window any
    ''' other way leaves the Close set in the constructor.
    ''' </summary>
    Public Enum UserActionValue
        ReConnect
        Close
        AutoSearch
    End Enum

    ''' <summary>
    ''' 接続先デバイス設定情報
    ''' </summary>
    Public Property Device() As DeviceSetting
        Get
            Device = m_Device
        End Get
        Set(ByVal value As DeviceSetting)
            m_Device = value
        End Set
    End Property

    ''' <summary>
    ''' ユーザー動作
    ''' </summary>
    Public Property UserAction() As UserActionValue
        Get
            UserAction = m_UserAction
        End Get
        Set(ByVal value As UserActionValue)
            m_UserAction = value
        End Set
    End Property

    ''' <summary>
    ''' インスタンスを生成する際、必要な初期設定を行います
    ''' </summary>
    Public Sub New()

        ' Created before InitializeComponent so that every later event handler can read resources.
        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_Device = New DeviceSetting
        ' Default result, so a window closed without pressing a button reports Close to the
        ' caller.
        m_UserAction = UserActionValue.Close

    End Sub

    ''' <summary>
    ''' フォームロード時に実行されます。
    ''' </summary>
    Private Sub CommSetLan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '-- フォントを設定
        Dim basicizedFont As New Font(m_Resources.GetString("CommonFontName"), _
                Single.Parse(m_Resources.GetString("CommonFontSize")), _
                FontStyle.Regular)
        ' The font comes from the "CommonFontName" and "CommonFontSize" resources, and the size
        ' text must parse as a Single.
        FormFontInit(Me, basicizedFont)                                             ' フォームサイズ設定

        '-- 表示位置の設定
        StartPosition = FormStartPosition.Manual                                    ' フォーム自動配置機能OFF
        FormCenteringPoint(Me, Owner.Location)                                      ' フォームを親フォームに対してセンター配置する


        '-- 選択タイプによる項目の有効化・無効化切り替え
        If (Device.LanType = DeviceSetting.LanSelType.IPAddress) Then               ' IPアドレス選択時
            optLANModeIP.Checked = True
        Else                                                                        ' ホスト名選択時
            optLANModeHost.Checked = True
        End If

        '-- LAN接続に関するパラメータ設定
        If Not (Device.LanIpAddress Is Nothing) Then                                ' ＩＰアドレス設定が存在する時
            Dim ip As String = Device.LanIpAddress
            Dim sArray() As String
            sArray = Split(ip, ".")
            edtLANIP0.Text = sArray(0)
            edtLANIP1.Text = sArray(1)
            edtLANIP2.Text = sArray(2)
            edtLANIP3.Text = sArray(3)
        Else                                                                        ' ＩＰアドレス設定が存在しないとき
            ' With no stored address, all four segment boxes show empty.
            edtLANIP0.Text = Nothing
            edtLANIP1.Text = Nothing
            edtLANIP2.Text = Nothing
            edtLANIP3.Text = Nothing
        End If
        edtLANHost.Text = Device.LanHost                                            ' ホスト名
        edtLANPort.Text = Device.LanPort                                            ' ポート

    End Sub

    ''' <summary>
    ''' IP通信選択時においてIP Address列の色を変更する
    ''' </summary>
    Private Sub optLANModeIP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optLANModeIP.CheckedChanged
        ' CheckedChanged fires both when this button is checked and when it is unchecked, so
        ' switching between IP and host mode always re-enables the matching inputs, and the False
        ' argument keeps the normal background.
        Call IPAddressSetErrorBGColor(False)
    End Sub

    ''' <summary>
    ''' Address一部分の入力において特定キー入力時の動作
    ''' </summary>
    Private Sub edtLANIP_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles edtLANIP3.KeyDown, edtLANIP2.KeyDown, edtLANIP1.KeyDown, edtLANIP0.KeyDown
        ' Maps the sender to a segment index 0 to 3; any box other than the first three counts as
        ' the last one, index 3.
        Dim ipnumber As Integer
        If sender.Equals(edtLANIP0) Then
            ipnumber = 0
        ElseIf sender.Equals(edtLANIP1) Then
            ipnumber = 1
        ElseIf sender.Equals(edtLANIP2) Then
            ipnumber = 2
        Else
            ipnumber = 3
        End If

        Dim edt As TextBox = CType(sender, TextBox)

        '-- 押されたキーに応じて処理の分岐
        Select Case e.KeyCode
            ' Arrow keys cross into the neighbouring segment only at the box edge;
            ' SelectNextControl follows tab order, so the four boxes must be consecutive in it.
            Case Keys.Up, Keys.Left                                         ' カーソルキー
                If (edt.SelectionStart = 0) And (edt.SelectionLength = 0) Then      ' カーソルがコントロール先頭にある時
                    If (ipnumber <> 0) Then                                         ' 左端のコントロールでない時
                        Call Me.SelectNextControl(edt, False, True, True, True)     ' 前のコントロールに移動
                    End If
                End If
            Case Keys.Down, Keys.Right                                      ' カーソルキー
                If (edt.SelectionStart = edt.Text.Length) Then                      ' カーソルがコントロール末端にある時
                    If (ipnumber <> 3) Then                                         ' 右端のコントロールでない時
                        Call Me.SelectNextControl(edt, True, True, True, True)      ' 次のコントロールに移動
                    End If
                End If
            ' The dot is handled here by key code because KeyPress rejects its character; it jumps
            ' to the next segment only after at least one digit, without a selection, and never
            ' from the last box.
            Case Keys.Decimal, Keys.OemPeriod                               ' 「.」キー
                If (edt.SelectionStart > 0) Then                                    ' カーソルがコントロール先頭でない時
                    If (edt.SelectionLength = 0) Then                               ' 文字列を選択していない時
                        If (ipnumber <> 3) Then                                     ' 右端のコントロールでない時
                            Call Me.SelectNextControl(edt, True, True, True, True)  ' 次のコントロールに移動
                            ' Focus has moved, so the new active control is taken as the next
                            ' segment box, and selecting its text lets new digits replace it.
                            edt = CType(Me.ActiveControl, TextBox)
                            edt.SelectionStart = 0                                  ' 文字列を頭から
                            edt.SelectionLength = 4                                 ' 全部選択する
                        End If
                    End If
                End If
            ' Backspace at the start of segments 1 to 3 moves to the previous box with the caret
            ' at its end, so the next Backspace deletes that box's last digit.
            Case Keys.Back
                If (ipnumber > 0) Then                                              ' 最左コントロールでない時
                    If (edt.SelectionStart = 0) Then                                ' カーソルがコントロール先頭にある時
                        Call Me.SelectNextControl(edt, False, True, True, True)     ' 前のコントロールに移動
                        edt = CType(Me.ActiveControl, TextBox)
                        edt.SelectionStart = edt.Text.Length
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' IPAddress一部分の入力においてキー入力時のチェックを行う
    ''' </summary>
    Private Sub edtLANIP_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles edtLANIP3.KeyPress, edtLANIP2.KeyPress, edtLANIP1.KeyPress, edtLANIP0.KeyPress
        ' Same segment index mapping as in the KeyDown handler, here used to decide whether a
        ' typed character should advance focus.
        Dim ipnumber As Integer
        If sender.Equals(edtLANIP0) Then
            ipnumber = 0
        ElseIf sender.Equals(edtLANIP1) Then
            ipnumber = 1
        ElseIf sender.Equals(edtLANIP2) Then
            ipnumber = 2
        Else
            ipnumber = 3
        End If

        '-- キー入力が有効な場合の処理
        If IPAddressInputKeyCheck(CType(AscW(e.KeyChar), Keys)) = True Then
            '-- カーソルの移動
            Dim moveTargetIpNumber As Integer = ipnumber
            ' Only characters that pass IPAddressInputKeyCheck get here: digits, Backspace or
            ' Enter.
            Dim edt As TextBox = CType(sender, TextBox)
            ' Enter advances to the next segment except from the last box, where the index stays
            ' the same and focus does not move.
            If (e.KeyChar = ChrW(Keys.Return)) Then                                 ' 押されたキー（KeyChar）が[Enter]キーの時
                If (moveTargetIpNumber <> 3) Then                                   ' 右端のコントロールでない時
                    moveTargetIpNumber = moveTargetIpNumber + 1
                End If
            End If

            ' KeyPress runs before the character is inserted, so a length of 2 with no selection
            ' means this digit is the third; e.g. with "19" in the box, typing "2" moves focus on.
            If ((e.KeyChar >= "0"c) And (e.KeyChar <= "9"c)) Then                   ' 押されたキー（KeyChar）が[0]～[9]の時
                If ((edt.SelectionLength = 0) And (edt.Text.Length = 2)) Then       ' 文字列が選択されていないかつ3文字目の入力の時
                    moveTargetIpNumber = moveTargetIpNumber + 1
                End If
            End If

            ' The move happens only when the target index went past the current one; the new box's
            ' text is selected so typing replaces it.
            If (moveTargetIpNumber > ipnumber) Then                                 ' 次のコントロールへ移動する時
                Call Me.SelectNextControl(edt, True, True, True, True)              ' 次のコントロールに移動
                edt = CType(Me.ActiveControl, TextBox)
                edt.SelectionStart = 0                                              ' 文字列を頭から
                edt.SelectionLength = 4                                             ' 全部選択する
            End If
        Else    '-- キー入力が無効な場合の処理
            ' Marking the character handled stops it from being inserted, so letters and the dot
            ' never reach the box through typing.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' IPAddressにおいて連続入力を行った際の制限を行う
    ''' </summary>
    Private Sub edtLANIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edtLANIP3.TextChanged, edtLANIP2.TextChanged, edtLANIP1.TextChanged, edtLANIP0.TextChanged
        ' Typed characters are already filtered, so this trimming mainly catches text that arrives
        ' in other ways, such as pasting.
        Call edtLANIP_TextChangedSub(sender, e)
    End Sub
    Private Sub edtLANPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edtLANPort.KeyPress
        '-- キー入力が無効な場合の処理
        If IPAddressInputKeyCheck(CType(AscW(e.KeyChar), Keys)) <> True Then e.Handled = True
    End Sub
    Private Sub edtLANPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edtLANPort.TextChanged
        ' Reuses the segment trimming, so pasted port text is also cut at its first non-digit.
        Call edtLANIP_TextChangedSub(sender, e)
    End Sub

    ''' <summary>
    ''' AutoSearchボタンを押した時の動作
    ''' </summary>
    Private Sub btnAutoSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSearch.Click

        ' Validation here allows blanks, so an empty host name or four empty segments pass, but
        ' the port must still be a whole number from 0 to 65535.
        If (IsEffectiveLanParam(True, True) = False) Then Exit Sub                  ' パラメータに問題があるときは動作を中断する

        '-- 選択タイプにより処理を分岐
        If optLANModeHost.Checked = True Then                                       ' ホスト名が選択されている時
            Device.LanType = DeviceSetting.LanSelType.HostName                      ' ホスト名選択とする
            Device.LanIpAddress = Nothing                                           ' IPアドレス文字列をクリア
            Device.LanHost = edtLANHost.Text                                        ' ホスト名設定

        Else                                                                        ' IPアドレスが選択されている時
            Device.LanType = DeviceSetting.LanSelType.IPAddress                     ' IPアドレス選択とする
            ' With all four segments empty the address is stored as Nothing instead of "...",
            ' matching the blank case that validation let through.
            If edtLANIP0.Text = Nothing And edtLANIP1.Text = Nothing And _
               edtLANIP2.Text = Nothing And edtLANIP3.Text = Nothing Then
                Device.LanIpAddress = Nothing
            Else                                                                    ' IPAddressをセット
                Device.LanIpAddress = String.Format("{0}.{1}.{2}.{3}", _
                edtLANIP0.Text, edtLANIP1.Text, _
                edtLANIP2.Text, edtLANIP3.Text)                     ' IPアドレス文字列設定
            End If
            Device.LanHost = Nothing                                                ' ホスト名文字列をクリア
        End If

        ' Stored as the box text; validation has already checked that it parses in range.
        Device.LanPort = edtLANPort.Text                                            ' ポート値設定
        UserAction = UserActionValue.AutoSearch                                     ' 自動検索指定
        Me.Close()                                                                  ' 画面を閉じる

    End Sub

    ''' <summary>
    ''' OKボタンを押した時の動作
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' OK validates without blank permission, so a host name or all four segments must be
        ' filled in.
        If (IsEffectiveLanParam(True) = False) Then Exit Sub                        ' パラメータに問題があるときは動作を中断する

        '-- 選択タイプにより処理を分岐
        If optLANModeHost.Checked = True Then                                       ' ホスト名が選択されている時
            Device.LanType = DeviceSetting.LanSelType.HostName                      ' ホスト名選択とする
            Device.LanIpAddress = Nothing                                           ' IPアドレス文字列をクリア
            Device.LanHost = edtLANHost.Text                                        ' ホスト名設定
        Else                                                                        ' IPアドレスが選択されている時
            Device.LanType = DeviceSetting.LanSelType.IPAddress                     ' IPアドレス選択とする
            Device.LanIpAddress = String.Format("{0}.{1}.{2}.{3}", _
                edtLANIP0.Text, edtLANIP1.Text, _
                edtLANIP2.Text, edtLANIP3.Text)                     ' IPアドレス文字列設定
            Device.LanHost = Nothing                                                ' ホスト名文字列をクリア
        End If
        Device.LanPort = edtLANPort.Text                                            ' ポート値設定
        ' Set before Close, so the caller sees ReConnect once the form has closed.
        UserAction = UserActionValue.ReConnect                                      ' 再接続(OK)実行
        Me.Close()                                                                  ' 画面を閉じる
    End Sub

    ''' <summary>
    ''' Cancelボタンを押した時の動作
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Device is left untouched, so the caller keeps the settings it passed in.
        UserAction = UserActionValue.Close                                          ' 閉じる（Cancel）
        Me.Close()                                                                  ' 画面を閉じる
    End Sub

    ''' <summary>
    ''' IPAddress表示部のエラー表示色設定/解除
    ''' </summary>
    Private Sub IPAddressSetErrorBGColor(ByVal IsError As Boolean)
        ' The IP inputs and the host input are switched on and off as a pair, so only the field
        ' that belongs to the selected mode is enabled and reachable with Tab.
        If optLANModeIP.Checked = True Then                                         ' IPアドレスが選択されている時
            ' IsError only colours the address area while IP mode is selected; host mode always
            ' uses the neutral Control colour.
            picIpInp.BackColor = IIf(IsError, Color.Red, SystemColors.Window)
            lblLANIP0.BackColor = IIf(IsError, Color.Red, SystemColors.Window)
            lblLANIP1.BackColor = IIf(IsError, Color.Red, SystemColors.Window)
            lblLANIP2.BackColor = IIf(IsError, Color.Red, SystemColors.Window)
            edtLANIP0.Enabled = True                                                ' IPAddress有効
            edtLANIP1.Enabled = True
            edtLANIP2.Enabled = True
            edtLANIP3.Enabled = True
            edtLANIP0.TabStop = True
            edtLANIP1.TabStop = True
            edtLANIP2.TabStop = True
            edtLANIP3.TabStop = True
            edtLANHost.Enabled = False                                              ' HostName無効
            edtLANHost.TabStop = False
        Else                                                                        ' ホスト名が選択されている時
            ' Host mode greys out the address area and disables its four boxes.
            picIpInp.BackColor = SystemColors.Control
            lblLANIP0.BackColor = SystemColors.Control
            lblLANIP1.BackColor = SystemColors.Control
            lblLANIP2.BackColor = SystemColors.Control
            edtLANIP0.Enabled = False                                               ' IPAddress無効
            edtLANIP1.Enabled = False
            edtLANIP2.Enabled = False
            edtLANIP3.Enabled = False
            edtLANIP0.TabStop = False
            edtLANIP1.TabStop = False
            edtLANIP2.TabStop = False
            edtLANIP3.TabStop = False
            edtLANHost.Enabled = True                                               ' HostName有効
            edtLANHost.TabStop = True
        End If
    End Sub

    ''' <summary>
    ''' IPAddressのキー入力のチェック
    ''' </summary>
    Private Function IPAddressInputKeyCheck(ByVal KeyChar As Keys) As Boolean
        ' キー入力チェック
        Select Case KeyChar
            ' Keys.D0 to Keys.D9 share their codes with the characters "0" to "9", which is why
            ' the character code from KeyPress is compared against them.
            Case Keys.D0 To Keys.D9                         ' [0]～[9]キー
                IPAddressInputKeyCheck = True
            ' KeyPress gives characters, not keys: the codes of the cursor and "." keys are those of
            ' characters such as "%" or "n", so only BackSpace and Enter pass besides the digits.
            Case Keys.Back, Keys.Return                     ' BackSpace, Enterキー
                IPAddressInputKeyCheck = True
            Case Else                                       ' それ以外
                ' Everything else is rejected, and the KeyPress handlers then mark it handled.
                IPAddressInputKeyCheck = False
        End Select
    End Function

    ''' <summary>
    ''' 入力文字列から数字以外の文字以降を削除する
    ''' </summary>
    Private Sub edtLANIP_TextChangedSub(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps only the digits before the first non-digit character, e.g. "12a4" becomes "12".
        Dim edt As TextBox = CType(sender, TextBox)
        '-- ０～９以外の文字があった場合削除
        For idx As Integer = 0 To edt.Text.Length - 1
            Dim target As String = edt.Text.Substring(idx, 1)   ' 判定対象文字
            ' The pattern only matches ASCII 0 to 9, so other digit characters are also removed.
            Dim chk As Boolean = Regex.IsMatch(target, "^[0-9]+$")
            If (chk = False) Then                               ' 判定結果が正しくない時
                ' Setting Text raises TextChanged again, but the shortened text holds only digits,
                ' so that second pass changes nothing; Exit For stops the loop, whose bound was
                ' taken from the old length.
                edt.Text = edt.Text.Remove(idx)                 ' その文字以降を削除
                edt.SelectionStart = edt.Text.Length            ' カーソルを末尾に移動
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' ユーザー設定LAN入力パラメーター有効判定
    ''' </summary>
    ''' <param name="ShowErrMsg">エラーが検出されたときリソースに登録してあるメッセージを表示する場合はtrue</param>
    ''' <param name="BlankPermission">値がブランク時許可する場合true</param>
    ''' <returns>エラーの時false/エラー無しtrue</returns>
    Private Function IsEffectiveLanParam(ByVal ShowErrMsg As Boolean, Optional ByVal BlankPermission As Boolean = False) As Boolean

        ' Holds the resource message of the first check that fails; the port is checked only when
        ' the address or host check passes.
        Dim errmsg As String = Nothing
        Dim IsEffective As Boolean

        If optLANModeHost.Checked = True Then                                       ' ホスト名が選択されている時
            IsEffective = IsEffectiveHostName(edtLANHost.Text, BlankPermission)
            If (IsEffective = False) Then                                           ' エラーの時
                errmsg = m_Resources.GetString("EditSettingMsgErrorHostNameMessage")
            End If
        Else                                                                        ' IPアドレスが選択されている時
            ' BlankPermission applies to the address or host check only; the port check below has
            ' no blank option.
            IsEffective = IsEffectiveIPAddress(edtLANIP0.Text, edtLANIP1.Text, _
                                               edtLANIP2.Text, edtLANIP3.Text, _
                                               BlankPermission)
            If (IsEffective = False) Then                                           ' エラーの時
                errmsg = m_Resources.GetString("EditSettingMsgErrorIPAddressMessage")
            End If
        End If

        If (IsEffective = True) Then                                                ' 入力がOKの時
            IsEffective = IsEffectivePort(edtLANPort.Text)                          ' ポート確認
            If (IsEffective = False) Then                                           ' エラーの時
                errmsg = m_Resources.GetString("EditSettingMsgErrorPortMessage")
            End If
        End If

        If (IsEffective = False) Then                                               ' 入力がNGの時
            If (ShowErrMsg = True) Then
                ' When no specific message was set, the generic input error message is shown
                ' instead.
                If (errmsg Is Nothing) Then                                         ' 詳細不明
                    errmsg = m_Resources.GetString("EditSettingMsgErrorInputMessage")
                End If
                Dim msg As String = m_Resources.GetString("CommonAppName")
                System.Windows.Forms.MessageBox.Show(errmsg, msg, _
                                                     System.Windows.Forms.MessageBoxButtons.OK, _
                                                     System.Windows.Forms.MessageBoxIcon.Error)

            End If
        End If

        ' The result is returned whether or not a message was shown, and callers stop on False.
        IsEffectiveLanParam = IsEffective                                           ' 判定結果を返す

    End Function

    ''' <summary>
    ''' IPAddress値有効判定
    ''' </summary>
    ''' <param name="chkip1">入力値１</param>
    ''' <param name="chkip2">入力値２</param>
    ''' <param name="chkip3">入力値３</param>
    ''' <param name="chkip4">入力値４</param>
    ''' <param name="BlankPermission">全てブランクのとき許可はtrue</param>
    ''' <returns>有効の時true</returns>
    Private Function IsEffectiveIPAddress(ByVal chkip1 As String, ByVal chkip2 As String, ByVal chkip3 As String, _
                                          ByVal chkip4 As String, ByVal BlankPermission As Boolean) As Boolean

        Dim IsEffective As Boolean = True

        ' Built before the blank test because the joined dotted form is what Device.IsIpAddress
        ' checks at the end.
        Dim chkval As String = String.Format("{0}.{1}.{2}.{3}", _
                                              chkip1, chkip2, _
                                              chkip3, chkip4)

        Dim strIpaddress(3) As String
        Dim valIpaddress(3) As Integer

        ' ブランクＯＫで全てブランクの時
        If (BlankPermission = True) And (chkip1 = Nothing) And _
            (chkip2 = Nothing) And (chkip3 = Nothing) And _
            (chkip4 = Nothing) Then
            ' Only the case where all four segments are empty is let through; one empty segment
            ' among filled ones still fails in the loop below.
            Return IsEffective
        End If

        strIpaddress(0) = chkip1                            ' IPAddressの分割
        strIpaddress(1) = chkip2
        strIpaddress(2) = chkip3
        strIpaddress(3) = chkip4

        '-- IPAddressの個々の分割されたデータを確認する
        For count As Integer = 0 To 3
            ' Each segment must parse as an integer from 0 to 255; e.g. "192", "168", "0", "300"
            ' fails at index 3, and the loop stops at the first bad segment.
            If Integer.TryParse(strIpaddress(count), valIpaddress(count)) Then
                '--  成功（数値）の時
                If (valIpaddress(count) < 0) Or (valIpaddress(count) > 255) Then
                    IsEffective = False                     ' 入力がNGの時
                End If
            Else
                IsEffective = False                         ' 入力がNGの時
            End If
            If (IsEffective = False) Then                   ' 入力がNGの時
                Exit For
            End If
        Next
        '-- IPAddress全体の有効性を確認する
        If (IsEffective = True) Then                        ' 入力がOKの時
            ' The per-segment range check is followed by a whole-address check in
            ' Device.IsIpAddress on the joined string.
            IsEffective = Me.Device.IsIpAddress(chkval)     ' 無効な値が入力されていないことをチェック
        End If

        Return IsEffective                                  ' 判定結果を返す
    End Function

    ''' <summary>
    ''' Host名有効判定
    ''' </summary>
    ''' <param name="chkval">入力値</param>
    ''' <param name="BlankPermission">ブランクの場合許可はtrue</param>
    ''' <returns>有効の時true</returns>
    Private Function IsEffectiveHostName(ByVal chkval As String, ByVal BlankPermission As Boolean) As Boolean
        Dim IsEffective As Boolean = True
        ' An empty name passes only with blank permission; otherwise the length must be 1 to
        ' MaxHostNameLength, so a 33-character name fails.
        If (BlankPermission = True) And (chkval.Length = 0) Then                    ' ブランクＯＫでブランク時
            IsEffective = True
        ElseIf (chkval.Length = 0) Or (chkval.Length > MaxHostNameLength) Then      ' ブランク時または文字数制限を超える時
            IsEffective = False                      ' 入力がNGの時
        End If
    
        Return IsEffective
    End Function

    ''' <summary>
    ''' Port名有効判定
    ''' </summary>
    ''' <param name="chkval">入力値</param>
    ''' <returns>有効の時true</returns>
    Private Function IsEffectivePort(ByVal chkval As String) As Boolean
        Dim flag As Boolean
        Dim ret As Integer
        Dim IsEffective As Boolean = True
        ' Empty or non-numeric text fails TryParse and so is invalid.
        flag = Integer.TryParse(chkval, ret)             ' 整数であるかを確認する。

        '-- 値が整数でない、
        '-- または数値の範囲ではない時、無効と判断する。
        If flag = True Then
            ' Accepts 0 to 65535 inclusive; e.g. "65535" passes and "65536" fails.
            If (ret < 0) Or (ret > MaxLANPortValue) Then
                IsEffective = False             ' 入力がNGの時
            End If
        Else
            IsEffective = False                 ' 入力がNGの時
        End If
        Return IsEffective
    End Function

End Class
