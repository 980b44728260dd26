' Shows a single-stage progress dialog during a device open and records a cancel request for the
' owner through IsCancel. tmrPrgress_Tick turns its tick count into a value that rises quickly and
' then ever more slowly, stores it in ProgVal and lengthens its own interval. tmrPrgBar_Tick
' copies ProgVal onto the bar, and the two handlers share nothing else. Load resets the flag and
' counters and takes the timer's current interval as the base for that lengthening.
Option Explicit On

Public Class DevOpenWaitForm

   '■■■デバイスオープン待ち状態表示フォーム■■■

#Region "メンバー変数"
   '''=========================================================================
   ''' <summary>リソースアクセスクラス</summary>
   '''=========================================================================
   Private m_Resources As ResourceAccess = Nothing

   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   Private m_CancelStatus As Boolean

   '''=========================================================================
   ''' <summary>プログレスバーカウント</summary>
   '''=========================================================================
   Private m_ProgCnt As Integer

   '''=========================================================================
   ''' <summary>プログレスバー値</summary>
   '''=========================================================================
   Private m_ProgVal As Integer

   '''=========================================================================
   ''' <summary>元のインターバル値を保持</summary>
   '''=========================================================================
   Private m_IntervalBack As Integer

#End Region

#Region "プロパティー(ReadOnly)"
   '''=========================================================================
   ''' <summary>キャンセルフラグ</summary>
   '''=========================================================================
   ReadOnly Property IsCancel() As Boolean
      Get
         ' Set True by the Cancel button or Alt+F4. Load sets it back to False, so a reshown
         ' instance starts uncancelled.
         Return (m_CancelStatus)
      End Get
   End Property

#End Region

#Region "プロパティー(ReadWrite)"
   '''=========================================================================
   ''' <summary>プログレスバーカウント</summary>
   '''=========================================================================
   Property ProgCnt() As Integer
      Get
         Return (m_ProgCnt)
      End Get
      Set(ByVal Value As Integer)
         m_ProgCnt = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>プログレスバー値</summary>
   '''=========================================================================
   Property ProgVal() As Integer
      Get
         ' Written by tmrPrgress_Tick and read by tmrPrgBar_Tick, which assigns it straight to the
         ' bar's Value. It must therefore stay within the bar's Minimum to Maximum range.
         Return (m_ProgVal)
      End Get
      Set(ByVal Value As Integer)
         m_ProgVal = Value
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
      MyBase.New()
      'リソースアクセス生成
      m_Resources = New ResourceAccess("VirtualRemoteTool")

      'この呼び出しは、Windows フォーム デザイナで必要です。
      InitializeComponent()

      '初期値設定
      m_CancelStatus = False

      m_ProgCnt = 0
      m_ProgVal = 0

   End Sub

#End Region

#Region "画面ロード時処理"
   '''=========================================================================
   ''' <summary>
   ''' 画面ロード時処理
   ''' </summary>
   '''=========================================================================
   Private Sub DevOpenWaitForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
      'フォントの設定
      Dim font As Font = New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
      CommonLib.FormFontInit(Me, font)
      '親の中央に表示
      Me.StartPosition = FormStartPosition.Manual
      ' The form needs an owner, because Me.Owner.Location throws when there is none.
      CommonLib.FormCenteringPoint(Me, Me.Owner.Location)
      'キーイベント許可
      Me.KeyPreview = True

      'キャンセルステータス
      m_CancelStatus = False
      ' Resetting the counters here makes each Show start the curve from zero.
      Me.ProgCnt = 0
      Me.ProgVal = 0

      '元のインターバル値を保持
      m_IntervalBack = tmrPrgress.Interval

      ' Keeps the bar in step with ProgVal = 0 until the first bar tick.
      pbrPrgBar.Value = 0

   End Sub

   '''=========================================================================
   ''' <summary>
   ''' キー処理ディスパッチャ
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   '''=========================================================================
   Private Sub DevOpenWaitForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If ((e.Modifiers And Keys.Alt) = Keys.Alt) AndAlso (e.KeyCode = Keys.F4) Then
         'Alt+F4が押された場合

         'キーのイベントフラグオンにしないと通らない
         e.Handled = True
         'キャンセルステータス
         m_CancelStatus = True
      End If
   End Sub
#End Region

#Region "キャンセルボタンクリック"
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

#Region "プログレスタイマ処理"
   '''=========================================================================
   ''' <summary>
   ''' プログレスタイマ処理
   ''' </summary>
   '''=========================================================================
   Private Sub tmrPrgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPrgress.Tick
      Dim Magni As Integer = 1
      ' Here stage 1 is Maximum \ 2 ticks long. With Maximum 100 and ProgCnt 60, stage 1 adds 50
      ' and leaves 10. Stage 2 (OnePass 25, Magni 2) then adds 10 / 2, giving 55, and the interval
      ' becomes twice m_IntervalBack.
      Dim OnePass As Integer = pbrPrgBar.Maximum \ 2
      Dim Cnt As Integer
      Dim WkVal As Integer = 0
      Dim AddVal As Integer

      '実行回数インクリ
      ProgCnt += 1
      Cnt = ProgCnt

      Do
         If (Cnt - OnePass) < 0 Then
            AddVal = Cnt
         Else
            AddVal = OnePass
         End If
         WkVal = CInt(WkVal + AddVal * (1 / Magni))

         ' Instead of a fixed cap, a value past Maximum is pulled back to Maximum - 1 and the loop
         ' stops. This keeps the result a valid position just short of a full bar.
         If WkVal > pbrPrgBar.Maximum Then
            'Max値を超えた場合
            WkVal = (pbrPrgBar.Maximum - 1)
            Exit Do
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
      ProgVal = WkVal

      WkVal = (Magni * m_IntervalBack)
      If WkVal > &HFFFF Then
         WkVal = &HFFFF
      End If

      ' The interval only ever lengthens, to Magni times the base and at most 65535 ms.
      If tmrPrgress.Interval < WkVal Then
         tmrPrgress.Interval = WkVal
      End If

   End Sub

#End Region

#Region "プログレスバー更新タイマ処理"
   '''=========================================================================
   ''' <summary>
   ''' プログレスバー更新タイマ処理
   ''' </summary>
   '''=========================================================================
   Private Sub tmrPrgBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPrgBar.Tick
      ' Runs on its own timer, so the bar keeps updating at a steady rate while tmrPrgress slows.
      ' The clamp in tmrPrgress_Tick keeps the values it produces in range.
      pbrPrgBar.Value = ProgVal
   End Sub
#End Region

End Class
