''' <summary>
''' Shows the request code and asks for the projector's logo password.
''' </summary>
Public Class LogoPasswordConfirmForm
    Inherits System.Windows.Forms.Form

    Public RequestCode As String
    Public Password As String

End Class
