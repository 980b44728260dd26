' Carries a remote-tool user action code and an optional untyped parameter in one EventArgs, so
' that forms such as the About dialog can raise requests for their owner to carry out. A new
' instance starts as NoAction with no parameter.
Imports System.Runtime.InteropServices


''' <summary>
''' ProgId gives the class a fixed COM identifier when it is exposed through COM interop.
''' </summary>
<ProgId("VRTActionEventArgs_NET.VRTActionEventArgs")> _
Public NotInheritable Class VRTActionEventArgs
    Inherits System.EventArgs

#Region "Definition of enumulation"
    Enum Action
        ''' <summary>
        ''' Later members count up from 0, so HideToolbar is 0 and ViewHelp is 37; putting a new
        ''' member in the middle changes every value after it.
        ''' </summary>
        NoAction = -1
        HideToolbar
        ShowToolbar
        HideRemote
        ShowRemote
        Reconnect
        AssistExecute
        PowerOn
        PowerOff
        InputSwChg
        PictureMuteOn
        PictureMuteOff
        SoundMuteOn
        SoundMuteOff
        OSDMuteOn
        OSDMuteOff
        FreezeOn
        FreezeOff
        TogglePower
        ToggleAVMute
        ToggleFreeze
        RemoteKey
        OptTopmost
        OptSkinRemote
        OptSkinToolbar
        OptBtnLarge
        OptBtnSmall
        OptUseAssist
        OptDevSelLan
        OptDevSelSerial
        OptDevSelDdcCi
        OptDevSelWinUSB
        ViewEditToolbar
        ViewCommSettings
        ViewCommSettingsFromOptionSettings
        ViewLogo
        ViewOptionSettings
        ViewAbout
        ViewHelp
        ViewLogoPasswordSettings
        AutoSearch
        AutoSearchFromCommSettings
        LogoTransExecute
        LogoPasswordSettingsExecute
        UpdatePJStatus
        AppEnd
    End Enum
#End Region

#Region "Definition of a variable"
    Dim m_UserAction As Action
    ''' <summary>
    ''' The type of the value depends on the action; for ViewHelp the About form puts a folder path
    ''' string here.
    ''' </summary>
    Dim m_Param As Object
#End Region

#Region "Property Methods"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' User action
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property UserAction() As Action
        Get
            UserAction = m_UserAction
        End Get
        Set(ByVal Value As Action)
            m_UserAction = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' User action's parameter
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Param() As Object
        Get
            Param = m_Param
        End Get
        Set(ByVal Value As Object)
            m_Param = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()
        ' A fresh instance means no action until the raiser sets UserAction.
        UserAction = Action.NoAction
        Param = Nothing
    End Sub
#End Region
End Class
