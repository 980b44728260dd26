<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionForm))
        Me.chkTopmost = New System.Windows.Forms.CheckBox()
        Me.fraSkin = New System.Windows.Forms.GroupBox()
        Me.optSkinToolbar = New System.Windows.Forms.RadioButton()
        Me.optSkinRemote = New System.Windows.Forms.RadioButton()
        Me.fraButton = New System.Windows.Forms.GroupBox()
        Me.optBtnLarge = New System.Windows.Forms.RadioButton()
        Me.optBtnSmall = New System.Windows.Forms.RadioButton()
        Me.chkUseAssist = New System.Windows.Forms.CheckBox()
        Me.fraDev = New System.Windows.Forms.GroupBox()
        Me.optDevSerial = New System.Windows.Forms.RadioButton()
        Me.optDevLan = New System.Windows.Forms.RadioButton()
        Me.optDevUSB = New System.Windows.Forms.RadioButton()
        Me.optDevDdcCi = New System.Windows.Forms.RadioButton()
        Me.btnCommSettings = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.fraSkin.SuspendLayout()
        Me.fraButton.SuspendLayout()
        Me.fraDev.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTopmost
        '
        resources.ApplyResources(Me.chkTopmost, "chkTopmost")
        Me.chkTopmost.Name = "chkTopmost"
        Me.chkTopmost.UseVisualStyleBackColor = True
        '
        'fraSkin
        '
        Me.fraSkin.Controls.Add(Me.optSkinToolbar)
        Me.fraSkin.Controls.Add(Me.optSkinRemote)
        resources.ApplyResources(Me.fraSkin, "fraSkin")
        Me.fraSkin.Name = "fraSkin"
        Me.fraSkin.TabStop = False
        '
        'optSkinToolbar
        '
        resources.ApplyResources(Me.optSkinToolbar, "optSkinToolbar")
        Me.optSkinToolbar.Name = "optSkinToolbar"
        Me.optSkinToolbar.TabStop = True
        Me.optSkinToolbar.UseVisualStyleBackColor = True
        '
        'optSkinRemote
        '
        resources.ApplyResources(Me.optSkinRemote, "optSkinRemote")
        Me.optSkinRemote.Name = "optSkinRemote"
        Me.optSkinRemote.TabStop = True
        Me.optSkinRemote.UseVisualStyleBackColor = True
        '
        'fraButton
        '
        Me.fraButton.Controls.Add(Me.optBtnLarge)
        Me.fraButton.Controls.Add(Me.optBtnSmall)
        resources.ApplyResources(Me.fraButton, "fraButton")
        Me.fraButton.Name = "fraButton"
        Me.fraButton.TabStop = False
        '
        'optBtnLarge
        '
        resources.ApplyResources(Me.optBtnLarge, "optBtnLarge")
        Me.optBtnLarge.Name = "optBtnLarge"
        Me.optBtnLarge.TabStop = True
        Me.optBtnLarge.UseVisualStyleBackColor = True
        '
        'optBtnSmall
        '
        resources.ApplyResources(Me.optBtnSmall, "optBtnSmall")
        Me.optBtnSmall.Name = "optBtnSmall"
        Me.optBtnSmall.TabStop = True
        Me.optBtnSmall.UseVisualStyleBackColor = True
        '
        'chkUseAssist
        '
        resources.ApplyResources(Me.chkUseAssist, "chkUseAssist")
        Me.chkUseAssist.Name = "chkUseAssist"
        Me.chkUseAssist.UseVisualStyleBackColor = True
        '
        'fraDev
        '
        Me.fraDev.Controls.Add(Me.optDevUSB)
        Me.fraDev.Controls.Add(Me.optDevDdcCi)
        Me.fraDev.Controls.Add(Me.optDevSerial)
        Me.fraDev.Controls.Add(Me.optDevLan)
        resources.ApplyResources(Me.fraDev, "fraDev")
        Me.fraDev.Name = "fraDev"
        Me.fraDev.TabStop = False
        '
        'optDevSerial
        '
        resources.ApplyResources(Me.optDevSerial, "optDevSerial")
        Me.optDevSerial.Name = "optDevSerial"
        Me.optDevSerial.TabStop = True
        Me.optDevSerial.UseVisualStyleBackColor = True
        '
        'optDevLan
        '
        resources.ApplyResources(Me.optDevLan, "optDevLan")
        Me.optDevLan.Name = "optDevLan"
        Me.optDevLan.TabStop = True
        Me.optDevLan.UseVisualStyleBackColor = True
        '
        'optDevUSB
        '
        resources.ApplyResources(Me.optDevUSB, "optDevUSB")
        Me.optDevUSB.Name = "optDevUSB"
        Me.optDevUSB.TabStop = True
        Me.optDevUSB.UseVisualStyleBackColor = True
        '
        'optDevDdcCi
        '
        resources.ApplyResources(Me.optDevDdcCi, "optDevDdcCi")
        Me.optDevDdcCi.Name = "optDevDdcCi"
        Me.optDevDdcCi.TabStop = True
        Me.optDevDdcCi.UseVisualStyleBackColor = True
        '
        'btnCommSettings
        '
        resources.ApplyResources(Me.btnCommSettings, "btnCommSettings")
        Me.btnCommSettings.Name = "btnCommSettings"
        Me.btnCommSettings.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'OptionForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCommSettings)
        Me.Controls.Add(Me.fraDev)
        Me.Controls.Add(Me.chkUseAssist)
        Me.Controls.Add(Me.fraButton)
        Me.Controls.Add(Me.fraSkin)
        Me.Controls.Add(Me.chkTopmost)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionForm"
        Me.fraSkin.ResumeLayout(False)
        Me.fraSkin.PerformLayout()
        Me.fraButton.ResumeLayout(False)
        Me.fraButton.PerformLayout()
        Me.fraDev.ResumeLayout(False)
        Me.fraDev.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTopmost As System.Windows.Forms.CheckBox
    Friend WithEvents fraSkin As System.Windows.Forms.GroupBox
    Friend WithEvents optSkinToolbar As System.Windows.Forms.RadioButton
    Friend WithEvents optSkinRemote As System.Windows.Forms.RadioButton
    Friend WithEvents fraButton As System.Windows.Forms.GroupBox
    Friend WithEvents optBtnLarge As System.Windows.Forms.RadioButton
    Friend WithEvents optBtnSmall As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseAssist As System.Windows.Forms.CheckBox
    Friend WithEvents fraDev As System.Windows.Forms.GroupBox
    Friend WithEvents optDevSerial As System.Windows.Forms.RadioButton
    Friend WithEvents optDevDdcCi As System.Windows.Forms.RadioButton
    Friend WithEvents optDevLan As System.Windows.Forms.RadioButton
    Friend WithEvents btnCommSettings As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents optDevUSB As System.Windows.Forms.RadioButton
End Class
