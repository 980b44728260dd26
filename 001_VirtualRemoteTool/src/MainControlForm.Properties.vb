'==========================================================================================
'   Partial Class of MainControlForm
'==========================================================================================
Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Read-only view of m_Demo. This part of the class has no setter, so only code inside the
    ''' class can change the flag, through the field.
    ''' </summary>
    Public ReadOnly Property IsDemo() As Boolean
        Get
            Return m_Demo
        End Get
    End Property

#Region "AppCtlInf"
    ''' <summary>
    ''' Plain accessor with no checks. Whatever is assigned, including Nothing, is stored and handed
    ''' back as is. CurrentProfile relies on it being assigned.
    ''' </summary>
    Public Property AppCtlInf() As AppControlInfo
        Get
            Return m_AppCtlInf
        End Get
        Set(ByVal Value As AppControlInfo)
            m_AppCtlInf = Value
        End Set
    End Property
#End Region

#Region "CommSdk"
    Public Property CommSdk() As PelviNexCtlIf
        Get
            Return m_CommSdk
        End Get
        Set(ByVal Value As PelviNexCtlIf)
            m_CommSdk = Value
        End Set
    End Property
#End Region

#Region "CommDevId"
    Public Property CommDevId() As Integer
        Get
            Return m_CommDevId
        End Get
        Set(ByVal Value As Integer)
            m_CommDevId = Value
        End Set
    End Property
#End Region

#Region "WizardControl"
    Public Property WizardControl() As WizardControlInfo
        Get
            Return m_WizardControlInfo
        End Get
        Set(ByVal Value As WizardControlInfo)
            m_WizardControlInfo = Value
        End Set
    End Property
#End Region

#Region "Profile"
    ''' <summary>
    ''' Like AppCtlInf, this must hold a value before CurrentProfile is read, because that property
    ''' calls into it directly.
    ''' </summary>
    Public Property Profile() As ProfileManeger
        Get
            Return m_Profile
        End Get
        Set(ByVal Value As ProfileManeger)
            m_Profile = Value
        End Set
    End Property
#End Region


#Region "IsProcessing"
    ''' <summary>
    ''' Shares m_Process with the private Process property below. Outside code may only read this
    ''' flag, while the form itself sets it through Process.
    ''' </summary>
    Public ReadOnly Property IsProcessing() As Boolean
        Get
            Return m_Process
        End Get
    End Property

#End Region

#Region "Process"
    ''' <summary>
    ''' Private writable counterpart of IsProcessing. A value set here shows through IsProcessing at
    ''' once, because both use m_Process.
    ''' </summary>
    Private Property Process() As Boolean
        Get
            Return m_Process
        End Get
        Set(ByVal Value As Boolean)
            m_Process = Value
        End Set
    End Property

#End Region


    Public Property FrmManeger() As FormManeger
        Get
            Return m_FormManeger
        End Get
        Set(ByVal Value As FormManeger)
            m_FormManeger = Value
        End Set
    End Property

#Region "IsLogoTransProcessing"
    ''' <summary>
    ''' Read-only view of m_LogoTrans. Like IsDemo, it has no setter here, so only code within the
    ''' class changes it.
    ''' </summary>
    Public ReadOnly Property IsLogoTransProcessing() As Boolean
        Get
            Return m_LogoTrans
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Recomputed on every read and never cached. The current project's model code is turned into
    ''' an index into the profile settings, and that entry is returned.
    ''' </summary>
    Public ReadOnly Property CurrentProfile() As ProfileModel
        Get
            Dim atnum As Integer = Profile.GetProfileIndex(AppCtlInf.GetCurrentPjInfo.GetModelCode)
            ' A negative index falls back to the first entry. For example, if GetProfileIndex
            ' returns -1, atnum becomes 0 and Setting(0) is returned.
            If 0 > atnum Then atnum = 0
            Return Profile.ProfileSetting.Setting(atnum)
        End Get
    End Property

    Public Property PjSearch() As PelviNexSearch
        Get
            Return m_PjSearch
        End Get
        Set(ByVal Value As PelviNexSearch)
            m_PjSearch = Value
        End Set
    End Property

#Region "WorkAppOption"
    Public Property WorkAppOption() As OptionData
        Get
            Return m_WorkAppOption
        End Get
        Set(ByVal Value As OptionData)
            m_WorkAppOption = Value
        End Set
    End Property

#End Region

#Region "StateTransition"
    ''' <summary>
    ''' Held as a Byte, so only values 0 through 255 can be stored.
    ''' </summary>
    Public Property StateTransition() As Byte
        Get
            Return m_StateTransition
        End Get
        Set(ByVal value As Byte)
            m_StateTransition = value
        End Set
    End Property

#End Region

#Region "I2CFreq"
    ''' <summary>
    ''' Stored as given, with no range check. Any Integer value is accepted here and by I2CTOut.
    ''' </summary>
    Public Property I2CFreq() As Integer
        Get
            Return m_I2CFreq
        End Get
        Set(ByVal Value As Integer)
            m_I2CFreq = Value
        End Set
    End Property

#End Region

#Region "I2CTOut"
    Public Property I2CTOut() As Integer
        Get
            Return m_I2CTOut
        End Get
        Set(ByVal Value As Integer)
            m_I2CTOut = Value
        End Set
    End Property

#End Region

    Public Property CommLogic() As Integer
        Get
            Return m_CommLogic
        End Get
        Set(ByVal value As Integer)
            m_CommLogic = value
        End Set
    End Property

#Region "IsCommLog"
    ''' <summary>
    ''' Read-only view of m_CommLog. As with IsDemo, only code inside the class can change it.
    ''' </summary>
    Public ReadOnly Property IsCommLog() As Boolean
        Get
            Return m_CommLog
        End Get
    End Property

#End Region

#Region "PasswordStatus"
    Public Property PasswordStatus() As Boolean
        Get
            Return m_PasswordStatus
        End Get
        Set(ByVal Value As Boolean)
            m_PasswordStatus = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Any string is kept unchanged, including Nothing or an empty string.
    ''' </summary>
    Public Property RequestCode() As String
        Get
            Return m_RequestCode
        End Get
        Set(ByVal value As String)
            m_RequestCode = value
        End Set
    End Property

End Class
