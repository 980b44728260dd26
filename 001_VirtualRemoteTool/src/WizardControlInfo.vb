'Wizard
Public Class WizardControlInfo
    ''' <summary>
    ''' Success is 0 and every failure is negative, with one block starting at -1000 and ErrAppSepa
    ''' alone at -2000. The values are written out, so reordering members does not change them.
    ''' </summary>
    Public Enum WizardCondition
        Success                         =   0
        ErrPjSepa                       = -1000
        ErrStandby                      = -1001
        ErrCooling                      = -1002
        ErrInputTerm                    = -1003
        ErrNoSignal                     = -1004
        ErrConditionCheckTimeout        = -1005
        ErrDriver                       = -1006
        ErrNotConnection                = -1007
        ErrNotSupportPJ                 = -1008
        ErrPicMuteOn                    = -1009
        ErrTurnOn                       = -1010
        ErrLensCoverClose               = -1011
        ErrAppSepa                      = -2000
    End Enum
    '=========================================================================
    'Current Step
    Public Enum CurrentStepVal
        ''' <summary>
        ''' NoStep is -1, so the members after it keep counting from there: Step1 is 0, Step2 is 1,
        ''' and so on up to Step6 at 5. Any code that converts steps to integers must expect these
        ''' offsets.
        ''' </summary>
        NoStep = -1
        Step1
        Step2
        Step3
        Step4
        Step5
        Step6
    End Enum
    Private m_CurrentStep As CurrentStepVal
    Property CurrentStep() As CurrentStepVal
        Get
            Return m_CurrentStep
        End Get
        Set(ByVal Value As CurrentStepVal)
            ' No check is made here, so any CurrentStepVal value, including a cast integer outside
            ' the listed members, is stored as given.
            m_CurrentStep = Value
        End Set
    End Property
    'Comm Result
    Private m_CommResult As Integer
    ''' <summary>
    ''' Held as a plain Integer rather than a WizardCondition, so the property accepts any value
    ''' without a range check.
    ''' </summary>
    Property CommResult() As Integer
        Get
            Return m_CommResult
        End Get
        Set(ByVal Value As Integer)
            m_CommResult = Value
        End Set
    End Property
    'Error Code
    Private m_ErrCode As Integer

    Property ErrCode() As Integer
        Get
            Return m_ErrCode
        End Get
        Set(ByVal Value As Integer)
            m_ErrCode = Value
        End Set
    End Property
    'Error Code Detail (Timeout needs Detail)
    Private m_ErrCodeDetail As Long
    ''' <summary>
    ''' Long gives this detail a 64-bit range, wider than the Integer ErrCode it goes with.
    ''' </summary>
    Property ErrCodeDetail() As Long
        Get
            Return m_ErrCodeDetail
        End Get
        Set(ByVal Value As Long)
            m_ErrCodeDetail = Value
        End Set
    End Property
    'Check Display Switch failed
    Private m_DisplaySwitchFail As Boolean
    Property DisplaySwitchFailStatus() As Boolean
        Get
            Return m_DisplaySwitchFail
        End Get
        Set(ByVal Value As Boolean)
            m_DisplaySwitchFail = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the same field as DisplaySwitchFailStatus, so a value set through that property shows
    ''' up here at once.
    ''' </summary>
    ReadOnly Property IsDisplaySwitchFail() As Boolean
        Get
            Return m_DisplaySwitchFail
        End Get
    End Property
    'BankID
    Private m_MdlBase As Byte
    Property MdlBase() As Byte
        Get
            Return m_MdlBase
        End Get
        Set(ByVal Value As Byte)
            m_MdlBase = Value
        End Set
    End Property
    'ModelID
    Private m_MdlId As Byte
    Property MdlId() As Byte
        Get
            Return m_MdlId
        End Get
        Set(ByVal Value As Byte)
            m_MdlId = Value
        End Set
    End Property
    'ModelType
    Private m_MdlType As Byte
    Property MdlType() As Byte
        Get
            Return m_MdlType
        End Get
        Set(ByVal Value As Byte)
            m_MdlType = Value
        End Set
    End Property
    'Manufacturing Year
    Private m_MdlYear As Byte
    Property MdlYear() As Byte
        Get
            Return m_MdlYear
        End Get
        Set(ByVal Value As Byte)
            m_MdlYear = Value
        End Set
    End Property
    'Profile ProjiectName
    Private m_ConnectPjName As String
    Property ConnectPjName() As String
        Get
            Return m_ConnectPjName
        End Get
        Set(ByVal Value As String)
            m_ConnectPjName = Value
        End Set
    End Property
    'Profile ProfileIndex
    Private m_ProfileIndex As Integer
    Property ProfileIndex() As Integer
        Get
            Return m_ProfileIndex
        End Get
        Set(ByVal Value As Integer)
            m_ProfileIndex = Value
        End Set
    End Property


    Public Sub New()
        m_CurrentStep = CurrentStepVal.NoStep
        m_CommResult = 0

        m_ErrCode = 0
        m_ErrCodeDetail = 0
        m_DisplaySwitchFail = False

        ' The default is 255, the largest Byte value, while the other model bytes start at 0.
        m_MdlBase = 255
        m_MdlId = 0
        m_MdlType = 0
        m_MdlYear = 0
        ' Until a name is set, ConnectPjName returns Nothing, not an empty string.
        m_ConnectPjName = Nothing
        m_ProfileIndex = 0
    End Sub

    ''' <summary>
    ''' Overwrites all eleven fields of this instance with the values read through e's properties.
    ''' Passing Nothing raises a NullReferenceException on the first read. A field added to the
    ''' class also needs a line here and in New, or copies will silently lose it.
    ''' </summary>
    Public Sub Copy(ByVal e As WizardControlInfo)
        m_CurrentStep = e.CurrentStep
        m_CommResult = e.CommResult

        m_ErrCode = e.ErrCode
        m_ErrCodeDetail = e.ErrCodeDetail
        m_DisplaySwitchFail = e.DisplaySwitchFailStatus

        m_MdlBase = e.MdlBase
        m_MdlId = e.MdlId
        m_MdlType = e.MdlType
        m_MdlYear = e.MdlYear
        m_ConnectPjName = e.ConnectPjName
        m_ProfileIndex = e.ProfileIndex
    End Sub


End Class
