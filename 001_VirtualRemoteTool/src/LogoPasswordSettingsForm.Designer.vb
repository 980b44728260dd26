<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoPasswordSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoPasswordSettingsForm))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblRequestCodeTitle = New System.Windows.Forms.Label
        Me.txtCnfPassword = New System.Windows.Forms.TextBox
        Me.lblCnfPassword = New System.Windows.Forms.Label
        Me.txtNewPassword = New System.Windows.Forms.TextBox
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.txtNowPassword = New System.Windows.Forms.TextBox
        Me.lblNowPassword = New System.Windows.Forms.Label
        Me.optDelPassword = New System.Windows.Forms.RadioButton
        Me.optEdtPassword = New System.Windows.Forms.RadioButton
        Me.optNewPassword = New System.Windows.Forms.RadioButton
        Me.lblRequestCode = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        'lblRequestCodeTitle
        '
        resources.ApplyResources(Me.lblRequestCodeTitle, "lblRequestCodeTitle")
        Me.lblRequestCodeTitle.Name = "lblRequestCodeTitle"
        '
        'txtCnfPassword
        '
        resources.ApplyResources(Me.txtCnfPassword, "txtCnfPassword")
        Me.txtCnfPassword.Name = "txtCnfPassword"
        Me.txtCnfPassword.UseSystemPasswordChar = True
        '
        'lblCnfPassword
        '
        resources.ApplyResources(Me.lblCnfPassword, "lblCnfPassword")
        Me.lblCnfPassword.Name = "lblCnfPassword"
        '
        'txtNewPassword
        '
        resources.ApplyResources(Me.txtNewPassword, "txtNewPassword")
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.UseSystemPasswordChar = True
        '
        'lblNewPassword
        '
        resources.ApplyResources(Me.lblNewPassword, "lblNewPassword")
        Me.lblNewPassword.Name = "lblNewPassword"
        '
        'txtNowPassword
        '
        resources.ApplyResources(Me.txtNowPassword, "txtNowPassword")
        Me.txtNowPassword.Name = "txtNowPassword"
        Me.txtNowPassword.UseSystemPasswordChar = True
        '
        'lblNowPassword
        '
        resources.ApplyResources(Me.lblNowPassword, "lblNowPassword")
        Me.lblNowPassword.Name = "lblNowPassword"
        '
        'optDelPassword
        '
        resources.ApplyResources(Me.optDelPassword, "optDelPassword")
        Me.optDelPassword.Name = "optDelPassword"
        Me.optDelPassword.TabStop = True
        Me.optDelPassword.UseVisualStyleBackColor = True
        '
        'optEdtPassword
        '
        resources.ApplyResources(Me.optEdtPassword, "optEdtPassword")
        Me.optEdtPassword.Name = "optEdtPassword"
        Me.optEdtPassword.TabStop = True
        Me.optEdtPassword.UseVisualStyleBackColor = True
        '
        'optNewPassword
        '
        resources.ApplyResources(Me.optNewPassword, "optNewPassword")
        Me.optNewPassword.Name = "optNewPassword"
        Me.optNewPassword.TabStop = True
        Me.optNewPassword.UseVisualStyleBackColor = True
        '
        'lblRequestCode
        '
        resources.ApplyResources(Me.lblRequestCode, "lblRequestCode")
        Me.lblRequestCode.Name = "lblRequestCode"
        '
        'LogoPasswordSettingsForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblRequestCodeTitle)
        Me.Controls.Add(Me.txtCnfPassword)
        Me.Controls.Add(Me.lblCnfPassword)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.lblNewPassword)
        Me.Controls.Add(Me.txtNowPassword)
        Me.Controls.Add(Me.lblNowPassword)
        Me.Controls.Add(Me.optDelPassword)
        Me.Controls.Add(Me.optEdtPassword)
        Me.Controls.Add(Me.optNewPassword)
        Me.Controls.Add(Me.lblRequestCode)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogoPasswordSettingsForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblRequestCodeTitle As System.Windows.Forms.Label
    Friend WithEvents txtCnfPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblCnfPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtNowPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNowPassword As System.Windows.Forms.Label
    Friend WithEvents optDelPassword As System.Windows.Forms.RadioButton
    Friend WithEvents optEdtPassword As System.Windows.Forms.RadioButton
    Friend WithEvents optNewPassword As System.Windows.Forms.RadioButton
    Friend WithEvents lblRequestCode As System.Windows.Forms.Label
End Class
