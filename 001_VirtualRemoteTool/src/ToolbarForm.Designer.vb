<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolbarForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ToolbarForm))
        Me.tipToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctxToolbarMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssistExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHlpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInputMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.picSystemDrag = New System.Windows.Forms.PictureBox()
        Me.picSystemMenu = New System.Windows.Forms.PictureBox()
        Me.ctxToolbarMenuStrip.SuspendLayout()
        CType(Me.picSystemDrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSystemMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctxToolbarMenuStrip
        '
        Me.ctxToolbarMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHide, Me.mnuEditToolbar, Me.mnuReconnect, Me.mnuAssistExecute, Me.ToolStripSeparator1, Me.mnuHlpAbout, Me.ToolStripSeparator2, Me.mnuCancel, Me.mnuEnd})
        Me.ctxToolbarMenuStrip.Name = "ctxToolbarMenuStrip"
        Me.ctxToolbarMenuStrip.ShowImageMargin = False
        '
        'mnuHide
        '
        Me.mnuHide.Name = "mnuHide"
        resources.ApplyResources(Me.mnuHide, "mnuHide")
        '
        'mnuEditToolbar
        '
        Me.mnuEditToolbar.Name = "mnuEditToolbar"
        resources.ApplyResources(Me.mnuEditToolbar, "mnuEditToolbar")
        '
        'mnuReconnect
        '
        Me.mnuReconnect.Name = "mnuReconnect"
        resources.ApplyResources(Me.mnuReconnect, "mnuReconnect")
        '
        'mnuAssistExecute
        '
        Me.mnuAssistExecute.Name = "mnuAssistExecute"
        resources.ApplyResources(Me.mnuAssistExecute, "mnuAssistExecute")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuHlpAbout
        '
        Me.mnuHlpAbout.Name = "mnuHlpAbout"
        resources.ApplyResources(Me.mnuHlpAbout, "mnuHlpAbout")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuCancel
        '
        Me.mnuCancel.Name = "mnuCancel"
        resources.ApplyResources(Me.mnuCancel, "mnuCancel")
        '
        'mnuEnd
        '
        Me.mnuEnd.Name = "mnuEnd"
        resources.ApplyResources(Me.mnuEnd, "mnuEnd")
        '
        'ctxInputMenuStrip
        '
        Me.ctxInputMenuStrip.Name = "ctxInputMenuStrip"
        '
        'picSystemDrag
        '
        Me.picSystemDrag.Location = New System.Drawing.Point(0, 0)
        Me.picSystemDrag.Name = "picSystemDrag"
        Me.picSystemDrag.Cursor = System.Windows.Forms.Cursors.SizeAll
        '
        'picSystemMenu
        '
        Me.picSystemMenu.Name = "picSystemMenu"
        Me.tipToolTip.SetToolTip(Me.picSystemMenu, resources.GetString("picSystemMenu.ToolTip"))
        '
        'ToolbarForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.picSystemDrag)
        Me.Controls.Add(Me.picSystemMenu)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolbarForm"
        Me.ShowInTaskbar = False
        Me.ctxToolbarMenuStrip.ResumeLayout(False)
        CType(Me.picSystemDrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSystemMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tipToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ctxToolbarMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssistExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHlpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxInputMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents picSystemDrag As System.Windows.Forms.PictureBox
    Friend WithEvents picSystemMenu As System.Windows.Forms.PictureBox
End Class
