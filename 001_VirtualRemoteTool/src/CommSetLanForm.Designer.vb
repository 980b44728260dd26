<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommSetLanForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommSetLanForm))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tabPageLAN = New System.Windows.Forms.TabPage
        Me.picIpInp = New System.Windows.Forms.Panel
        Me.edtLANIP1 = New System.Windows.Forms.TextBox
        Me.edtLANIP0 = New System.Windows.Forms.TextBox
        Me.edtLANIP2 = New System.Windows.Forms.TextBox
        Me.lblLANIP2 = New System.Windows.Forms.Label
        Me.edtLANIP3 = New System.Windows.Forms.TextBox
        Me.lblLANIP1 = New System.Windows.Forms.Label
        Me.lblLANIP0 = New System.Windows.Forms.Label
        Me.edtLANPort = New System.Windows.Forms.TextBox
        Me.edtLANHost = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.optLANModeHost = New System.Windows.Forms.RadioButton
        Me.optLANModeIP = New System.Windows.Forms.RadioButton
        Me.tabConnectType = New System.Windows.Forms.TabControl
        Me.btnAutoSearch = New System.Windows.Forms.Button
        Me.tabPageLAN.SuspendLayout()
        Me.picIpInp.SuspendLayout()
        Me.tabConnectType.SuspendLayout()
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
        'tabPageLAN
        '
        Me.tabPageLAN.Controls.Add(Me.picIpInp)
        Me.tabPageLAN.Controls.Add(Me.edtLANPort)
        Me.tabPageLAN.Controls.Add(Me.edtLANHost)
        Me.tabPageLAN.Controls.Add(Me.label1)
        Me.tabPageLAN.Controls.Add(Me.optLANModeHost)
        Me.tabPageLAN.Controls.Add(Me.optLANModeIP)
        resources.ApplyResources(Me.tabPageLAN, "tabPageLAN")
        Me.tabPageLAN.Name = "tabPageLAN"
        Me.tabPageLAN.UseVisualStyleBackColor = True
        '
        'picIpInp
        '
        Me.picIpInp.BackColor = System.Drawing.SystemColors.Window
        Me.picIpInp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picIpInp.Controls.Add(Me.edtLANIP1)
        Me.picIpInp.Controls.Add(Me.edtLANIP0)
        Me.picIpInp.Controls.Add(Me.edtLANIP2)
        Me.picIpInp.Controls.Add(Me.lblLANIP2)
        Me.picIpInp.Controls.Add(Me.edtLANIP3)
        Me.picIpInp.Controls.Add(Me.lblLANIP1)
        Me.picIpInp.Controls.Add(Me.lblLANIP0)
        Me.picIpInp.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIpInp.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.picIpInp, "picIpInp")
        Me.picIpInp.Name = "picIpInp"
        '
        'edtLANIP1
        '
        Me.edtLANIP1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.edtLANIP1, "edtLANIP1")
        Me.edtLANIP1.Name = "edtLANIP1"
        '
        'edtLANIP0
        '
        Me.edtLANIP0.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.edtLANIP0, "edtLANIP0")
        Me.edtLANIP0.Name = "edtLANIP0"
        '
        'edtLANIP2
        '
        Me.edtLANIP2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.edtLANIP2, "edtLANIP2")
        Me.edtLANIP2.Name = "edtLANIP2"
        '
        'lblLANIP2
        '
        resources.ApplyResources(Me.lblLANIP2, "lblLANIP2")
        Me.lblLANIP2.BackColor = System.Drawing.SystemColors.Window
        Me.lblLANIP2.Name = "lblLANIP2"
        '
        'edtLANIP3
        '
        Me.edtLANIP3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.edtLANIP3, "edtLANIP3")
        Me.edtLANIP3.Name = "edtLANIP3"
        '
        'lblLANIP1
        '
        resources.ApplyResources(Me.lblLANIP1, "lblLANIP1")
        Me.lblLANIP1.BackColor = System.Drawing.SystemColors.Window
        Me.lblLANIP1.Name = "lblLANIP1"
        '
        'lblLANIP0
        '
        resources.ApplyResources(Me.lblLANIP0, "lblLANIP0")
        Me.lblLANIP0.BackColor = System.Drawing.SystemColors.Window
        Me.lblLANIP0.Name = "lblLANIP0"
        '
        'edtLANPort
        '
        resources.ApplyResources(Me.edtLANPort, "edtLANPort")
        Me.edtLANPort.Name = "edtLANPort"
        '
        'edtLANHost
        '
        resources.ApplyResources(Me.edtLANHost, "edtLANHost")
        Me.edtLANHost.Name = "edtLANHost"
        Me.edtLANHost.TabStop = False
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'optLANModeHost
        '
        resources.ApplyResources(Me.optLANModeHost, "optLANModeHost")
        Me.optLANModeHost.Name = "optLANModeHost"
        Me.optLANModeHost.UseVisualStyleBackColor = True
        '
        'optLANModeIP
        '
        resources.ApplyResources(Me.optLANModeIP, "optLANModeIP")
        Me.optLANModeIP.Checked = True
        Me.optLANModeIP.Name = "optLANModeIP"
        Me.optLANModeIP.TabStop = True
        Me.optLANModeIP.UseVisualStyleBackColor = True
        '
        'tabConnectType
        '
        Me.tabConnectType.Controls.Add(Me.tabPageLAN)
        resources.ApplyResources(Me.tabConnectType, "tabConnectType")
        Me.tabConnectType.Name = "tabConnectType"
        Me.tabConnectType.SelectedIndex = 0
        '
        'btnAutoSearch
        '
        resources.ApplyResources(Me.btnAutoSearch, "btnAutoSearch")
        Me.btnAutoSearch.Name = "btnAutoSearch"
        Me.btnAutoSearch.UseVisualStyleBackColor = True
        '
        'CommSetLanForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnAutoSearch)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabConnectType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommSetLanForm"
        Me.tabPageLAN.ResumeLayout(False)
        Me.tabPageLAN.PerformLayout()
        Me.picIpInp.ResumeLayout(False)
        Me.picIpInp.PerformLayout()
        Me.tabConnectType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents tabPageLAN As System.Windows.Forms.TabPage
    Private WithEvents picIpInp As System.Windows.Forms.Panel
    Private WithEvents edtLANIP1 As System.Windows.Forms.TextBox
    Private WithEvents edtLANIP0 As System.Windows.Forms.TextBox
    Private WithEvents edtLANIP2 As System.Windows.Forms.TextBox
    Private WithEvents lblLANIP2 As System.Windows.Forms.Label
    Private WithEvents edtLANIP3 As System.Windows.Forms.TextBox
    Private WithEvents lblLANIP1 As System.Windows.Forms.Label
    Private WithEvents lblLANIP0 As System.Windows.Forms.Label
    Private WithEvents edtLANPort As System.Windows.Forms.TextBox
    Private WithEvents edtLANHost As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents optLANModeHost As System.Windows.Forms.RadioButton
    Private WithEvents optLANModeIP As System.Windows.Forms.RadioButton
    Private WithEvents tabConnectType As System.Windows.Forms.TabControl
    Private WithEvents btnAutoSearch As System.Windows.Forms.Button
End Class
