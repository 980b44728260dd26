' Holds the external-control settings as plain integer fields. The constructor fills each field
' from a default constant, and a matching property reads or replaces it. No setter checks its
' value, so any range rule must be kept by the caller. OutputSwitchKey stores the integer of an
' OutputSwitchKeyVal member rather than the enum itself. Both window coordinates start at the
' public DEF_POSITION value.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* AssistSetting
'* AssistSetting とは    ：外部制御のための設定クラス
'*
'*
'****************************************************************************************************************

Public Class AssistSetting

#Region "定数 - Default"
    ''' <summary>
    ''' Starting values that the constructor loads into the control number and the two wait
    ''' settings; their units are not fixed by this class.
    ''' </summary>
    Private Const DEF_CONTROLNO As Integer = 1					            '制御番号
    Private Const DEF_POWERONAFTERWAIT As Integer = 10		                '電源ON後のウェイト
    Private Const DEF_INPUTSWITCHCHANGEAFTERWAIT As Integer = 4		        '入力切替実行後のウェイト
#End Region

#Region "列挙子 Type"
    'Ouput Switch Key Value
    Public Enum OutputSwitchKeyVal
        ''' <summary>
        ''' NotSetting (-1) means no function key is chosen. F1 to F12 map to 0 to 11, so the stored
        ''' number is the key number minus one; for example, F5 is stored as 4.
        ''' </summary>
        NotSetting = -1
        F1 = 0
        F2 = 1
        F3 = 2
        F4 = 3
        F5 = 4
        F6 = 5
        F7 = 6
        F8 = 7
        F9 = 8
        F10 = 9
        F11 = 10
        F12 = 11
    End Enum
#End Region

#Region "定数 - Initialize"
    ''' <summary>
    ''' Converted through CInt so the Integer field starts at -1 (NotSetting); a new object
    ''' therefore has no function key assigned.
    ''' </summary>
    Private Const DEF_OUTPUTSWITCHKEY As Integer = CInt(OutputSwitchKeyVal.NotSetting)		'判定プレイアウト動作時　ファンクションキー(Dfault=N/A)

    ''' <summary>
    ''' Public so other code can compare LeftPosition and TopPosition against -99999, which both
    ''' hold on a new object. The value equals PositionSetting.DEF_POSITION but is a separate
    ''' constant.
    ''' </summary>
    Public Const DEF_POSITION As Integer = -99999
#End Region

#Region "宣言 - 変数"
    Private m_ControlNo As Integer
    Private m_PowerOnAfterWait As Integer
    Private m_InputSwitchChangeAfterWait As Integer
    ''' <summary>
    ''' Typed Integer, not OutputSwitchKeyVal, so values outside -1 to 11 are stored without
    ''' complaint.
    ''' </summary>
    Private m_OutputSwitchKey As Integer
    Private m_LeftPosition As Integer
    Private m_TopPosition As Integer
#End Region

#Region "プロパティ"
    '制御番号
    Public Property ControlNo() As Integer
        Get
            ControlNo = m_ControlNo
        End Get
        Set(ByVal value As Integer)
            m_ControlNo = value
        End Set
    End Property

    Public Property PowerOnAfterWait() As Integer
        Get
            PowerOnAfterWait = m_PowerOnAfterWait
        End Get
        Set(ByVal value As Integer)
            m_PowerOnAfterWait = value
        End Set
    End Property

    Public Property InputSwitchChangeAfterWait() As Integer
        Get
            InputSwitchChangeAfterWait = m_InputSwitchChangeAfterWait
        End Get
        Set(ByVal value As Integer)
            m_InputSwitchChangeAfterWait = value
        End Set
    End Property

    '判定プレイアウト動作時のファンクションキー
    Public Property OutputSwitchKey() As Integer
        Get
            OutputSwitchKey = m_OutputSwitchKey
        End Get
        Set(ByVal value As Integer)
            m_OutputSwitchKey = value
        End Set
    End Property

    Public Property LeftPosition() As Integer
        Get
            LeftPosition = m_LeftPosition
        End Get
        Set(ByVal value As Integer)
            m_LeftPosition = value
        End Set
    End Property

    Public Property TopPosition() As Integer
        Get
            TopPosition = m_TopPosition
        End Get
        Set(ByVal value As Integer)
            m_TopPosition = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Loads every field from its default constant; there is no constructor that takes values.
    ''' </summary>
    Public Sub New()
        m_ControlNo = DEF_CONTROLNO
        m_PowerOnAfterWait = DEF_POWERONAFTERWAIT
        m_InputSwitchChangeAfterWait = DEF_INPUTSWITCHCHANGEAFTERWAIT
        m_OutputSwitchKey = DEF_OUTPUTSWITCHKEY
        m_LeftPosition = DEF_POSITION
        m_TopPosition = DEF_POSITION
    End Sub

End Class
