<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.lblOutSwKeyInfo = New System.Windows.Forms.Label
        Me.lblOutSwKey = New System.Windows.Forms.Label
        Me.cboOutSwKey = New System.Windows.Forms.ComboBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.picProcedureImage = New System.Windows.Forms.PictureBox
        CType(Me.picProcedureImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOutSwKeyInfo
        '
        resources.ApplyResources(Me.lblOutSwKeyInfo, "lblOutSwKeyInfo")
        Me.lblOutSwKeyInfo.Name = "lblOutSwKeyInfo"
        '
        'lblOutSwKey
        '
        resources.ApplyResources(Me.lblOutSwKey, "lblOutSwKey")
        Me.lblOutSwKey.Name = "lblOutSwKey"
        '
        'cboOutSwKey
        '
        Me.cboOutSwKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOutSwKey, "cboOutSwKey")
        Me.cboOutSwKey.FormattingEnabled = True
        Me.cboOutSwKey.Items.AddRange(New Object() {resources.GetString("cboOutSwKey.Items"), resources.GetString("cboOutSwKey.Items1"), resources.GetString("cboOutSwKey.Items2"), resources.GetString("cboOutSwKey.Items3"), resources.GetString("cboOutSwKey.Items4"), resources.GetString("cboOutSwKey.Items5"), resources.GetString("cboOutSwKey.Items6"), resources.GetString("cboOutSwKey.Items7"), resources.GetString("cboOutSwKey.Items8"), resources.GetString("cboOutSwKey.Items9"), resources.GetString("cboOutSwKey.Items10"), resources.GetString("cboOutSwKey.Items11"), resources.GetString("cboOutSwKey.Items12")})
        Me.cboOutSwKey.Name = "cboOutSwKey"
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.MaximumSize = New System.Drawing.Size(92, 0)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.MaximumSize = New System.Drawing.Size(92, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picProcedureImage
        '
        resources.ApplyResources(Me.picProcedureImage, "picProcedureImage")
        Me.picProcedureImage.Name = "picProcedureImage"
        Me.picProcedureImage.TabStop = False
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.picProcedureImage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.cboOutSwKey)
        Me.Controls.Add(Me.lblOutSwKey)
        Me.Controls.Add(Me.lblOutSwKeyInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.ShowInTaskbar = False
        CType(Me.picProcedureImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOutSwKeyInfo As System.Windows.Forms.Label
    Friend WithEvents lblOutSwKey As System.Windows.Forms.Label
    Friend WithEvents cboOutSwKey As System.Windows.Forms.ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picProcedureImage As System.Windows.Forms.PictureBox
End Class
