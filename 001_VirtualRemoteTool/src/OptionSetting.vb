' Holds the application option flags. Three Boolean switches default to True, the external-control
' status defaults to NotUsed, and ToolbarItemOff is an integer bitmask built from the
' TOOLBARITEM_MASKBIT constants. Nothing in this class checks or combines the bits; it only stores
' the mask, which starts at 0 with no bit set.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* OptionSetting
'*
'****************************************************************************************************************

Public Class OptionSetting

#Region "列挙子 Type"
    Public Enum UseAssistStatus
        NotUsed
        Used
    End Enum
#End Region

#Region "定数 - Tooll Bar"
    ''' <summary>
    ''' Each constant is a single bit, and &amp;H10 is not defined. Bits combine with Or, for
    ''' example POWER Or MUTE gives &amp;H5, and one item is tested with And against its constant.
    ''' </summary>
    Public Const TOOLBARITEM_MASKBIT_POWER As Integer = &H1
    Public Const TOOLBARITEM_MASKBIT_SOURCE As Integer = &H2
    Public Const TOOLBARITEM_MASKBIT_MUTE As Integer = &H4
    Public Const TOOLBARITEM_MASKBIT_FREEZE As Integer = &H8
    Public Const TOOLBARITEM_MASKBIT_OPTION As Integer = &H20
    Public Const TOOLBARITEM_MASKBIT_HELP As Integer = &H40
    Public Const TOOLBARITEM_MASKBIT_LOGO As Integer = &H80
#End Region

#Region "宣言 - 変数"
    Private m_ZOder As Boolean
    Private m_Button As Boolean
    Private m_Skin As Boolean
    Private m_UseAssist As UseAssistStatus
    ''' <summary>
    ''' Stored as a plain Integer; bits outside the defined constants are kept as given.
    ''' </summary>
    Private m_ToolbarItemOff As Integer
#End Region

#Region "プロパティ"
    Public Property ZOder() As Boolean
        Get
            ZOder = m_ZOder
        End Get
        Set(ByVal Value As Boolean)
            m_ZOder = Value
        End Set
    End Property

    Public Property Button() As Boolean
        Get
            Button = m_Button
        End Get
        Set(ByVal Value As Boolean)
            m_Button = Value
        End Set
    End Property

    Public Property Skin() As Boolean
        Get
            Skin = m_Skin
        End Get
        Set(ByVal Value As Boolean)
            m_Skin = Value
        End Set
    End Property

    '外部制御
    Public Property UseAssist() As UseAssistStatus
        Get
            UseAssist = m_UseAssist
        End Get
        Set(ByVal Value As UseAssistStatus)
            m_UseAssist = Value
        End Set
    End Property

    'ToolbarItemOff
    Public Property ToolbarItemOff() As Integer
        Get
            ToolbarItemOff = m_ToolbarItemOff
        End Get
        Set(ByVal Value As Integer)
            m_ToolbarItemOff = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' All three Boolean options start True, external control starts unused, and the toolbar mask
    ''' starts at 0.
    ''' </summary>
    Public Sub New()
        m_ZOder = True
        m_Button = True
        m_Skin = True
        m_UseAssist = UseAssistStatus.NotUsed
        m_ToolbarItemOff = 0
    End Sub

End Class
