''' <summary>
''' Wizard step 4.
''' </summary>
Public Class Panel4
    Inherits PanelBase

End Class
