<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditToolbarForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditToolbarForm))
        Me.picBottunHelp = New System.Windows.Forms.PictureBox
        Me.picBottunOption = New System.Windows.Forms.PictureBox
        Me.picBottunLogo = New System.Windows.Forms.PictureBox
        Me.picBottunFreeze = New System.Windows.Forms.PictureBox
        Me.picBottunMute = New System.Windows.Forms.PictureBox
        Me.picBottunInput = New System.Windows.Forms.PictureBox
        Me.picBottunPower = New System.Windows.Forms.PictureBox
        Me.chkBottunPower = New System.Windows.Forms.CheckBox
        Me.chkBottunInput = New System.Windows.Forms.CheckBox
        Me.chkBottunMute = New System.Windows.Forms.CheckBox
        Me.chkBottunFreeze = New System.Windows.Forms.CheckBox
        Me.chkBottunLogo = New System.Windows.Forms.CheckBox
        Me.chkBottunOption = New System.Windows.Forms.CheckBox
        Me.chkBottunHelp = New System.Windows.Forms.CheckBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        CType(Me.picBottunHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunFreeze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunMute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottunPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picBottunHelp
        '
        Me.picBottunHelp.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunHelp, "picBottunHelp")
        Me.picBottunHelp.Name = "picBottunHelp"
        Me.picBottunHelp.TabStop = False
        '
        'picBottunOption
        '
        Me.picBottunOption.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunOption, "picBottunOption")
        Me.picBottunOption.Name = "picBottunOption"
        Me.picBottunOption.TabStop = False
        '
        'picBottunLogo
        '
        Me.picBottunLogo.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunLogo, "picBottunLogo")
        Me.picBottunLogo.Name = "picBottunLogo"
        Me.picBottunLogo.TabStop = False
        '
        'picBottunFreeze
        '
        Me.picBottunFreeze.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunFreeze, "picBottunFreeze")
        Me.picBottunFreeze.Name = "picBottunFreeze"
        Me.picBottunFreeze.TabStop = False
        '
        'picBottunMute
        '
        Me.picBottunMute.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunMute, "picBottunMute")
        Me.picBottunMute.Name = "picBottunMute"
        Me.picBottunMute.TabStop = False
        '
        'picBottunInput
        '
        Me.picBottunInput.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunInput, "picBottunInput")
        Me.picBottunInput.Name = "picBottunInput"
        Me.picBottunInput.TabStop = False
        '
        'picBottunPower
        '
        Me.picBottunPower.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.picBottunPower, "picBottunPower")
        Me.picBottunPower.Name = "picBottunPower"
        Me.picBottunPower.TabStop = False
        '
        'chkBottunPower
        '
        resources.ApplyResources(Me.chkBottunPower, "chkBottunPower")
        Me.chkBottunPower.Name = "chkBottunPower"
        Me.chkBottunPower.UseVisualStyleBackColor = True
        '
        'chkBottunInput
        '
        resources.ApplyResources(Me.chkBottunInput, "chkBottunInput")
        Me.chkBottunInput.Name = "chkBottunInput"
        Me.chkBottunInput.UseVisualStyleBackColor = True
        '
        'chkBottunMute
        '
        resources.ApplyResources(Me.chkBottunMute, "chkBottunMute")
        Me.chkBottunMute.Name = "chkBottunMute"
        Me.chkBottunMute.UseVisualStyleBackColor = True
        '
        'chkBottunFreeze
        '
        resources.ApplyResources(Me.chkBottunFreeze, "chkBottunFreeze")
        Me.chkBottunFreeze.Name = "chkBottunFreeze"
        Me.chkBottunFreeze.UseVisualStyleBackColor = True
        '
        'chkBottunLogo
        '
        resources.ApplyResources(Me.chkBottunLogo, "chkBottunLogo")
        Me.chkBottunLogo.Name = "chkBottunLogo"
        Me.chkBottunLogo.UseVisualStyleBackColor = True
        '
        'chkBottunOption
        '
        resources.ApplyResources(Me.chkBottunOption, "chkBottunOption")
        Me.chkBottunOption.Name = "chkBottunOption"
        Me.chkBottunOption.UseVisualStyleBackColor = True
        '
        'chkBottunHelp
        '
        resources.ApplyResources(Me.chkBottunHelp, "chkBottunHelp")
        Me.chkBottunHelp.Name = "chkBottunHelp"
        Me.chkBottunHelp.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'EditToolbarForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkBottunHelp)
        Me.Controls.Add(Me.chkBottunOption)
        Me.Controls.Add(Me.chkBottunLogo)
        Me.Controls.Add(Me.chkBottunFreeze)
        Me.Controls.Add(Me.chkBottunMute)
        Me.Controls.Add(Me.chkBottunInput)
        Me.Controls.Add(Me.chkBottunPower)
        Me.Controls.Add(Me.picBottunHelp)
        Me.Controls.Add(Me.picBottunOption)
        Me.Controls.Add(Me.picBottunLogo)
        Me.Controls.Add(Me.picBottunFreeze)
        Me.Controls.Add(Me.picBottunMute)
        Me.Controls.Add(Me.picBottunInput)
        Me.Controls.Add(Me.picBottunPower)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditToolbarForm"
        CType(Me.picBottunHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunFreeze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunMute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottunPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picBottunHelp As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunOption As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunFreeze As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunMute As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunInput As System.Windows.Forms.PictureBox
    Friend WithEvents picBottunPower As System.Windows.Forms.PictureBox
    Friend WithEvents chkBottunPower As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunInput As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunFreeze As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunLogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunOption As System.Windows.Forms.CheckBox
    Friend WithEvents chkBottunHelp As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
