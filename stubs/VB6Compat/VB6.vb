' Stands in for Microsoft.VisualBasic.Compatibility's VB6 support module, which Mono doesn't ship:
' only GetItemString, the one member LogoForm calls.
Imports System.Windows.Forms

Public Module VB6
    ''' <summary>The text of item Index of a ComboBox, as the list shows it.</summary>
    Public Function GetItemString(ByVal Box As ComboBox, ByVal Index As Integer) As String
        Return Box.GetItemText(Box.Items(Index))
    End Function
End Module
