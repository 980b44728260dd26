<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoPasscodeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoPasscodeForm))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblPasscode = New System.Windows.Forms.Label
        Me.txtPasscode = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Size = New System.Drawing.Size(296, 20)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Name = "lblMessage"
        '
        'lblPasscode
        '
        resources.ApplyResources(Me.lblPasscode, "lblPasscode")
        Me.lblPasscode.Location = New System.Drawing.Point(12, 44)
        Me.lblPasscode.Size = New System.Drawing.Size(90, 20)
        Me.lblPasscode.TabIndex = 1
        Me.lblPasscode.Name = "lblPasscode"
        '
        'txtPasscode
        '
        resources.ApplyResources(Me.txtPasscode, "txtPasscode")
        Me.txtPasscode.Location = New System.Drawing.Point(108, 42)
        Me.txtPasscode.Size = New System.Drawing.Size(200, 20)
        Me.txtPasscode.TabIndex = 2
        Me.txtPasscode.Name = "txtPasscode"
        Me.txtPasscode.UseSystemPasswordChar = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Location = New System.Drawing.Point(128, 82)
        Me.btnOK.Size = New System.Drawing.Size(86, 27)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Location = New System.Drawing.Point(222, 82)
        Me.btnCancel.Size = New System.Drawing.Size(86, 27)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'LogoPasscodeForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.ClientSize = New System.Drawing.Size(320, 120)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblPasscode)
        Me.Controls.Add(Me.txtPasscode)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogoPasscodeForm"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblPasscode As System.Windows.Forms.Label
    Friend WithEvents txtPasscode As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
