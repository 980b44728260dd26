''' <summary>
''' Asks for the projector's logo passcode.
''' </summary>
Public Class LogoPasscodeForm
    Inherits System.Windows.Forms.Form

    Public Passcode As String

End Class
