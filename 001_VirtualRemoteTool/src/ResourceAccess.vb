' Reads strings and objects from a resource set embedded in the executing assembly. The culture it
' uses is taken from the thread's CurrentCulture at construction and again on each InitCulture
' call. After LanguageCodeTable.SetCulture changes the thread culture, InitCulture must be called
' again for lookups to follow it.
Imports System.Globalization

Public Class ResourceAccess
    Private m_ci As System.Globalization.CultureInfo
    Private m_rm As System.Resources.ResourceManager

    Public Sub New(ByVal resname As String)
        InitResourceManager(resname)
    End Sub

    Private Sub InitResourceManager(ByVal resname As String)
        Dim fn As String
        fn = System.Reflection.Assembly.GetExecutingAssembly().FullName
        ' Keeps the assembly's simple name, which is the text before the first comma of FullName,
        ' so the base name becomes that name, a dot and resname.
        fn = fn.Substring(0, fn.IndexOf(","))
        fn += "."
        fn += resname
        m_rm = New System.Resources.ResourceManager(fn, System.Reflection.Assembly.GetExecutingAssembly())
        InitCulture()
    End Sub

    Public Sub InitCulture()
        m_ci = System.Threading.Thread.CurrentThread.CurrentCulture
    End Sub

    Public Function GetString(ByVal ResName As String) As String
        Dim s As String = ""
        If Not m_rm Is Nothing Then
            ' ResourceManager falls back through parent cultures to the neutral resources, and it
            ' returns Nothing when no match exists.
            s = m_rm.GetString(ResName, m_ci)
        End If
        Return s
    End Function

    Public Function GetObject(ByVal ResName As String) As Object
        Dim o As Object = Nothing
        If Not m_rm Is Nothing Then
            o = m_rm.GetObject(ResName, m_ci)
        End If
        Return o
    End Function

End Class
