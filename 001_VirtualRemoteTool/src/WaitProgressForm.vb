' Shows a progress dialog whose bar and message the owner sets directly, and records a cancel
' request that the owner polls through IsCancel. It computes no progress itself: ProgressBarValue
' and ProgressBarMax pass straight through to the bar, which starts with a range of 0 to 100. Esc
' is caught in both KeyDown and KeyPress, and Alt+F4 in KeyDown. Each of these only sets the flag,
' and CancelStatus lets the owner clear it again.
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms

Public Class WaitProgressForm

#Region "メンバー変数"
   '''=========================================================================
   ''' <summary>リソースアクセスクラス</summary>
   '''=========================================================================
   Private m_Resources As ResourceAccess = Nothing

   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   Private m_CancelStatus As Boolean
#End Region

#Region "プロパティー(ReadOnly)"
   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   ReadOnly Property IsCancel() As Boolean
      Get
         Return (m_CancelStatus)
      End Get
   End Property
#End Region

#Region "プロパティー(ReadWrite)"

   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   Property CancelStatus() As Boolean
      Get
         ' Reads and writes the same field as IsCancel. The owner can set it back to False to
         ' reuse the form after a cancel.
         Return (m_CancelStatus)
      End Get
      Set(ByVal value As Boolean)
         m_CancelStatus = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>プログレスバー最大値</summary>
   '''=========================================================================
   Property ProgressBarMax() As Integer
      Get
         Return (ProgressBar.Maximum)
      End Get
      Set(ByVal value As Integer)
         ProgressBar.Maximum = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>プログレスバー値</summary>
   '''=========================================================================
   Property ProgressBarValue() As Integer
      Get
         Return (ProgressBar.Value)
      End Get
      Set(ByVal value As Integer)
         ' ProgressBar.Value throws ArgumentOutOfRangeException outside Minimum to Maximum, so the
         ' owner must keep values in range.
         ProgressBar.Value = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>情報メッセージ</summary>
   '''=========================================================================
   Property InfoMsg() As String
      Get
         Return (lblMsg.Text)
      End Get
      Set(ByVal value As String)
         lblMsg.Text = value
         lblMsg.Invalidate()
      End Set
   End Property

#End Region

#Region "コンストラクタ"
   '''=========================================================================
   ''' <summary>
   ''' コンストラクタ
   ''' </summary>
   ''' <remarks></remarks>
   '''=========================================================================
   Public Sub New()

      'リソースアクセス生成
      m_Resources = New ResourceAccess("VirtualRemoteTool")

      'この呼び出しは、Windows フォーム デザイナで必要です。
      InitializeComponent()

      'キャンセルフラグ
      m_CancelStatus = False

      ' The 0 to 100 range lets the owner assign a percentage straight away. ProgressBarMax can
      ' change the upper end.
      ProgressBar.Minimum = 0
      ProgressBar.Maximum = 100
      ProgressBar.Value = 0
   End Sub
#End Region

#Region "画面ロード時処理"
   '''=========================================================================
   ''' <summary>
   ''' 画面ロード時処理
   ''' </summary>
   ''' <remarks></remarks>
   '''=========================================================================
   Private Sub WaitProgressForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
      'フォントの設定
      Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
      CommonLib.FormFontInit(Me, font)
      '親の中央に表示
      Me.StartPosition = FormStartPosition.Manual
      ' The form must be shown with an owner, because Me.Owner is Nothing otherwise and this line
      ' throws.
      CommonLib.FormCenteringPoint(Me, Me.Owner.Location)
   End Sub

   '''=========================================================================
   ''' <summary>
   ''' キーダウン時処理
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   '''=========================================================================
   Private Sub WaitProgressForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      ' Esc here, and Alt+F4 below, only raise the cancel flag; closing the dialog is left to the
      ' owner.
      If e.KeyCode = Keys.Escape Then
         'キーダウン判定[Esc]
         If Not (IsCancel) Then
            'キャンセル中でない場合
            'キャンセル
            CancelStatus = True
         End If
         'キーのイベントフラグオンにしないと通らない
         e.Handled = True

      ElseIf ((e.Modifiers And Keys.Alt) = Keys.Alt) AndAlso (e.KeyCode = Keys.F4) Then
         'キーダウン判定[Alt-F4]
         'キーのイベントフラグオンにしないと通らない
         e.Handled = True

         ' The IsCancel check turns repeat presses into no-ops, so these handlers only ever move
         ' the flag from False to True.
         If Not (IsCancel) Then
            'キャンセル中でない場合
            'キャンセル
            CancelStatus = True
         End If

      End If
   End Sub

   '''=============================================================================
   ''' <summary>
   ''' キープレス判定[Esc]
   ''' </summary>
   ''' <param name="sender">イベント発生元</param>
   ''' <param name="e">イベント パラメータ</param>
   '''=============================================================================
   Private Sub WaitProgressForm_KeyPress(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
      ' Chr(27) is the Escape character. Catching it in KeyPress as well as KeyDown lets Esc
      ' cancel through either event.
      If e.KeyChar = Chr(27) Then
         If Not (IsCancel) Then
            'キャンセル中でない場合
            'キャンセル
            CancelStatus = True
         End If
         e.Handled = True
      End If
   End Sub

#End Region

End Class
