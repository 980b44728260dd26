<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Panel2
    Inherits VirtualRemoteTool.PanelBase

    'Panel overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Panel2))
        Me.lblInfoCaseBItem3Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem3 = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem2Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem1Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem2 = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem1 = New System.Windows.Forms.Label
        Me.lblInfoCaseBDetail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem4Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem4 = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem5Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem5 = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem6Detail = New System.Windows.Forms.Label
        Me.lblInfoCaseBItem6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblInfoCaseBItem3Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem3Detail, "lblInfoCaseBItem3Detail")
        Me.lblInfoCaseBItem3Detail.Name = "lblInfoCaseBItem3Detail"
        '
        'lblInfoCaseBItem3
        '
        resources.ApplyResources(Me.lblInfoCaseBItem3, "lblInfoCaseBItem3")
        Me.lblInfoCaseBItem3.Name = "lblInfoCaseBItem3"
        '
        'lblInfoCaseBItem2Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem2Detail, "lblInfoCaseBItem2Detail")
        Me.lblInfoCaseBItem2Detail.Name = "lblInfoCaseBItem2Detail"
        '
        'lblInfoCaseBItem1Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem1Detail, "lblInfoCaseBItem1Detail")
        Me.lblInfoCaseBItem1Detail.Name = "lblInfoCaseBItem1Detail"
        '
        'lblInfoCaseBItem2
        '
        resources.ApplyResources(Me.lblInfoCaseBItem2, "lblInfoCaseBItem2")
        Me.lblInfoCaseBItem2.Name = "lblInfoCaseBItem2"
        '
        'lblInfoCaseBItem1
        '
        resources.ApplyResources(Me.lblInfoCaseBItem1, "lblInfoCaseBItem1")
        Me.lblInfoCaseBItem1.Name = "lblInfoCaseBItem1"
        '
        'lblInfoCaseBDetail
        '
        resources.ApplyResources(Me.lblInfoCaseBDetail, "lblInfoCaseBDetail")
        Me.lblInfoCaseBDetail.Name = "lblInfoCaseBDetail"
        '
        'lblInfoCaseBItem4Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem4Detail, "lblInfoCaseBItem4Detail")
        Me.lblInfoCaseBItem4Detail.Name = "lblInfoCaseBItem4Detail"
        '
        'lblInfoCaseBItem4
        '
        resources.ApplyResources(Me.lblInfoCaseBItem4, "lblInfoCaseBItem4")
        Me.lblInfoCaseBItem4.Name = "lblInfoCaseBItem4"
        '
        'lblInfoCaseBItem5Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem5Detail, "lblInfoCaseBItem5Detail")
        Me.lblInfoCaseBItem5Detail.Name = "lblInfoCaseBItem5Detail"
        '
        'lblInfoCaseBItem5
        '
        resources.ApplyResources(Me.lblInfoCaseBItem5, "lblInfoCaseBItem5")
        Me.lblInfoCaseBItem5.Name = "lblInfoCaseBItem5"
        '
        'lblInfoCaseBItem6Detail
        '
        resources.ApplyResources(Me.lblInfoCaseBItem6Detail, "lblInfoCaseBItem6Detail")
        Me.lblInfoCaseBItem6Detail.Name = "lblInfoCaseBItem6Detail"
        '
        'lblInfoCaseBItem6
        '
        resources.ApplyResources(Me.lblInfoCaseBItem6, "lblInfoCaseBItem6")
        Me.lblInfoCaseBItem6.Name = "lblInfoCaseBItem6"
        '
        'Panel2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblInfoCaseBItem6Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem6)
        Me.Controls.Add(Me.lblInfoCaseBItem5Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem5)
        Me.Controls.Add(Me.lblInfoCaseBItem4Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem4)
        Me.Controls.Add(Me.lblInfoCaseBItem3Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem3)
        Me.Controls.Add(Me.lblInfoCaseBItem2Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem1Detail)
        Me.Controls.Add(Me.lblInfoCaseBItem2)
        Me.Controls.Add(Me.lblInfoCaseBItem1)
        Me.Controls.Add(Me.lblInfoCaseBDetail)
        Me.Name = "Panel2"
        Me.Controls.SetChildIndex(Me.lblInfoCaseBDetail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem1, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem2, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem1Detail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem2Detail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem3, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem3Detail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem4, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem4Detail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem5, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem5Detail, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem6, 0)
        Me.Controls.SetChildIndex(Me.lblInfoCaseBItem6Detail, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfoCaseBItem3Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem3 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem2Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem1Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem2 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem1 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBDetail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem4Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem4 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem5Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem5 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem6Detail As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseBItem6 As System.Windows.Forms.Label

End Class
