<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommSetSerialForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommSetSerialForm))
        Me.chkOnlyExistPort = New System.Windows.Forms.CheckBox()
        Me.btnSerialPortUpdate = New System.Windows.Forms.Button()
        Me.lsvSerialPort = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabPageSerial = New System.Windows.Forms.TabPage()
        Me.lblSerialPort = New System.Windows.Forms.Label()
        Me.tabConnectType = New System.Windows.Forms.TabControl()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabPageSerial.SuspendLayout()
        Me.tabConnectType.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkOnlyExistPort
        '
        resources.ApplyResources(Me.chkOnlyExistPort, "chkOnlyExistPort")
        Me.chkOnlyExistPort.Checked = True
        Me.chkOnlyExistPort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyExistPort.Name = "chkOnlyExistPort"
        Me.chkOnlyExistPort.UseVisualStyleBackColor = True
        '
        'btnSerialPortUpdate
        '
        resources.ApplyResources(Me.btnSerialPortUpdate, "btnSerialPortUpdate")
        Me.btnSerialPortUpdate.Name = "btnSerialPortUpdate"
        Me.btnSerialPortUpdate.UseVisualStyleBackColor = True
        '
        'lsvSerialPort
        '
        Me.lsvSerialPort.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvSerialPort.FullRowSelect = True
        Me.lsvSerialPort.GridLines = True
        Me.lsvSerialPort.HideSelection = False
        resources.ApplyResources(Me.lsvSerialPort, "lsvSerialPort")
        Me.lsvSerialPort.MultiSelect = False
        Me.lsvSerialPort.Name = "lsvSerialPort"
        Me.lsvSerialPort.UseCompatibleStateImageBehavior = False
        Me.lsvSerialPort.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'tabPageSerial
        '
        Me.tabPageSerial.Controls.Add(Me.chkOnlyExistPort)
        Me.tabPageSerial.Controls.Add(Me.btnSerialPortUpdate)
        Me.tabPageSerial.Controls.Add(Me.lsvSerialPort)
        Me.tabPageSerial.Controls.Add(Me.lblSerialPort)
        resources.ApplyResources(Me.tabPageSerial, "tabPageSerial")
        Me.tabPageSerial.Name = "tabPageSerial"
        Me.tabPageSerial.UseVisualStyleBackColor = True
        '
        'lblSerialPort
        '
        resources.ApplyResources(Me.lblSerialPort, "lblSerialPort")
        Me.lblSerialPort.Name = "lblSerialPort"
        '
        'tabConnectType
        '
        Me.tabConnectType.Controls.Add(Me.tabPageSerial)
        resources.ApplyResources(Me.tabConnectType, "tabConnectType")
        Me.tabConnectType.Name = "tabConnectType"
        Me.tabConnectType.SelectedIndex = 0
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
        'CommSetSerialForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabConnectType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommSetSerialForm"
        Me.tabPageSerial.ResumeLayout(False)
        Me.tabPageSerial.PerformLayout()
        Me.tabConnectType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents chkOnlyExistPort As System.Windows.Forms.CheckBox
    Private WithEvents btnSerialPortUpdate As System.Windows.Forms.Button
    Private WithEvents lsvSerialPort As System.Windows.Forms.ListView
    Private WithEvents tabPageSerial As System.Windows.Forms.TabPage
    Private WithEvents lblSerialPort As System.Windows.Forms.Label
    Private WithEvents tabConnectType As System.Windows.Forms.TabControl
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
