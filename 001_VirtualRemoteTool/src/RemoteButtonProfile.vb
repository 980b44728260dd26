''' <summary>
''' Holds the display and behaviour settings of one on-screen remote-control button. These are image
''' and tooltip resource names, a top-left position per layout, enable, repeat and long-press flags,
''' the long-press threshold in milliseconds, and codes for a normal and a long press. Left and Top
''' are two-element arrays indexed by REMOTE_BUTTON_SMALL (0) and REMOTE_BUTTON_BIG (1). The
''' constructor allocates both arrays before calling Initialize, which writes into them, so any
''' array later assigned through Left or Top needs at least two elements for Initialize to work.
''' Calling Initialize again resets the same instance: the button is enabled and its threshold set
''' to 10000 ms.
''' </summary>
Public Class RemoteButtonProfile

   'ボタンサイズ
   Public Const REMOTE_BUTTON_SMALL As Integer = 0
   Public Const REMOTE_BUTTON_BIG As Integer = 1

   '[ロングプッシュのデフォルト時間(msec)]
   Private Const DEF_LONGPUSHEDTIME As Short = 10000

   'ボタン本来の通常時・押下時・フォーカス時の画像ファイル名[リソース番号]
   Private m_ResNormalImage As String
   Private m_ResPushedImage As String
   Private m_ResFocusedImage As String

   '左上座標(0=Small, 1=Big)
   Private m_Left() As Integer
   '左上座標(0=Small, 1=Big)
   Private m_Top() As Integer

   'ツールチップ文字列[リソース番号]
   Private m_ResToolTipText As String

   '----- ﾌﾗｸﾞ類 -----
   Private m_Enable As Boolean            '有効無効
   Private m_KeyRepeat As Boolean         'キーリピート
   Private m_KeyLongPushed As Boolean     'ロングプッシュ

   '長押しと判断する時間(msec)
   Private m_LongPushedTime As Short

   'リモコンコード(通知と送信)
   Private m_RemoteCodeNormal As Short
   Private m_RemoteCodeLong As Short

#Region "プロパティー(ReadWrite)"

   '''=========================================================================
   ''' <summary>ボタン本来の通常時の画像ファイル名[リソース]</summary>
   '''=========================================================================
   Public Property ResNormalImage() As String
      Get
         Return (m_ResNormalImage)
      End Get

      Set(ByVal value As String)
         m_ResNormalImage = value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>ボタン本来の押下時の画像ファイル名[リソース]</summary>
   '''=========================================================================
   Public Property ResPushedImage() As String
      Get
         Return (m_ResPushedImage)
      End Get
      Set(ByVal Value As String)
         m_ResPushedImage = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>ボタン本来のフォーカス時の画像ファイル名[リソース]</summary>
   '''=========================================================================
   Public Property ResFocusedImage() As String
      Get
         Return (m_ResFocusedImage)
      End Get
      Set(ByVal Value As String)
         m_ResFocusedImage = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>左上座標</summary>
   '''=========================================================================
   Public Property Left() As Integer()
      Get
         Return (m_Left)
      End Get
      Set(ByVal Value As Integer())
         m_Left = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>上上座標</summary>
   '''=========================================================================
   Public Property Top() As Integer()
      Get
         Return (m_Top)
      End Get
      Set(ByVal Value As Integer())
         m_Top = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>ツールチップ文字列</summary>
   '''=========================================================================
   Public Property ResToolTipText() As String
      Get
         Return (m_ResToolTipText)
      End Get
      Set(ByVal Value As String)
         m_ResToolTipText = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>有効／無効</summary>
   '''=========================================================================
   Public Property Enable() As Boolean
      Get
         Return (m_Enable)
      End Get
      Set(ByVal Value As Boolean)
         m_Enable = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>キーリピート</summary>
   '''=========================================================================
   Public Property KeyRepeat() As Boolean
      Get
         Return (m_KeyRepeat)
      End Get
      Set(ByVal Value As Boolean)
         m_KeyRepeat = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>ロングプッシュ</summary>
   '''=========================================================================
   Public Property KeyLongPushed() As Boolean
      Get
         Return (m_KeyLongPushed)
      End Get
      Set(ByVal Value As Boolean)
         m_KeyLongPushed = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>長押しと判断する時間(msec)</summary>
   '''=========================================================================
   Public Property LongPushedTime() As Short
      Get
         Return (m_LongPushedTime)
      End Get
      Set(ByVal Value As Short)
         m_LongPushedTime = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>通常制御キーコード</summary>
   '''=========================================================================
   Public Property RemoteCodeNormal() As Short
      Get
         Return (m_RemoteCodeNormal)
      End Get
      Set(ByVal Value As Short)
         m_RemoteCodeNormal = Value
      End Set
   End Property

   '''=========================================================================
   ''' <summary>ロングプッシュ時制御キーコード</summary>
   '''=========================================================================
   Public Property RemoteCodeLong() As Short
      Get
         Return (m_RemoteCodeLong)
      End Get
      Set(ByVal Value As Short)
         m_RemoteCodeLong = Value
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
      ReDim m_Left(1)
      ReDim m_Top(1)
      Call Me.Initialize()
   End Sub
#End Region

#Region "リモートボタンテーブル初期化"
   '''=========================================================================
   ''' <summary>
   ''' リモートボタンテーブル初期化
   ''' </summary>
   '''=========================================================================
   Public Sub Initialize()
      ResNormalImage = Nothing
      ResPushedImage = Nothing
      ResFocusedImage = Nothing

      Left(REMOTE_BUTTON_SMALL) = 0
      Left(REMOTE_BUTTON_BIG) = 0

      Top(REMOTE_BUTTON_SMALL) = 0
      Top(REMOTE_BUTTON_BIG) = 0

      ResToolTipText = Nothing

      Enable = True                         '有効
      KeyRepeat = False                     'キーリピートなし
      KeyLongPushed = False                 'ロングプッシュなし
      LongPushedTime = DEF_LONGPUSHEDTIME   '長押しと判断する時間
      RemoteCodeNormal = 0                  '通常制御キーコードを初期化
      RemoteCodeLong = 0                    'ロングプッシュ時制御キーコードを初期化
   End Sub
#End Region

End Class
