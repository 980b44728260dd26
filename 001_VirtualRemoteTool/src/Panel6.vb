''' <summary>
''' Wizard step 6.
''' </summary>
Public Class Panel6
    Inherits PanelBase

End Class
