' Defines the event-argument classes that carry step, action, logo, remote-button, status-request
' and step-result data between senders and handlers, each a sealed System.EventArgs subclass
' registered under its own COM ProgId. Every class keeps its values in backing fields behind
' read/write properties, and its constructors seed defaults so a handler sees defined values even
' when the sender sets nothing. ExecuteStepEventArgs names a step to run and ExecuteStepResultArgs
' reports that step's outcome, but no code here links the two. Because Option Strict is Off,
' implicit narrowing conversions compile in every class below.
Option Strict Off
Option Explicit On

''' <summary>
''' Pairs a step number with a Background flag; both fields are Public as well as wrapped by
''' properties, so callers can change state without going through the setters.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("ExecuteStepEventArgs_NET.ExecuteStepEventArgs")> Public NotInheritable Class ExecuteStepEventArgs
    Inherits System.EventArgs
    Public m_Background As Boolean
    Public m_StepNo As ExecuteStep
    ''' <summary>
    ''' AppStart is fixed at -1 and the members after it count up implicitly, so Step1 is 0 and
    ''' Step6 is 5; code that compares or stores these as integers must use those values.
    ''' </summary>
    Public Enum ExecuteStep
        AppStart = -1
        Step1
        Step2
        Step3
        Step4
        Step5
        Step6
    End Enum
    Public Property Background() As Boolean
        Get
            Background = m_Background
        End Get
        Set(ByVal Value As Boolean)
            m_Background = Value
        End Set
    End Property
    Public Property StepNo() As ExecuteStep
        Get
            StepNo = m_StepNo
        End Get
        Set(ByVal Value As ExecuteStep)
            m_StepNo = Value
        End Set
    End Property

    ''' <summary>
    ''' The parameterless form defaults to Background = True and StepNo = Step1, which is value 0,
    ''' not AppStart.
    ''' </summary>
    Public Sub New()
MyBase.New
        Me.Background = True
        Me.StepNo = ExecuteStep.Step1
    End Sub
    ''' <summary>
    ''' The first argument is stored as-is into Background, so passing False for OnlyConditionCheck
    ''' yields Background = False.
    ''' </summary>
    Public Sub New( _
        ByVal OnlyConditionCheck As Boolean, _
        ByVal ExcStepNo As ExecuteStep)
MyBase.New
        Me.Background = OnlyConditionCheck
        Me.StepNo = ExcStepNo
    End Sub
End Class

''' <summary>
''' With no parameterless constructor, every instance must be created with an action value.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("DDCCommTestActionEventArgs_NET.DDCCommTestActionEventArgs")> Public NotInheritable Class DDCCommTestActionEventArgs
    Inherits System.EventArgs
    ''' <summary>
    ''' ExcuteClick is pinned at 0, so ViewLogClick, SetClick and ExitClick take 1, 2 and 3 in
    ''' declaration order.
    ''' </summary>
    Public Enum DDCCommTestAction
        ExcuteClick = 0
        ViewLogClick
        SetClick
        ExitClick
    End Enum

    Public m_Action As DDCCommTestAction
    Public Property Action() As DDCCommTestAction
        Get
            Action = m_Action
        End Get
        Set(ByVal Value As DDCCommTestAction)
            m_Action = Value
        End Set
    End Property

    Public Sub New( _
        ByVal UsrAction As DDCCommTestAction)
        MyBase.New()
        Me.Action = UsrAction
    End Sub
End Class

''' <summary>
''' Carries the image file, bitmap dimensions, run-length-encoding options, control type, size limit
''' and extra parameters for a logo operation; only the properties expose these fields.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("LogoActionEventArgs_NET.LogoActionEventArgs")> Public NotInheritable Class LogoActionEventArgs
    Inherits System.EventArgs

    Private m_ImageFile As String
    ''' <summary>
    ''' Long is 64-bit in VB.NET, so width, height and MaxLogoSize are wider than the Integer-typed
    ''' encoding and control-type fields.
    ''' </summary>
    Private m_BitmapWidth As Long
    Private m_BitmapHeight As Long
    Private m_RunLengthEncoding As Boolean
    Private m_RunLengthEncodingType As Integer
    Private m_LogoControlType As Integer
    Private m_MaxLogoSize As Long
    Private m_LogoExtParams As ProfileLogoExtParams

    Public Property ImageFile() As String
        Get
            ImageFile = m_ImageFile
        End Get
        Set(ByVal Value As String)
            m_ImageFile = Value
        End Set
    End Property
    Public Property BitmapWidth() As Long
        Get
            BitmapWidth = m_BitmapWidth
        End Get
        Set(ByVal Value As Long)
            m_BitmapWidth = Value
        End Set
    End Property
    Public Property BitmapHeight() As Long
        Get
            BitmapHeight = m_BitmapHeight
        End Get
        Set(ByVal Value As Long)
            m_BitmapHeight = Value
        End Set
    End Property
    Public Property RunLengthEncoding() As Boolean
        Get
            RunLengthEncoding = m_RunLengthEncoding
        End Get
        Set(ByVal Value As Boolean)
            m_RunLengthEncoding = Value
        End Set
    End Property
    Public Property RunLengthEncodingType() As Integer
        Get
            RunLengthEncodingType = m_RunLengthEncodingType
        End Get
        Set(ByVal Value As Integer)
            m_RunLengthEncodingType = Value
        End Set
    End Property
    Public Property LogoControlType() As Integer
        Get
            LogoControlType = m_LogoControlType
        End Get
        Set(ByVal Value As Integer)
            m_LogoControlType = Value
        End Set
    End Property
    Public Property MaxLogoSize() As Long
        Get
            MaxLogoSize = m_MaxLogoSize
        End Get
        Set(ByVal Value As Long)
            m_MaxLogoSize = Value
        End Set
    End Property
    Public Property LogoExtParams() As ProfileLogoExtParams
        Get
            LogoExtParams = m_LogoExtParams
        End Get
        Set(ByVal Value As ProfileLogoExtParams)
            m_LogoExtParams = Value
        End Set
    End Property

    ''' <summary>
    ''' ImageFile starts as Nothing, so handlers must check it before use. The bitmap defaults to
    ''' 1024 by 768 with encoding off and type 0, LogoControlType starts at 7, and a fresh
    ''' ProfileLogoExtParams means LogoExtParams is not Nothing unless a caller later assigns
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.ImageFile = Nothing
        Me.BitmapWidth = 1024
        Me.BitmapHeight = 768
        Me.RunLengthEncoding = False
        Me.RunLengthEncodingType = 0
        Me.LogoControlType = 7
        Me.MaxLogoSize = 0
        Me.LogoExtParams = New ProfileLogoExtParams
    End Sub
End Class


''' <summary>
''' Carries a button value and an integer event content for a remote action.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("RemoteActionEventArgs_NET.RemoteActionEventArgs")> Public NotInheritable Class RemoteActionEventArgs
    Inherits System.EventArgs

    Private m_Button As Integer
    Private m_EventContent As Integer

    Public Property Button() As Integer
        Get
            Button = m_Button
        End Get
        Set(ByVal Value As Integer)
            m_Button = Value
        End Set
    End Property
    Public Property EventContent() As Integer
        Get
            EventContent = m_EventContent
        End Get
        Set(ByVal Value As Integer)
            m_EventContent = Value
        End Set
    End Property

    ''' <summary>
    ''' Button starts at -1, so a handler reading 0 knows the sender assigned it; EventContent
    ''' starts at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Button = -1
        Me.EventContent = 0
    End Sub
End Class

''' <summary>
''' Carries a button value and mouse X/Y coordinates; a new instance holds Button = -1 at position
''' (0, 0).
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("UpdatePJStsReqEventArgs_NET.UpdatePJStsReqEventArgs")> Public NotInheritable Class UpdatePJStsReqEventArgs
    Inherits System.EventArgs

    Private m_Button As Integer
    Private m_MouseX As Integer
    Private m_MouseY As Integer

    Public Property Button() As Integer
        Get
            Button = m_Button
        End Get
        Set(ByVal Value As Integer)
            m_Button = Value
        End Set
    End Property
    Public Property MouseX() As Integer
        Get
            MouseX = m_MouseX
        End Get
        Set(ByVal Value As Integer)
            m_MouseX = Value
        End Set
    End Property
    Public Property MouseY() As Integer
        Get
            MouseY = m_MouseY
        End Get
        Set(ByVal Value As Integer)
            m_MouseY = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.Button = -1
        Me.MouseX = 0
        Me.MouseY = 0
    End Sub
End Class

''' <summary>
''' Reports a step's outcome as an enum result plus communication and error codes.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("ExecuteStepResultArgs_NET.ExecuteStepResultArgs")> Public NotInheritable Class ExecuteStepResultArgs
    Inherits System.EventArgs
    ''' <summary>
    ''' Success is pinned at 0, so ConditionError is 1 and CommError is 2.
    ''' </summary>
    Public Enum ExecuteResult
        Success = 0
        ConditionError
        CommError
    End Enum

    Private m_Result As ExecuteResult
    Private m_CommResult As Integer
    Private m_ErrCode As Integer
    ''' <summary>
    ''' ErrCodeDetail is a 64-bit Long, while ErrCode and CommResult are 32-bit Integers.
    ''' </summary>
    Private m_ErrCodeDetail As Long
    Public Property Result() As ExecuteResult
        Get
            Result = m_Result
        End Get
        Set(ByVal Value As ExecuteResult)
            m_Result = Value
        End Set
    End Property
    Public Property CommResult() As Integer
        Get
            CommResult = m_CommResult
        End Get
        Set(ByVal Value As Integer)
            m_CommResult = Value
        End Set
    End Property
    Public Property ErrCode() As Integer
        Get
            ErrCode = m_ErrCode
        End Get
        Set(ByVal Value As Integer)
            m_ErrCode = Value
        End Set
    End Property
    Public Property ErrCodeDetail() As Long
        Get
            ErrCodeDetail = m_ErrCodeDetail
        End Get
        Set(ByVal Value As Long)
            m_ErrCodeDetail = Value
        End Set
    End Property
    ''' <summary>
    ''' The default Result is ConditionError rather than Success, so a result object that is never
    ''' filled in reads as a failure; the numeric codes start at 0.
    ''' </summary>
    Public Sub New()
MyBase.New
        m_Result = ExecuteResult.ConditionError
        m_CommResult = 0
        m_ErrCode = 0
        m_ErrCodeDetail = 0
    End Sub
    ''' <summary>
    ''' Copies all four values from another instance through its properties into the new fields.
    ''' Reading e.Result dereferences e directly, so passing Nothing raises a NullReferenceException
    ''' before any field is set.
    ''' </summary>
    Public Sub New(ByVal e As ExecuteStepResultArgs)
MyBase.New
        m_Result = e.Result
        m_CommResult = e.CommResult
        m_ErrCode = e.ErrCode
        m_ErrCodeDetail = e.ErrCodeDetail
    End Sub
End Class
