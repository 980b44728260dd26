' Shows progress for a two-stage wait, an open stage and a connect stage, and records a cancel
' request that the owner reads through IsCancel. The owner starts and stops each stage through
' OpenTimer and ConnectTimer. On each tick, a stage counts the call and turns the count into a
' value of at most 99 that rises ever more slowly, and it lengthens its own timer's interval as it
' goes. A third timer, started on Load, adds the two stage values, clamps the sum to the bar's
' Maximum and puts it on the bar. The Cancel button and Alt+F4 handlers only set the flag, and
' acting on it is left to the owner.
Option Strict Off
Option Explicit On 
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The tick handlers and the refresh timer pass data only through m_OpenVal and m_ConnectVal. The
''' owner works through the properties and never touches the bar directly.
''' </summary>
Public Class ConnectForm
   '''=========================================================================
   ''' <summary>リソースアクセスクラス</summary>
   '''=========================================================================
   Private m_Resources As ResourceAccess = Nothing

   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   Private m_CancelStatus As Boolean

   '''=========================================================================
   ''' <summary>オープンプログレスバーカウント</summary>
   '''=========================================================================
   Private m_OpenCnt As Integer
   '''=========================================================================
   ''' <summary>接続プログレスバーカウント</summary>
   '''=========================================================================
   Private m_ConnectCnt As Integer

   '''=========================================================================
   ''' <summary>オープンプログレスバー値</summary>
   '''=========================================================================
   Private m_OpenVal As Integer
   '''=========================================================================
   ''' <summary>接続プログレスバー値</summary>
   '''=========================================================================
   Private m_ConnectVal As Integer

   '''=========================================================================
   ''' <summary>オープンプログレスバー更新インターバル値</summary>
   '''=========================================================================
   Private m_OpenInterval As Integer
   '''=========================================================================
   ''' <summary>接続プログレスバー更新インターバル値</summary>
   '''=========================================================================
   Private m_ConnectInterval As Integer

#Region "プロパティー(ReadOnly)"
   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   ReadOnly Property IsCancel() As Boolean
      Get
         ' Polled by the owner. It becomes True after a Cancel click or Alt+F4, and only the
         ' constructor ever sets it to False.
         Return (m_CancelStatus)
      End Get
   End Property
#End Region

#Region "プロパティー(ReadWrite)"
   '''=========================================================================
   ''' <summary>オープンプログレスバーカウント</summary>
   '''=========================================================================
   Property OpenCnt() As Integer
      Get
         ' Total open-timer ticks so far, from which tmrOpen_Tick derives the open progress.
         ' Setting it back to 0 restarts the open curve, but the timer interval already grown by
         ' earlier ticks stays as it is.
         Return (m_OpenCnt)
      End Get
      Set(ByVal value As Integer)
         m_OpenCnt = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>接続プログレスバーカウント</summary>
   '''=========================================================================
   Property ConnectCnt() As Integer
      Get
         Return (m_ConnectCnt)
      End Get
      Set(ByVal value As Integer)
         m_ConnectCnt = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>オープンプログレスバー値</summary>
   '''=========================================================================
   Property OpenVal() As Integer
      Get
         ' Read by tmrRefresh_Tick as the open stage's share of the bar. A value written here is
         ' overwritten on the next open tick.
         Return (m_OpenVal)
      End Get
      Set(ByVal value As Integer)
         m_OpenVal = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>接続プログレスバー値</summary>
   '''=========================================================================
   Property ConnectVal() As Integer
      Get
         Return (m_ConnectVal)
      End Get
      Set(ByVal value As Integer)
         m_ConnectVal = value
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
         ' Invalidate queues a repaint of the label so the new text is drawn.
         lblMsg.Invalidate()
      End Set
   End Property

   '''=========================================================================
   ''' <summary>プログレスバー最大値</summary>
   '''=========================================================================
   Property PrgBarMaximum() As Integer
      Get
         Return (pbrPrgBar.Maximum)
      End Get
      Set(ByVal value As Integer)
         ' Maximum also sets the stage length OnePass = Maximum \ 4 used by later ticks, and the
         ' clamp applied in tmrRefresh_Tick.
         pbrPrgBar.Maximum = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>オープンタイマ動作状態</summary>
   '''=========================================================================
   Property OpenTimer() As Boolean
      Get
         Return (tmrOpen.Enabled)
      End Get
      Set(ByVal value As Boolean)
         ' Enabling tmrOpen runs tmrOpen_Tick at the timer's current interval, which earlier ticks
         ' may already have lengthened.
         tmrOpen.Enabled = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>接続タイマ動作状態</summary>
   '''=========================================================================
   Property ConnectTimer() As Boolean
      Get
         Return (tmrConnect.Enabled)
      End Get
      Set(ByVal value As Boolean)
         tmrConnect.Enabled = value
      End Set
   End Property

#End Region

#Region "コンストラクタ"
   '''=========================================================================
   ''' <summary>
   ''' コンストラクタ
   ''' </summary>
   '''=========================================================================
   Public Sub New()
      ' The counter, label and timer settings come after InitializeComponent because the controls
      ' exist only once it has run.
      MyBase.New()

      'リソースアクセス生成
      m_Resources = New ResourceAccess("VirtualRemoteTool")

      'この呼び出しは、Windows フォーム デザイナで必要です。
      InitializeComponent()

      '初期値設定
      m_CancelStatus = False

      Me.OpenCnt = 0          'オープンプログレスバーカウント
      Me.ConnectCnt = 0       '接続プログレスバーカウント

      Me.OpenVal = 0          'オープンプログレスバー値
      Me.ConnectVal = 0       '接続プログレスバー値

      ' The label stays empty until the owner sets InfoMsg.
      lblMsg.Text = Nothing   '情報メッセージクリア
      '接続タイマストップ
      tmrConnect.Enabled = False
      'オープンタイマストップ
      tmrOpen.Enabled = False
      'プログレス表示更新タイマストップ
      tmrRefresh.Enabled = False
   End Sub
#End Region

#Region "画面ロード時処理"
   '''=========================================================================
   ''' <summary>
   ''' 画面ロード時処理
   ''' </summary>
   '''=========================================================================
   Private Sub ConnectForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
      'フォントの設定
      Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
      ' CommonFontSize must parse as a Single, or Single.Parse throws and Load fails.
      CommonLib.FormFontInit(Me, font)
      '親の中央に表示
      Me.StartPosition = FormStartPosition.Manual
      ' The form must be shown with an owner. Without one, Me.Owner is Nothing and this line
      ' throws.
      CommonLib.FormCenteringPoint(Me, Me.Owner.Location)
      'キーイベント許可
      Me.KeyPreview = True
      'プログレスバー更新インターバル値設定
      m_OpenInterval = tmrOpen.Interval
      ' The designer intervals are kept as the base that each tick multiplies by the stage number
      ' it reached.
      m_ConnectInterval = tmrConnect.Interval

      'プログレス表示更新タイマスタート
      tmrRefresh.Enabled = True
   End Sub

   '''=========================================================================
   ''' <summary>
   ''' キー処理ディスパッチャ
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   '''=========================================================================
   Private Sub ConnectForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      ' KeyPreview, set above, lets the form see Alt+F4 whichever control has focus. Here the key
      ' becomes a cancel request for the owner.
      If ((e.Modifiers And Keys.Alt) = Keys.Alt) AndAlso (e.KeyCode = Keys.F4) Then
         'Alt+F4が押された場合

         'キーのイベントフラグオンにしないと通らない
         e.Handled = True
         'キャンセルステータス
         m_CancelStatus = True
      End If
   End Sub

#End Region

#Region "キャンセルボタンクリック時処理"
   '''=========================================================================
   ''' <summary>
   ''' キャンセルボタンクリック時処理
   ''' </summary>
   '''=========================================================================
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      'キャンセルステータス
      m_CancelStatus = True
   End Sub
#End Region

#Region "オープンタイマ処理"
   '''=========================================================================
   ''' <summary>
   ''' オープンタイマ処理
   ''' </summary>
   '''=========================================================================
   Private Sub tmrOpen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOpen.Tick
      ' Stage 1 spans OnePass = Maximum \ 4 ticks, each counting 1. Each later stage is half as
      ' long, and each of its ticks counts 1/Magni. With Maximum 100 and OpenCnt 30, stage 1 adds
      ' 25 and leaves 5. Stage 2 (OnePass 12, Magni 2) then gives CInt(25 + 5 * 0.5) = 28, so
      ' m_OpenVal becomes 28 and the interval becomes twice the base.
      Dim Magni As Integer = 1
      ' A Maximum below 4 gives 0 here, so the first pass adds nothing until the guard below
      ' raises OnePass to 1.
      Dim OnePass As Integer = pbrPrgBar.Maximum \ 4
      Dim Cnt As Integer
      Dim WkVal As Integer = 0
      Dim AddVal As Integer

      '実行回数インクリ
      Me.OpenCnt += 1
      ' Cnt is a working copy used up stage by stage, while OpenCnt keeps the total.
      Cnt = Me.OpenCnt

      Do
         ' A partly filled stage adds only the ticks it holds; a full stage adds its whole length.
         If (Cnt - OnePass) < 0 Then
            AddVal = Cnt
         Else
            AddVal = OnePass
         End If
         ' CInt rounds halves to even at each step, so 27.5 becomes 28 but 26.5 becomes 26.
         WkVal = CInt(WkVal + AddVal * (1 / Magni))
         ' Caps the open stage's share at 99, whatever Maximum is.
         If WkVal > 99 Then
            WkVal = 99
         End If

         Cnt = Cnt - OnePass
         ' Leaving here keeps Magni at the stage where the count ended, and that stage sets the
         ' interval below.
         If Cnt <= 0 Then
            Exit Do
         End If

         Magni += 1
         OnePass = OnePass \ 2
         ' Once halving reaches 0, every stage is one tick long, so the loop still ends. Each
         ' extra tick then adds only 1/Magni, which CInt drops once Magni is above 2.
         If OnePass = 0 Then
            OnePass = 1
         End If
      Loop

      'プログレス値設定
      m_OpenVal = WkVal

      'オープンタイマのインターバル更新
      WkVal = (Magni * m_OpenInterval)
      ' The interval is Magni times the base, capped at 65535 ms.
      If WkVal > &HFFFF Then
         WkVal = &HFFFF
      End If
      ' The interval only ever lengthens, so resetting OpenCnt does not speed the timer back up.
      If tmrOpen.Interval < WkVal Then
         tmrOpen.Interval = WkVal
      End If
   End Sub

#End Region

#Region "接続タイマ処理"
   '''=========================================================================
   ''' <summary>
   ''' 接続処理
   ''' </summary>
   '''=========================================================================
   Private Sub tmrConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrConnect.Tick
      ' Follows the same curve as tmrOpen_Tick but is driven by ConnectCnt and m_ConnectInterval
      ' and stores into m_ConnectVal. The two stages therefore advance independently of each
      ' other.
      Dim Magni As Integer = 1
      Dim OnePass As Integer = pbrPrgBar.Maximum \ 4
      Dim Cnt As Integer
      Dim WkVal As Integer = 0
      Dim AddVal As Integer

      '実行回数インクリ
      Me.ConnectCnt += 1
      Cnt = Me.ConnectCnt

      Do
         If (Cnt - OnePass) < 0 Then
            AddVal = Cnt
         Else
            AddVal = OnePass
         End If
         WkVal = CInt(WkVal + AddVal * (1 / Magni))
         If WkVal > 99 Then
            WkVal = 99
         End If

         Cnt = Cnt - OnePass
         If Cnt <= 0 Then
            Exit Do
         End If

         Magni += 1
         OnePass = OnePass \ 2
         If OnePass = 0 Then
            OnePass = 1
         End If
      Loop

      'プログレス値設定
      m_ConnectVal = WkVal

      '接続タイマのインターバル更新
      WkVal = (Magni * m_ConnectInterval)
      If WkVal > &HFFFF Then
         WkVal = &HFFFF
      End If
      If tmrConnect.Interval < WkVal Then
         tmrConnect.Interval = WkVal
      End If
   End Sub
#End Region

#Region "プログレス表示更新タイマ処理"
   '''=============================================================================
   ''' <summary>
   ''' プログレス表示更新タイマ処理
   ''' </summary>
   '''=============================================================================
   Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
      Dim Val As Integer

      ' The bar shows the sum of both stages. Each share keeps its last value after its timer
      ' stops, so connect progress adds on top of what the open stage left.
      Val = m_OpenVal + m_ConnectVal
      ' The sum can reach 198, and ProgressBar.Value throws ArgumentOutOfRangeException above
      ' Maximum.
      If Val > pbrPrgBar.Maximum Then
         Val = pbrPrgBar.Maximum
      End If
      pbrPrgBar.Value = Val
   End Sub
#End Region

End Class
