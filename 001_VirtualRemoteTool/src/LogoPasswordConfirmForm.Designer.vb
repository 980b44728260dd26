<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoPasswordConfirmForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoPasswordConfirmForm))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblRequestCodeTitle = New System.Windows.Forms.Label
        Me.lblRequestCode = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Size = New System.Drawing.Size(336, 20)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Name = "lblMessage"
        '
        'lblRequestCodeTitle
        '
        resources.ApplyResources(Me.lblRequestCodeTitle, "lblRequestCodeTitle")
        Me.lblRequestCodeTitle.Location = New System.Drawing.Point(12, 44)
        Me.lblRequestCodeTitle.Size = New System.Drawing.Size(110, 20)
        Me.lblRequestCodeTitle.TabIndex = 1
        Me.lblRequestCodeTitle.Name = "lblRequestCodeTitle"
        '
        'lblRequestCode
        '
        resources.ApplyResources(Me.lblRequestCode, "lblRequestCode")
        Me.lblRequestCode.Location = New System.Drawing.Point(128, 44)
        Me.lblRequestCode.Size = New System.Drawing.Size(220, 20)
        Me.lblRequestCode.TabIndex = 2
        Me.lblRequestCode.Name = "lblRequestCode"
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.Location = New System.Drawing.Point(12, 74)
        Me.lblPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Name = "lblPassword"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Location = New System.Drawing.Point(128, 72)
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Location = New System.Drawing.Point(168, 112)
        Me.btnOK.Size = New System.Drawing.Size(86, 27)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Location = New System.Drawing.Point(262, 112)
        Me.btnCancel.Size = New System.Drawing.Size(86, 27)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'LogoPasswordConfirmForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.ClientSize = New System.Drawing.Size(360, 150)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblRequestCodeTitle)
        Me.Controls.Add(Me.lblRequestCode)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogoPasswordConfirmForm"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblRequestCodeTitle As System.Windows.Forms.Label
    Friend WithEvents lblRequestCode As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
