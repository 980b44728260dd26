<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.lblSetupVer = New System.Windows.Forms.Label
        Me.lblSetup = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.lblProfileVer = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.lblProfile = New System.Windows.Forms.Label
        Me.lblAppVer = New System.Windows.Forms.Label
        Me.lblApp = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.picAppIcon = New System.Windows.Forms.PictureBox
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSetupVer
        '
        resources.ApplyResources(Me.lblSetupVer, "lblSetupVer")
        Me.lblSetupVer.Name = "lblSetupVer"
        '
        'lblSetup
        '
        resources.ApplyResources(Me.lblSetup, "lblSetup")
        Me.lblSetup.Name = "lblSetup"
        '
        'cmdHelp
        '
        resources.ApplyResources(Me.cmdHelp, "cmdHelp")
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'lblProfileVer
        '
        resources.ApplyResources(Me.lblProfileVer, "lblProfileVer")
        Me.lblProfileVer.Name = "lblProfileVer"
        '
        'lblHelp
        '
        resources.ApplyResources(Me.lblHelp, "lblHelp")
        Me.lblHelp.Name = "lblHelp"
        '
        'lblProfile
        '
        resources.ApplyResources(Me.lblProfile, "lblProfile")
        Me.lblProfile.Name = "lblProfile"
        '
        'lblAppVer
        '
        resources.ApplyResources(Me.lblAppVer, "lblAppVer")
        Me.lblAppVer.Name = "lblAppVer"
        '
        'lblApp
        '
        resources.ApplyResources(Me.lblApp, "lblApp")
        Me.lblApp.Name = "lblApp"
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblLine, "lblLine")
        Me.lblLine.Name = "lblLine"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblCopyright
        '
        resources.ApplyResources(Me.lblCopyright, "lblCopyright")
        Me.lblCopyright.Name = "lblCopyright"
        '
        'lblProductName
        '
        resources.ApplyResources(Me.lblProductName, "lblProductName")
        Me.lblProductName.Name = "lblProductName"
        '
        'picAppIcon
        '
        Me.picAppIcon.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.picAppIcon, "picAppIcon")
        Me.picAppIcon.Name = "picAppIcon"
        Me.picAppIcon.TabStop = False
        '
        'AboutForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.Controls.Add(Me.picAppIcon)
        Me.Controls.Add(Me.lblSetupVer)
        Me.Controls.Add(Me.lblSetup)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.lblProfileVer)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblProfile)
        Me.Controls.Add(Me.lblAppVer)
        Me.Controls.Add(Me.lblApp)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblProductName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetupVer As System.Windows.Forms.Label
    Friend WithEvents lblSetup As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblProfileVer As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblAppVer As System.Windows.Forms.Label
    Friend WithEvents lblApp As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents lblCopyright As System.Windows.Forms.Label
    Private WithEvents lblProductName As System.Windows.Forms.Label
    Private WithEvents picAppIcon As System.Windows.Forms.PictureBox

End Class
