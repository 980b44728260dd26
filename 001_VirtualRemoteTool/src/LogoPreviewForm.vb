''' <summary>
''' Shows the logo image file ViewFileName.
''' </summary>
Public Class LogoPreviewForm
    Inherits System.Windows.Forms.Form

    Public ViewFileName As String

End Class
