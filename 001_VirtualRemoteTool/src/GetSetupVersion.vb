''' <summary>
''' Finds the installed version of one MSI product by enumerating every installed product code
''' through msi.dll and comparing each one with a fixed product code. On a match, it asks MSI for
''' that product's VersionString property. If no product matches, GetVersion returns "---". The
''' results come back through fixed-size null-filled string buffers, which are trimmed before use.
''' </summary>
Public Class GetSetupVersion
    Private Const ERROR_SUCCESS As Integer = 0
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259
    Private Const INSTALLPROPERTY_VERSIONSTRING As String = "VersionString"
    Private Const APP_PRODUCT_CODE As String = "{3EF9E70B-5DB5-4C97-8B0C-DA84C92FE697}"
    ''' <summary>
    ''' Capacity of the ANSI buffers passed to MSI, in characters, including room for the null
    ''' terminator.
    ''' </summary>
    Private Const GETPRODUCT_STR_BUFFERLEN As Integer = 256

    ''' <summary>
    ''' Ansi marshalling sends VB strings as byte buffers to the A entry points, and the native call
    ''' writes into the preallocated string.
    ''' </summary>
    Private Declare Ansi Function MsiGetProductInfo Lib "msi.dll" Alias "MsiGetProductInfoA" ( _
        ByVal szProduct As String, _
        ByVal szAttribute As String, _
        ByVal lpValueBuf As String, _
        ByRef pcchValueBuf As Integer) As Integer

    Private Declare Ansi Function MsiEnumProducts Lib "msi.dll" Alias "MsiEnumProductsA" ( _
        ByVal iProductIndex As Integer, _
        ByVal lpProductBuf As String) As Integer

    Public Function GetVersion() As String

        Dim strVerProperty As String = Nothing
        Dim strProductBuf As String
        Dim strProductCode As String
        Dim strVerNum As String
        Dim intRes As Integer
        Dim intProductIdx As Integer
        Dim intPcchValueBuf As Integer
        Dim strSetupVersion As String = Nothing
        Dim strCutVerNum As String

        ' initialize buffers to \0
        strProductBuf = New String(Chr(0), GETPRODUCT_STR_BUFFERLEN)
        intProductIdx = 0

        ' The loop stops on the first nonzero return code, whether that is ERROR_NO_MORE_ITEMS or
        ' a real error, and the index only advances after a successful read.
        Do
            ' read the products in Windows Registry for finding the product code
            intRes = GetSetupVersion.MsiEnumProducts(intProductIdx, strProductBuf)

            ' if eof found Or anything reason except error_succes, break
            If (intRes <> ERROR_SUCCESS) = True Or intRes = ERROR_NO_MORE_ITEMS Then
                Exit Do
            Else
                If intRes = ERROR_SUCCESS Then
                    ' this loop judges that the software which an argument's product code equals is installed.
                    strProductCode = strProductBuf.ToString()

                    ' cut the string after the null char
                    If strProductCode.IndexOf(vbNullChar, StringComparison.Ordinal) >= 0 Then
                        ' The enumerated code is null-terminated inside the padded buffer, so
                        ' everything after the first null is dropped before comparing.
                        strProductCode = strProductCode.Substring(0, strProductCode.IndexOf(vbNullChar, StringComparison.Ordinal))
                    End If

                    If strProductCode = APP_PRODUCT_CODE Then
                        ' find version from the registry
                        strVerProperty = New String(Chr(0), GETPRODUCT_STR_BUFFERLEN)
                        ' On the way in this is the buffer capacity; on the way out MSI puts the
                        ' returned length in it, and that length is used to trim the padding.
                        intPcchValueBuf = GETPRODUCT_STR_BUFFERLEN
                        Try
                            GetSetupVersion.MsiGetProductInfo(strProductCode, INSTALLPROPERTY_VERSIONSTRING, strVerProperty, intPcchValueBuf)
                        Catch ex As Exception
                            Console.WriteLine(ex.Message)
                        End Try
                        strVerNum = strVerProperty.ToString()
                        strCutVerNum = strVerNum.Substring(0, intPcchValueBuf)
                        strSetupVersion = strCutVerNum
                    End If

                    ' Enumeration keeps going after a match, so if the code were listed twice, the
                    ' last version read would win.
                    intProductIdx += 1
                End If

            End If
        Loop

        ' if not installed
        If strSetupVersion = Nothing Then
            strSetupVersion = "---"
        End If

        GetVersion = strSetupVersion
    End Function
End Class
