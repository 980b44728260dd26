''' <summary>
''' Wizard step 5.
''' </summary>
Public Class Panel5
    Inherits PanelBase

End Class
