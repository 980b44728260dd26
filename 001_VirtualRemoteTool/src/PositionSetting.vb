' Stores left and top coordinates for the toolbar, remote and main areas, six independent integers
' with plain properties. The constructor sets all six to DEF_POSITION (-99999), a public value
' other code can compare against. The setters accept any integer, including that same value.
' OptionData.Copy copies the six fields one by one.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* PositionSetting
'*
'****************************************************************************************************************

Public Class PositionSetting

#Region "定数"
    ''' <summary>
    ''' Same number as AssistSetting.DEF_POSITION but declared separately, so changing one leaves
    ''' the other as it is.
    ''' </summary>
    Public Const DEF_POSITION As Integer = -99999
#End Region

#Region "宣言 - 変数"
    Private m_ToolBarLeft As Integer
    Private m_ToolBarTop As Integer
    Private m_RemoteLeft As Integer
    Private m_RemoteTop As Integer
    Private m_MainLeft As Integer
    Private m_MainTop As Integer
#End Region

#Region "プロパティ"
    Public Property ToolBarLeft() As Integer
        Get
            ToolBarLeft = m_ToolBarLeft
        End Get
        Set(ByVal Value As Integer)
            m_ToolBarLeft = Value
        End Set
    End Property

    Public Property ToolBarTop() As Integer
        Get
            ToolBarTop = m_ToolBarTop
        End Get
        Set(ByVal Value As Integer)
            m_ToolBarTop = Value
        End Set
    End Property

    Public Property RemoteLeft() As Integer
        Get
            RemoteLeft = m_RemoteLeft
        End Get
        Set(ByVal Value As Integer)
            m_RemoteLeft = Value
        End Set
    End Property

    Public Property RemoteTop() As Integer
        Get
            RemoteTop = m_RemoteTop
        End Get
        Set(ByVal Value As Integer)
            m_RemoteTop = Value
        End Set
    End Property

    Public Property MainLeft() As Integer
        Get
            MainLeft = m_MainLeft
        End Get
        Set(ByVal Value As Integer)
            m_MainLeft = Value
        End Set
    End Property

    Public Property MainTop() As Integer
        Get
            MainTop = m_MainTop
        End Get
        Set(ByVal Value As Integer)
            m_MainTop = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Every coordinate starts at -99999 rather than 0.
    ''' </summary>
    Public Sub New()
        m_ToolBarLeft = DEF_POSITION
        m_ToolBarTop = DEF_POSITION
        m_RemoteLeft = DEF_POSITION
        m_RemoteTop = DEF_POSITION
        m_MainLeft = DEF_POSITION
        m_MainTop = DEF_POSITION
    End Sub
End Class
