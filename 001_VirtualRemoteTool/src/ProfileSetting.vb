''' <summary>
''' Wraps a ProfileHeaderInfo with an array of ProfileModel entries and a separate SettingCount, and
''' nothing here ties the count to the array length.
''' </summary>
Public Class ProfileSetting

    Private m_HeaderInfo As ProfileHeaderInfo
    Private m_SettingCount As Integer
    Private m_Setting() As ProfileModel


    Public Property HeaderInfo As ProfileHeaderInfo
        Get
            Return m_HeaderInfo
        End Get

        Set(ByVal value As ProfileHeaderInfo)
            m_HeaderInfo = value
        End Set
    End Property


    Public Property SettingCount() As Integer
        Get
            Return m_SettingCount
        End Get
        Set(ByVal Value As Integer)
            m_SettingCount = Value
        End Set
    End Property


    Public Property Setting() As ProfileModel()
        Get
            Return m_Setting
        End Get
        Set(ByVal Value As ProfileModel())
            m_Setting = Value
        End Set
    End Property


    Public Sub New()
        HeaderInfo = New ProfileHeaderInfo()
        SettingCount = 0
        ' ReDim on the property stores a new one-element array through the setter, and the next
        ' line fills slot 0 through the getter. A new instance therefore holds one default model
        ' while SettingCount is 0.
        ReDim Setting(0)
        Setting(0) = New ProfileModel()
    End Sub
End Class
