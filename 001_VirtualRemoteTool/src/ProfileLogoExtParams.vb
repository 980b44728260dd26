''' <summary>
''' Holds logo-related settings: four string fields, a UInt32 address, size and resolution integers,
''' four wait values and an encryption value. The constructor runs Initialize, which resets every
''' field to Nothing or a DEF_ constant. Copy overwrites every field from another instance, so one
''' object can be reset and refilled in place. IsLogoExtParamsAvailable reports whether three of the
''' string fields have been set.
''' </summary>
Public Class ProfileLogoExtParams

    ''' <summary>
    ''' These are the defaults that Initialize assigns. MaxSize, ResolutionH and ResolutionV share
    ''' DEF_INVALID_LOGODATA, so all three read zero after a reset, and only ChgWriteModeAfterWait
    ''' starts non-zero, at 3.
    ''' </summary>
    Public Const DEF_INVALID_LOGODATA As Integer = 0
    Public Const DEF_POFF_AFTER_WAIT As Integer = 0
    Public Const DEF_CHG_STANDBYMODE_AFTER_WAIT As Integer = 0
    Public Const DEF_CHG_WRITEMODE_AFTER_WAIT As Integer = 3
    Public Const DEF_PJ_REBOOT_WAIT As Integer = 0
    Public Const DEF_ENCRYPTION As Integer = 0

    Private m_ModelField As String
    Private m_ModelField2 As String
    Private m_OEMField As String
    Private m_DerivedField As String
    Private m_SaveAddr As UInt32
    Private m_MaxSize As Integer
    Private m_ResolutionH As Integer
    Private m_ResolutionV As Integer
    Private m_PowerOffAfterWait As Integer
    Private m_ChgStandbyModeAfterWait As Integer
    Private m_ChgWriteModeAfterWait As Integer
    Private m_RebootWait As Integer
    Private m_Encryption As Integer

    ''' <summary>
    ''' True only when ModelField, OEMField and DerivedField all differ from Nothing; ModelField2
    ''' and the numeric fields are not checked. In VB string comparison Nothing equals an empty
    ''' string, so a field holding an empty string also makes this False.
    ''' </summary>
    Public ReadOnly Property IsLogoExtParamsAvailable() As Boolean
        Get
            Dim Available As Boolean = False
            If m_ModelField <> Nothing AndAlso m_OEMField <> Nothing AndAlso m_DerivedField <> Nothing Then
                Available = True
            End If
            Return Available
        End Get
    End Property

    Public Property ModelField() As String
        Get
            Return m_ModelField
        End Get
        Set(ByVal value As String)
            m_ModelField = value
        End Set
    End Property

    Public Property ModelField2() As String
        Get
            Return m_ModelField2
        End Get
        Set(ByVal value As String)
            m_ModelField2 = value
        End Set
    End Property

    Public Property OEMField() As String
        Get
            Return m_OEMField
        End Get
        Set(ByVal value As String)
            m_OEMField = value
        End Set
    End Property

    Public Property DerivedField() As String
        Get
            Return m_DerivedField
        End Get
        Set(ByVal value As String)
            m_DerivedField = value
        End Set
    End Property

    Public Property SaveAddr() As UInt32
        Get
            Return m_SaveAddr
        End Get
        Set(ByVal value As UInt32)
            m_SaveAddr = value
        End Set
    End Property

    Public Property MaxSize() As Integer
        Get
            Return m_MaxSize
        End Get
        Set(ByVal value As Integer)
            m_MaxSize = value
        End Set
    End Property

    Public Property ResolutionH() As Integer
        Get
            Return m_ResolutionH
        End Get
        Set(ByVal value As Integer)
            m_ResolutionH = value
        End Set
    End Property

    Public Property ResolutionV() As Integer
        Get
            Return m_ResolutionV
        End Get
        Set(ByVal value As Integer)
            m_ResolutionV = value
        End Set
    End Property

    Public Property PowerOffAfterWait() As Integer
        Get
            Return m_PowerOffAfterWait
        End Get
        Set(ByVal value As Integer)
            m_PowerOffAfterWait = value
        End Set
    End Property

    Public Property ChgStandbyModeAfterWait() As Integer
        Get
            Return m_ChgStandbyModeAfterWait
        End Get
        Set(ByVal value As Integer)
            m_ChgStandbyModeAfterWait = value
        End Set
    End Property

    Public Property ChgWriteModeAfterWait() As Integer
        Get
            Return m_ChgWriteModeAfterWait
        End Get
        Set(ByVal value As Integer)
            m_ChgWriteModeAfterWait = value
        End Set
    End Property

    Public Property RebootWait() As Integer
        Get
            Return m_RebootWait
        End Get
        Set(ByVal value As Integer)
            m_RebootWait = value
        End Set
    End Property

    Public Property Encryption() As Integer
        Get
            Return m_Encryption
        End Get
        Set(ByVal value As Integer)
            m_Encryption = value
        End Set
    End Property

    Public Sub New()

        Initialize()

    End Sub

    ''' <summary>
    ''' Restores the state of a new instance: strings to Nothing, SaveAddr to 0, MaxSize and both
    ''' resolutions to DEF_INVALID_LOGODATA, and the wait and encryption fields to their DEF_
    ''' constants. Calling it again on an object that is already reset changes nothing.
    ''' </summary>
    Public Sub Initialize()

        ModelField = Nothing
        ModelField2 = Nothing
        OEMField = Nothing
        DerivedField = Nothing
        ' Nothing assigned to a UInt32 becomes 0.
        SaveAddr = Nothing
        MaxSize = DEF_INVALID_LOGODATA
        ResolutionH = DEF_INVALID_LOGODATA
        ResolutionV = DEF_INVALID_LOGODATA
        PowerOffAfterWait = DEF_POFF_AFTER_WAIT
        ChgStandbyModeAfterWait = DEF_CHG_STANDBYMODE_AFTER_WAIT
        ChgWriteModeAfterWait = DEF_CHG_WRITEMODE_AFTER_WAIT
        RebootWait = DEF_PJ_REBOOT_WAIT
        Encryption = DEF_ENCRYPTION

    End Sub

    ''' <summary>
    ''' Overwrites all thirteen fields of this instance with those of src, including ModelField2,
    ''' which IsLogoExtParamsAvailable ignores. Strings are immutable, so sharing their references
    ''' is enough, and later assignments on src do not reach this object. Passing Nothing for src
    ''' throws NullReferenceException on the first read.
    ''' </summary>
    Public Sub Copy(ByVal src As ProfileLogoExtParams)

        ModelField = src.ModelField
        ModelField2 = src.ModelField2
        OEMField = src.OEMField
        DerivedField = src.DerivedField
        SaveAddr = src.SaveAddr
        MaxSize = src.MaxSize
        ResolutionH = src.ResolutionH
        ResolutionV = src.ResolutionV
        PowerOffAfterWait = src.PowerOffAfterWait
        ChgStandbyModeAfterWait = src.ChgStandbyModeAfterWait
        ChgWriteModeAfterWait = src.ChgWriteModeAfterWait
        RebootWait = src.RebootWait
        Encryption = src.Encryption

    End Sub

End Class
