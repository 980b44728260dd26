''' <summary>
''' The toolbar skin of the remote.
''' </summary>
Public Class ToolbarForm
    Inherits System.Windows.Forms.Form

    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    Public Delegate Sub ProcessingStatusDelegate(ByRef Status As Boolean)
    Public Delegate Sub ChangeLocationDelegate(ByVal sender As Object, ByVal Location As Point)

    Public Event VRTUserAction As VRTUserActionDelegate
    Public Event ProcessingStatus As ProcessingStatusDelegate
    Public Event ChangeLocation As ChangeLocationDelegate

    Public Property AppCtlInf() As AppControlInfo
    Public Property Profile() As ProfileModel

    Public Sub UpdateProjectorStatus(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)
    End Sub

    Public Sub ChangeTaskTrayMenuStatus(ByVal ActiveF As Boolean)
    End Sub

End Class
