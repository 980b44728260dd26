''' <summary>
''' Reads and writes values in one ini file through the Win32 private profile functions. The
''' directory and file name are joined once in the constructor. Every public method passes
''' IniFilePath to the matching kernel32 call, so all reads and writes go to that single file. The
''' class caches nothing, so each call goes to the file itself.
''' </summary>
Public Class IniFileAccess
    ' ini file path
    Protected m_sIniFilePath As String

    ' API function delaration 
    Private Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Auto Function GetPrivateProfileInt Lib "KERNEL32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Takes a raw IntPtr buffer instead of a StringBuilder because section data is a run of
    ''' null-separated key=value strings, and StringBuilder marshaling would stop at the first null.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileSection Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpReturnedString As IntPtr, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Returns zero on failure, and WriteProfileString turns that into False.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "KERNEL32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpParameter As String, ByVal lpFileName As String) As Integer

    ' constructor
    Public Sub New(ByVal sPath As String, ByVal sFileName As String)
        ' get ini file path
        m_sIniFilePath = sPath & "\" & sFileName
    End Sub


    ' return ini file path
    Public ReadOnly Property IniFilePath() As String
        Get
            Return m_sIniFilePath
        End Get
    End Property


    ' get value (string)
    Public Function GetProfileString(ByVal SelectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        ' return string
        Dim sResult As New System.Text.StringBuilder(1024)


        ' get value
        IniFileAccess.GetPrivateProfileString(SelectionName, KeyName, DefaultValue, sResult, sResult.Capacity, IniFilePath)

        ' return value
        Return sResult.ToString
    End Function


    ' get value (int)
    Public Function GetProfileInt(ByVal SelectionName As String, ByVal KeyName As String, ByVal DefaultValue As Integer) As Integer
        ' return value
        Dim iResult As Integer

        ' get value
        iResult = IniFileAccess.GetPrivateProfileInt(SelectionName, KeyName, DefaultValue, IniFilePath)

        ' return value
        Return iResult
    End Function


    ' get value (string array into section)
    Public Function GetProfileSection(ByVal SelectionName As String, ByRef StrData() As String) As Integer
        ' return value
        Dim length As Integer
        ' Holds the count of characters the API copied, not counting the final terminating null.
        ' It is zero for a missing or empty section.
        Dim actualValueSize As Integer
        Dim sResult As New System.Text.StringBuilder(32767)
        Dim nptr As IntPtr

        Try
            ' get value
            nptr = System.Runtime.InteropServices.Marshal.AllocHGlobal(32767 * System.Runtime.InteropServices.Marshal.SystemDefaultCharSize)
            ' The 32767 passed here is in characters, which matches the allocation above, since
            ' that multiplies by the platform character size to get bytes.
            actualValueSize = IniFileAccess.GetPrivateProfileSection(SelectionName, nptr, 32767, IniFilePath)

            ' get section values
            If actualValueSize Then
                ' Dropping one character removes the null that ends the last entry, so Split
                ' yields no trailing empty item. For example, a section holding a=1 and b=2
                ' returns 8, so 7 characters are read (a=1, null, b=2), and these split into 2
                ' entries.
                Dim list As String = System.Runtime.InteropServices.Marshal.PtrToStringAuto(nptr, actualValueSize - 1)
                StrData = Split(list, vbNullChar)
                length = UBound(StrData) + 1
            Else
                ' In this case StrData keeps whatever the caller passed in.
                length = actualValueSize    ' = 0
            End If

        Catch ex As Exception
            ' Errors are only written to the console; length stays 0 and the buffer is still freed
            ' in Finally.
            System.Console.WriteLine(ex.Message)
        Finally
            ' do not forget freing memory that you allocated.
            System.Runtime.InteropServices.Marshal.FreeHGlobal(nptr)
        End Try

        ' return value
        Return length
    End Function


    ' set value (string)
    Public Function WriteProfileString(ByVal SelectionName As String, ByVal KeyName As String, ByVal SetValue As String) As Boolean
        ' return value
        Dim iResult As Integer

        ' written value 
        iResult = IniFileAccess.WritePrivateProfileString(SelectionName, KeyName, SetValue, IniFilePath)

        ' return result
        If iResult = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
