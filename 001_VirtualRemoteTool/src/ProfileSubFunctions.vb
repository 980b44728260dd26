''' <summary>
''' Holds sub-function settings: a logo image size selector and five timing values for remote
''' operation, tooltip and keyboard, all kept as Integer properties. The constructor calls the
''' public Initialize, which loads the class constants as defaults. Calling Initialize again resets
''' every property, and the setters do no range checks.
''' </summary>
Public Class ProfileSubFunctions


    ' /***** 2006/09/27 追加 ******************************************************************/
    Public Const MAX_LOGO_DATA_SIZE_0 As Integer = 65532
    Public Const MAX_LOGO_DATA_SIZE_1 As Integer = 262140
    ' @@@005 add start
    Public Const DEF_REMOTE_PROHIBITION_TIME As Short = 100
    ''' <summary>
    ''' These defaults are Short but are copied into Integer properties, so they widen without loss.
    ''' A caller may still set values beyond the Short range.
    ''' </summary>
    Public Const DEF_REMOTE_REPEAT_TIME_FST As Short = 2000
    Public Const DEF_REMOTE_REPEAT_TIME_SND As Short = 1000
    ' @@@005 add end

    ' @001 add start
    Public Const DEF_REMOTE_TOOLTIP_DELAY As Integer = 1500
    Public Const DEF_REMOTE_KEYBOARD_PROHIBITION_TIME As Integer = 500
    ' @001 add end

    Dim m_LogoSupportImageSize As Integer

    ''' <summary>
    ''' These fields hold 0 only until the constructor's Initialize call replaces them.
    ''' </summary>
    Dim m_RemoteProhibitionTime As Integer
    Dim m_RemoteRepeatTimeFst As Integer
    Dim m_RemoteRepeatTimeSnd As Integer

#Region " Properties "

    ''' <summary>
    ''' OneSector is 0 and FourSector is 1. LimitUnder32768byte is an alias with the same value 1,
    ''' so once stored the two names cannot be told apart.
    ''' </summary>
    Public Enum LogoSupportImageSizeVal As Integer
        OneSector
        FourSector
        LimitUnder32768byte = FourSector
    End Enum

    ' @@@005 add start
    Public Property LogoSupportImageSize() As Integer
        Get
            Return m_LogoSupportImageSize
        End Get
        Set(ByVal Value As Integer)
            ' Typed as Integer rather than the enum, so any number is accepted, not only 0 or 1.
            m_LogoSupportImageSize = Value
        End Set
    End Property
    Public Property RemoteProhibitionTime() As Integer
        Get
            Return m_RemoteProhibitionTime
        End Get
        Set(ByVal Value As Integer)
            m_RemoteProhibitionTime = Value
        End Set
    End Property
    Public Property RemoteRepeatTimeFst() As Integer
        Get
            Return m_RemoteRepeatTimeFst
        End Get
        Set(ByVal Value As Integer)
            m_RemoteRepeatTimeFst = Value
        End Set
    End Property
    Public Property RemoteRepeatTimeSnd() As Integer
        Get
            Return m_RemoteRepeatTimeSnd
        End Get
        Set(ByVal Value As Integer)
            m_RemoteRepeatTimeSnd = Value
        End Set
    End Property
    ' @@@005 add end

    ' @@@001 Insert Start
    Dim m_RemoteTooltipDelay As Integer
    Public Property RemoteTooltipDelay() As Integer
        Get
            Return m_RemoteTooltipDelay
        End Get
        Set(ByVal Value As Integer)
            m_RemoteTooltipDelay = Value
        End Set
    End Property
    ' @@@001 Insert End

    ' @@@001 Insert Start
    Dim m_RemoteKeyboardProhibitionTime As Integer
    Public Property RemoteKeyboardProhibitionTime() As Integer
        Get
            Return m_RemoteKeyboardProhibitionTime
        End Get
        Set(ByVal Value As Integer)
            m_RemoteKeyboardProhibitionTime = Value
        End Set
    End Property
    ' @@@001 Insert End

#End Region


    Public Sub New()

        Initialize()
    End Sub

    ''' <summary>
    ''' Overwrites all six properties with the class defaults, discarding earlier edits on an
    ''' existing instance.
    ''' </summary>
    Public Sub Initialize()

        ' Stores 1, the value FourSector shares with LimitUnder32768byte.
        LogoSupportImageSize = ProfileSubFunctions.LogoSupportImageSizeVal.FourSector
        ' @@@005 add start
        RemoteProhibitionTime = DEF_REMOTE_PROHIBITION_TIME
        RemoteRepeatTimeFst = DEF_REMOTE_REPEAT_TIME_FST
        RemoteRepeatTimeSnd = DEF_REMOTE_REPEAT_TIME_SND
        ' @@@005 add end

        ' @001 add start
        RemoteTooltipDelay = DEF_REMOTE_TOOLTIP_DELAY
        ' @001 add end

        ' @@@001 Insert Start
        RemoteKeyboardProhibitionTime = DEF_REMOTE_KEYBOARD_PROHIBITION_TIME
        ' @@@001 Insert End

    End Sub

End Class
