' Wraps one wizard step action in an EventArgs, fixed when it is constructed, and exposes it
' through a ProgId for COM interop.
Imports System.Runtime.InteropServices

<ProgId("WizardActionEventArgs_NET.WizardActionEventArgs")> _
Public NotInheritable Class WizardActionEventArgs
    Inherits System.EventArgs

#Region "Definition of enumulation"
    Public Enum WizardAction
        ''' <summary>
        ''' Values start at 0, so they follow the declaration order.
        ''' </summary>
        SettingClick
        FirstStep
        NextClick
        CloseExit
        AssistFunc
        DisplaySwitchStatusChange
    End Enum
#End Region

#Region "Definition of a variable"
    ''' <summary>
    ''' Public, so callers can also change the action directly without going through the property.
    ''' </summary>
    Public m_Action As WizardAction
#End Region

#Region "Property Methods"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' User action
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Action() As WizardAction
        Get
            Action = m_Action
        End Get
        Set(ByVal Value As WizardAction)
            m_Action = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' <param name="UsrAction">User action</param>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal UsrAction As WizardAction)
        ' The only constructor needs an action, so every instance has one.
        Action = UsrAction
    End Sub
#End Region

End Class
