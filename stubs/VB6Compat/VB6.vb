' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library), which is not
' to be had here: only the member the program calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Public Function GetItemString(ByVal LB As System.Windows.Forms.ListControl, ByVal Index As Integer) As String
            Return CType(LB, Object).Items(Index).ToString()
        End Function
    End Module
End Namespace
