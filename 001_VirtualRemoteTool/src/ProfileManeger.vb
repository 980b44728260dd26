''' <summary>
''' Holds the model profiles read from the profile file beside the program. Setting(0) is the
''' built-in default; the file's models [Model1] .. [ModelN] follow it. A model's keys are the
''' property names of ProfileFunctions, ProfileSubFunctions and ProfileLogoExtParams, its
''' identity Base, Id, Type and Year, and its input terminals Input1 .. Input35 = "code,name".
''' </summary>
Public Class ProfileManeger

    Public Const PROFILE_FILE_NAME As String = "Profile.ini"

    Private m_ProfileSetting As ProfileSetting
    Private m_Year() As Byte

    Public ReadOnly Property ProfileSetting() As ProfileSetting
        Get
            Return m_ProfileSetting
        End Get
    End Property

    Public Sub New(ByVal sPath As String)
        Dim ini As New IniFileAccess(sPath, PROFILE_FILE_NAME)
        Dim count As Integer = ini.GetProfileInt("Header", "Count", 0)

        m_ProfileSetting = New ProfileSetting()
        LoadProperties(ini, "Header", m_ProfileSetting.HeaderInfo)
        ReDim Preserve m_ProfileSetting.Setting(count)
        ReDim m_Year(count)
        m_Year(0) = 255

        For i As Integer = 1 To count
            Dim sec As String = "Model" & i
            Dim mdl As New ProfileModel()

            mdl.ModelCode = (CUInt(ini.GetProfileInt(sec, "Base", 0)) << 16) + (CUInt(ini.GetProfileInt(sec, "Id", 0)) << 8) + CUInt(ini.GetProfileInt(sec, "Type", 0))
            m_Year(i) = CByte(ini.GetProfileInt(sec, "Year", 0))
            LoadProperties(ini, sec, mdl.Func)
            LoadProperties(ini, sec, mdl.SubFunc)
            LoadProperties(ini, sec, mdl.LogoExtParams)

            For t As Integer = 0 To ProfileInputTerm.TERM_MAX - 1
                Dim term() As String = ini.GetProfileString(sec, "Input" & (t + 1), "").Split(","c)
                If term.Length < 2 Then Exit For
                mdl.InputTerm.Term(t) = CByte(term(0))
                mdl.InputTerm.Name(t) = term(1)
                mdl.InputTerm.Count = t + 1
            Next
            m_ProfileSetting.Setting(i) = mdl
        Next
        m_ProfileSetting.SettingCount = count
    End Sub

    ' 同名のキーがある Boolean / 数値 / 文字列プロパティを設定する
    Private Shared Sub LoadProperties(ByVal ini As IniFileAccess, ByVal sec As String, ByVal target As Object)
        For Each prop As System.Reflection.PropertyInfo In target.GetType().GetProperties()
            If prop.CanWrite AndAlso (prop.PropertyType.IsPrimitive OrElse prop.PropertyType Is GetType(String)) Then
                Dim value As String = ini.GetProfileString(sec, prop.Name, "")
                If value <> "" Then
                    prop.SetValue(target, Convert.ChangeType(value, prop.PropertyType), Nothing)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Index of the model with this code (MdlBase &lt;&lt; 16 + MdlId &lt;&lt; 8 + MdlType), or -1.
    ''' </summary>
    Public Function GetProfileIndex(ByVal modelCode As UInteger) As Integer
        For i As Integer = 1 To m_ProfileSetting.SettingCount
            If m_ProfileSetting.Setting(i).ModelCode = modelCode Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Function GetProfileIndex2(ByVal base As Byte, ByVal id As Byte, ByVal type As Byte, ByVal year As Byte) As Integer
        Dim code As UInteger = (CUInt(base) << 16) + (CUInt(id) << 8) + CUInt(type)
        For i As Integer = 1 To m_ProfileSetting.SettingCount
            If m_ProfileSetting.Setting(i).ModelCode = code AndAlso m_Year(i) = year Then
                Return i
            End If
        Next
        Return -1
    End Function

End Class
