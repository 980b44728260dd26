<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoForm))
        Me._optType_1 = New System.Windows.Forms.RadioButton
        Me._optType_0 = New System.Windows.Forms.RadioButton
        Me.cmbFormat = New System.Windows.Forms.ComboBox
        Me.lblTransSizeD = New System.Windows.Forms.Label
        Me.lblTransSizeF = New System.Windows.Forms.Label
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.dlgLogoOpen = New System.Windows.Forms.OpenFileDialog
        Me.fraTransForm = New System.Windows.Forms.GroupBox
        Me.TransMaxSizeD = New System.Windows.Forms.Label
        Me.TransMaxSizeF = New System.Windows.Forms.Label
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdTrans = New System.Windows.Forms.Button
        Me.cboSelFile = New System.Windows.Forms.ComboBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraLogoProc = New System.Windows.Forms.GroupBox
        Me.LdView = New AxLEADLib.AxLEAD
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.btnPasswordSettings = New System.Windows.Forms.Button
        Me.LdWork1 = New AxLEADLib.AxLEAD
        Me.LdWork2 = New AxLEADLib.AxLEAD
        Me.fraTransForm.SuspendLayout()
        Me.fraLogoProc.SuspendLayout()
        CType(Me.LdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LdWork1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LdWork2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_optType_1
        '
        Me._optType_1.AccessibleDescription = Nothing
        Me._optType_1.AccessibleName = Nothing
        resources.ApplyResources(Me._optType_1, "_optType_1")
        Me._optType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optType_1.BackgroundImage = Nothing
        Me._optType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optType_1.Font = Nothing
        Me._optType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optType_1.Name = "_optType_1"
        Me._optType_1.TabStop = True
        Me._optType_1.UseVisualStyleBackColor = False
        '
        '_optType_0
        '
        Me._optType_0.AccessibleDescription = Nothing
        Me._optType_0.AccessibleName = Nothing
        resources.ApplyResources(Me._optType_0, "_optType_0")
        Me._optType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optType_0.BackgroundImage = Nothing
        Me._optType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optType_0.Font = Nothing
        Me._optType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optType_0.Name = "_optType_0"
        Me._optType_0.TabStop = True
        Me._optType_0.UseVisualStyleBackColor = False
        '
        'cmbFormat
        '
        Me.cmbFormat.AccessibleDescription = Nothing
        Me.cmbFormat.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbFormat, "cmbFormat")
        Me.cmbFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFormat.BackgroundImage = Nothing
        Me.cmbFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormat.Font = Nothing
        Me.cmbFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFormat.Name = "cmbFormat"
        '
        'lblTransSizeD
        '
        Me.lblTransSizeD.AccessibleDescription = Nothing
        Me.lblTransSizeD.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTransSizeD, "lblTransSizeD")
        Me.lblTransSizeD.BackColor = System.Drawing.SystemColors.Control
        Me.lblTransSizeD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTransSizeD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTransSizeD.Font = Nothing
        Me.lblTransSizeD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTransSizeD.Name = "lblTransSizeD"
        '
        'lblTransSizeF
        '
        Me.lblTransSizeF.AccessibleDescription = Nothing
        Me.lblTransSizeF.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTransSizeF, "lblTransSizeF")
        Me.lblTransSizeF.BackColor = System.Drawing.SystemColors.Control
        Me.lblTransSizeF.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTransSizeF.Font = Nothing
        Me.lblTransSizeF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTransSizeF.Name = "lblTransSizeF"
        '
        'cmdOpen
        '
        Me.cmdOpen.AccessibleDescription = Nothing
        Me.cmdOpen.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.BackgroundImage = Nothing
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.Font = Nothing
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.MaximumSize = New System.Drawing.Size(110, 0)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'dlgLogoOpen
        '
        resources.ApplyResources(Me.dlgLogoOpen, "dlgLogoOpen")
        '
        'fraTransForm
        '
        Me.fraTransForm.AccessibleDescription = Nothing
        Me.fraTransForm.AccessibleName = Nothing
        resources.ApplyResources(Me.fraTransForm, "fraTransForm")
        Me.fraTransForm.BackColor = System.Drawing.SystemColors.Control
        Me.fraTransForm.BackgroundImage = Nothing
        Me.fraTransForm.Controls.Add(Me.TransMaxSizeD)
        Me.fraTransForm.Controls.Add(Me.TransMaxSizeF)
        Me.fraTransForm.Controls.Add(Me.cmbFormat)
        Me.fraTransForm.Controls.Add(Me.cmdPreview)
        Me.fraTransForm.Controls.Add(Me._optType_1)
        Me.fraTransForm.Controls.Add(Me._optType_0)
        Me.fraTransForm.Controls.Add(Me.lblTransSizeD)
        Me.fraTransForm.Controls.Add(Me.lblTransSizeF)
        Me.fraTransForm.Font = Nothing
        Me.fraTransForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTransForm.Name = "fraTransForm"
        Me.fraTransForm.TabStop = False
        '
        'TransMaxSizeD
        '
        Me.TransMaxSizeD.AccessibleDescription = Nothing
        Me.TransMaxSizeD.AccessibleName = Nothing
        resources.ApplyResources(Me.TransMaxSizeD, "TransMaxSizeD")
        Me.TransMaxSizeD.BackColor = System.Drawing.SystemColors.Control
        Me.TransMaxSizeD.Cursor = System.Windows.Forms.Cursors.Default
        Me.TransMaxSizeD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TransMaxSizeD.Font = Nothing
        Me.TransMaxSizeD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TransMaxSizeD.Name = "TransMaxSizeD"
        '
        'TransMaxSizeF
        '
        Me.TransMaxSizeF.AccessibleDescription = Nothing
        Me.TransMaxSizeF.AccessibleName = Nothing
        resources.ApplyResources(Me.TransMaxSizeF, "TransMaxSizeF")
        Me.TransMaxSizeF.BackColor = System.Drawing.SystemColors.Control
        Me.TransMaxSizeF.Cursor = System.Windows.Forms.Cursors.Default
        Me.TransMaxSizeF.Font = Nothing
        Me.TransMaxSizeF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TransMaxSizeF.Name = "TransMaxSizeF"
        '
        'cmdPreview
        '
        Me.cmdPreview.AccessibleDescription = Nothing
        Me.cmdPreview.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdPreview, "cmdPreview")
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPreview.BackgroundImage = Nothing
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Font = Nothing
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.MaximumSize = New System.Drawing.Size(311, 0)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'cmdTrans
        '
        Me.cmdTrans.AccessibleDescription = Nothing
        Me.cmdTrans.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdTrans, "cmdTrans")
        Me.cmdTrans.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrans.BackgroundImage = Nothing
        Me.cmdTrans.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrans.Font = Nothing
        Me.cmdTrans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrans.MaximumSize = New System.Drawing.Size(110, 0)
        Me.cmdTrans.Name = "cmdTrans"
        Me.cmdTrans.UseVisualStyleBackColor = True
        '
        'cboSelFile
        '
        Me.cboSelFile.AccessibleDescription = Nothing
        Me.cboSelFile.AccessibleName = Nothing
        resources.ApplyResources(Me.cboSelFile, "cboSelFile")
        Me.cboSelFile.BackColor = System.Drawing.SystemColors.Window
        Me.cboSelFile.BackgroundImage = Nothing
        Me.cboSelFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSelFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelFile.Font = Nothing
        Me.cboSelFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSelFile.Name = "cboSelFile"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleDescription = Nothing
        Me.cmdCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.BackgroundImage = Nothing
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = Nothing
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(110, 0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'fraLogoProc
        '
        Me.fraLogoProc.AccessibleDescription = Nothing
        Me.fraLogoProc.AccessibleName = Nothing
        resources.ApplyResources(Me.fraLogoProc, "fraLogoProc")
        Me.fraLogoProc.BackColor = System.Drawing.SystemColors.Control
        Me.fraLogoProc.BackgroundImage = Nothing
        Me.fraLogoProc.Controls.Add(Me.LdView)
        Me.fraLogoProc.Controls.Add(Me.cmdOpen)
        Me.fraLogoProc.Controls.Add(Me.cboSelFile)
        Me.fraLogoProc.Controls.Add(Me.fraTransForm)
        Me.fraLogoProc.Font = Nothing
        Me.fraLogoProc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLogoProc.Name = "fraLogoProc"
        Me.fraLogoProc.TabStop = False
        '
        'LdView
        '
        Me.LdView.AccessibleDescription = Nothing
        Me.LdView.AccessibleName = Nothing
        resources.ApplyResources(Me.LdView, "LdView")
        Me.LdView.Name = "LdView"
        Me.LdView.OcxState = CType(resources.GetObject("LdView.OcxState"), System.Windows.Forms.AxHost.State)
        Me.LdView.TabStop = False
        '
        'cmdHelp
        '
        Me.cmdHelp.AccessibleDescription = Nothing
        Me.cmdHelp.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdHelp, "cmdHelp")
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.BackgroundImage = Nothing
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = Nothing
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.MaximumSize = New System.Drawing.Size(110, 0)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'btnPasswordSettings
        '
        Me.btnPasswordSettings.AccessibleDescription = Nothing
        Me.btnPasswordSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPasswordSettings, "btnPasswordSettings")
        Me.btnPasswordSettings.BackgroundImage = Nothing
        Me.btnPasswordSettings.Font = Nothing
        Me.btnPasswordSettings.Name = "btnPasswordSettings"
        Me.btnPasswordSettings.UseVisualStyleBackColor = True
        '
        'LdWork1
        '
        Me.LdWork1.AccessibleDescription = Nothing
        Me.LdWork1.AccessibleName = Nothing
        resources.ApplyResources(Me.LdWork1, "LdWork1")
        Me.LdWork1.Name = "LdWork1"
        Me.LdWork1.OcxState = CType(resources.GetObject("LdWork1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'LdWork2
        '
        Me.LdWork2.AccessibleDescription = Nothing
        Me.LdWork2.AccessibleName = Nothing
        resources.ApplyResources(Me.LdWork2, "LdWork2")
        Me.LdWork2.Name = "LdWork2"
        Me.LdWork2.OcxState = CType(resources.GetObject("LdWork2.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'LogoForm
        '
        Me.AcceptButton = Me.cmdTrans
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.LdWork2)
        Me.Controls.Add(Me.LdWork1)
        Me.Controls.Add(Me.btnPasswordSettings)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdTrans)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraLogoProc)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogoForm"
        Me.fraTransForm.ResumeLayout(False)
        Me.fraTransForm.PerformLayout()
        Me.fraLogoProc.ResumeLayout(False)
        Me.fraLogoProc.PerformLayout()
        CType(Me.LdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LdWork1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LdWork2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents _optType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optType_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Public WithEvents lblTransSizeD As System.Windows.Forms.Label
    Public WithEvents lblTransSizeF As System.Windows.Forms.Label
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents dlgLogoOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents fraTransForm As System.Windows.Forms.GroupBox
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdTrans As System.Windows.Forms.Button
    Public WithEvents cboSelFile As System.Windows.Forms.ComboBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents fraLogoProc As System.Windows.Forms.GroupBox
    Friend WithEvents LdView As AxLEADLib.AxLEAD
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents btnPasswordSettings As System.Windows.Forms.Button
    Friend WithEvents LdWork1 As AxLEADLib.AxLEAD
    Friend WithEvents LdWork2 As AxLEADLib.AxLEAD
    Public WithEvents TransMaxSizeD As System.Windows.Forms.Label
    Public WithEvents TransMaxSizeF As System.Windows.Forms.Label
End Class
