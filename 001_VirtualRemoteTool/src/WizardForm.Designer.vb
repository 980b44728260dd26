<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WizardForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WizardForm))
        Me.lblProcedureStep4 = New System.Windows.Forms.Label()
        Me.lblProcedureExplanation4 = New System.Windows.Forms.Label()
        Me.lblProcedureSeparator4 = New System.Windows.Forms.Label()
        Me.lblProcedureExplanation5 = New System.Windows.Forms.Label()
        Me.lblProcedureSeparator5 = New System.Windows.Forms.Label()
        Me.gbxPanel = New System.Windows.Forms.GroupBox()
        Me.chkAssistFunc = New System.Windows.Forms.CheckBox()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.lblProcedureStep5 = New System.Windows.Forms.Label()
        Me.lblTitleSeparator = New System.Windows.Forms.Label()
        Me.lblProcedureStep6 = New System.Windows.Forms.Label()
        Me.lblProcedureExplanation6 = New System.Windows.Forms.Label()
        Me.lblProcedureSeparator6 = New System.Windows.Forms.Label()
        Me.lnkFirstStep = New System.Windows.Forms.LinkLabel()
        Me.lblProcedureSeparator1 = New System.Windows.Forms.Label()
        Me.lblProcedureStep2 = New System.Windows.Forms.Label()
        Me.lblProcedureStep1 = New System.Windows.Forms.Label()
        Me.lblTitleWizard = New System.Windows.Forms.Label()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.lblProcedureExplanation1 = New System.Windows.Forms.Label()
        Me.lblProcedureExplanation2 = New System.Windows.Forms.Label()
        Me.lblProcedureSeparator2 = New System.Windows.Forms.Label()
        Me.lblProcedureStep3 = New System.Windows.Forms.Label()
        Me.lblProcedureExplanation3 = New System.Windows.Forms.Label()
        Me.lblProcedureSeparator3 = New System.Windows.Forms.Label()
        Me.lblTitleStepNo = New System.Windows.Forms.Label()
        Me.lblTitleStep = New System.Windows.Forms.Label()
        Me.lblFinishStep1 = New System.Windows.Forms.Label()
        Me.lblFinishStep2 = New System.Windows.Forms.Label()
        Me.lblFinishStep3 = New System.Windows.Forms.Label()
        Me.lblFinishStep4 = New System.Windows.Forms.Label()
        Me.lblFinishStep5 = New System.Windows.Forms.Label()
        Me.lblFinishStep6 = New System.Windows.Forms.Label()
        Me.gbxPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProcedureStep4
        '
        resources.ApplyResources(Me.lblProcedureStep4, "lblProcedureStep4")
        Me.lblProcedureStep4.Name = "lblProcedureStep4"
        '
        'lblProcedureExplanation4
        '
        resources.ApplyResources(Me.lblProcedureExplanation4, "lblProcedureExplanation4")
        Me.lblProcedureExplanation4.Name = "lblProcedureExplanation4"
        '
        'lblProcedureSeparator4
        '
        Me.lblProcedureSeparator4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator4, "lblProcedureSeparator4")
        Me.lblProcedureSeparator4.Name = "lblProcedureSeparator4"
        '
        'lblProcedureExplanation5
        '
        resources.ApplyResources(Me.lblProcedureExplanation5, "lblProcedureExplanation5")
        Me.lblProcedureExplanation5.Name = "lblProcedureExplanation5"
        '
        'lblProcedureSeparator5
        '
        Me.lblProcedureSeparator5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator5, "lblProcedureSeparator5")
        Me.lblProcedureSeparator5.Name = "lblProcedureSeparator5"
        '
        'gbxPanel
        '
        Me.gbxPanel.Controls.Add(Me.chkAssistFunc)
        Me.gbxPanel.Controls.Add(Me.lblLine)
        Me.gbxPanel.Controls.Add(Me.btnClose)
        Me.gbxPanel.Controls.Add(Me.btnNext)
        resources.ApplyResources(Me.gbxPanel, "gbxPanel")
        Me.gbxPanel.Name = "gbxPanel"
        Me.gbxPanel.TabStop = False
        '
        'chkAssistFunc
        '
        Me.chkAssistFunc.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.chkAssistFunc, "chkAssistFunc")
        Me.chkAssistFunc.Name = "chkAssistFunc"
        Me.chkAssistFunc.UseVisualStyleBackColor = False
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblLine, "lblLine")
        Me.lblLine.Name = "lblLine"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblProcedureStep5
        '
        resources.ApplyResources(Me.lblProcedureStep5, "lblProcedureStep5")
        Me.lblProcedureStep5.Name = "lblProcedureStep5"
        '
        'lblTitleSeparator
        '
        Me.lblTitleSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblTitleSeparator, "lblTitleSeparator")
        Me.lblTitleSeparator.Name = "lblTitleSeparator"
        '
        'lblProcedureStep6
        '
        resources.ApplyResources(Me.lblProcedureStep6, "lblProcedureStep6")
        Me.lblProcedureStep6.Name = "lblProcedureStep6"
        '
        'lblProcedureExplanation6
        '
        resources.ApplyResources(Me.lblProcedureExplanation6, "lblProcedureExplanation6")
        Me.lblProcedureExplanation6.Name = "lblProcedureExplanation6"
        '
        'lblProcedureSeparator6
        '
        Me.lblProcedureSeparator6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator6, "lblProcedureSeparator6")
        Me.lblProcedureSeparator6.Name = "lblProcedureSeparator6"
        '
        'lnkFirstStep
        '
        resources.ApplyResources(Me.lnkFirstStep, "lnkFirstStep")
        Me.lnkFirstStep.Name = "lnkFirstStep"
        Me.lnkFirstStep.TabStop = True
        '
        'lblProcedureSeparator1
        '
        Me.lblProcedureSeparator1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator1, "lblProcedureSeparator1")
        Me.lblProcedureSeparator1.Name = "lblProcedureSeparator1"
        '
        'lblProcedureStep2
        '
        resources.ApplyResources(Me.lblProcedureStep2, "lblProcedureStep2")
        Me.lblProcedureStep2.Name = "lblProcedureStep2"
        '
        'lblProcedureStep1
        '
        resources.ApplyResources(Me.lblProcedureStep1, "lblProcedureStep1")
        Me.lblProcedureStep1.Name = "lblProcedureStep1"
        '
        'lblTitleWizard
        '
        resources.ApplyResources(Me.lblTitleWizard, "lblTitleWizard")
        Me.lblTitleWizard.Name = "lblTitleWizard"
        '
        'btnSetting
        '
        resources.ApplyResources(Me.btnSetting, "btnSetting")
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'lblProcedureExplanation1
        '
        resources.ApplyResources(Me.lblProcedureExplanation1, "lblProcedureExplanation1")
        Me.lblProcedureExplanation1.Name = "lblProcedureExplanation1"
        '
        'lblProcedureExplanation2
        '
        resources.ApplyResources(Me.lblProcedureExplanation2, "lblProcedureExplanation2")
        Me.lblProcedureExplanation2.Name = "lblProcedureExplanation2"
        '
        'lblProcedureSeparator2
        '
        Me.lblProcedureSeparator2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator2, "lblProcedureSeparator2")
        Me.lblProcedureSeparator2.Name = "lblProcedureSeparator2"
        '
        'lblProcedureStep3
        '
        resources.ApplyResources(Me.lblProcedureStep3, "lblProcedureStep3")
        Me.lblProcedureStep3.Name = "lblProcedureStep3"
        '
        'lblProcedureExplanation3
        '
        resources.ApplyResources(Me.lblProcedureExplanation3, "lblProcedureExplanation3")
        Me.lblProcedureExplanation3.Name = "lblProcedureExplanation3"
        '
        'lblProcedureSeparator3
        '
        Me.lblProcedureSeparator3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblProcedureSeparator3, "lblProcedureSeparator3")
        Me.lblProcedureSeparator3.Name = "lblProcedureSeparator3"
        '
        'lblTitleStepNo
        '
        resources.ApplyResources(Me.lblTitleStepNo, "lblTitleStepNo")
        Me.lblTitleStepNo.Name = "lblTitleStepNo"
        '
        'lblTitleStep
        '
        resources.ApplyResources(Me.lblTitleStep, "lblTitleStep")
        Me.lblTitleStep.Name = "lblTitleStep"
        '
        'lblFinishStep1
        '
        resources.ApplyResources(Me.lblFinishStep1, "lblFinishStep1")
        Me.lblFinishStep1.Name = "lblFinishStep1"
        '
        'lblFinishStep2
        '
        resources.ApplyResources(Me.lblFinishStep2, "lblFinishStep2")
        Me.lblFinishStep2.Name = "lblFinishStep2"
        '
        'lblFinishStep3
        '
        resources.ApplyResources(Me.lblFinishStep3, "lblFinishStep3")
        Me.lblFinishStep3.Name = "lblFinishStep3"
        '
        'lblFinishStep4
        '
        resources.ApplyResources(Me.lblFinishStep4, "lblFinishStep4")
        Me.lblFinishStep4.Name = "lblFinishStep4"
        '
        'lblFinishStep5
        '
        resources.ApplyResources(Me.lblFinishStep5, "lblFinishStep5")
        Me.lblFinishStep5.Name = "lblFinishStep5"
        '
        'lblFinishStep6
        '
        resources.ApplyResources(Me.lblFinishStep6, "lblFinishStep6")
        Me.lblFinishStep6.Name = "lblFinishStep6"
        '
        'WizardForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblFinishStep6)
        Me.Controls.Add(Me.lblFinishStep5)
        Me.Controls.Add(Me.lblFinishStep4)
        Me.Controls.Add(Me.lblFinishStep3)
        Me.Controls.Add(Me.lblFinishStep2)
        Me.Controls.Add(Me.lblFinishStep1)
        Me.Controls.Add(Me.lblProcedureStep1)
        Me.Controls.Add(Me.lblProcedureSeparator1)
        Me.Controls.Add(Me.lblProcedureExplanation1)
        Me.Controls.Add(Me.lblProcedureSeparator2)
        Me.Controls.Add(Me.lblProcedureSeparator5)
        Me.Controls.Add(Me.lblProcedureExplanation5)
        Me.Controls.Add(Me.lblProcedureStep5)
        Me.Controls.Add(Me.gbxPanel)
        Me.Controls.Add(Me.lblProcedureSeparator3)
        Me.Controls.Add(Me.lblTitleSeparator)
        Me.Controls.Add(Me.lblProcedureSeparator4)
        Me.Controls.Add(Me.lblTitleWizard)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.lblProcedureStep2)
        Me.Controls.Add(Me.lblTitleStepNo)
        Me.Controls.Add(Me.lblProcedureExplanation2)
        Me.Controls.Add(Me.lblTitleStep)
        Me.Controls.Add(Me.lblProcedureExplanation6)
        Me.Controls.Add(Me.lblProcedureStep6)
        Me.Controls.Add(Me.lblProcedureStep3)
        Me.Controls.Add(Me.lblProcedureExplanation3)
        Me.Controls.Add(Me.lblProcedureSeparator6)
        Me.Controls.Add(Me.lblProcedureExplanation4)
        Me.Controls.Add(Me.lblProcedureStep4)
        Me.Controls.Add(Me.lnkFirstStep)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizardForm"
        Me.gbxPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProcedureStep4 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureExplanation4 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureSeparator4 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureExplanation5 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureSeparator5 As System.Windows.Forms.Label
    Friend WithEvents gbxPanel As System.Windows.Forms.GroupBox
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblProcedureStep5 As System.Windows.Forms.Label
    Friend WithEvents lblTitleSeparator As System.Windows.Forms.Label
    Friend WithEvents lblProcedureStep6 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureExplanation6 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureSeparator6 As System.Windows.Forms.Label
    Friend WithEvents lnkFirstStep As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProcedureSeparator1 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureStep2 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureStep1 As System.Windows.Forms.Label
    Friend WithEvents lblTitleWizard As System.Windows.Forms.Label
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents lblProcedureExplanation1 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureExplanation2 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureSeparator2 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureStep3 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureExplanation3 As System.Windows.Forms.Label
    Friend WithEvents lblProcedureSeparator3 As System.Windows.Forms.Label
    Friend WithEvents lblTitleStepNo As System.Windows.Forms.Label
    Friend WithEvents lblTitleStep As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep1 As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep2 As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep3 As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep4 As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep5 As System.Windows.Forms.Label
    Friend WithEvents lblFinishStep6 As System.Windows.Forms.Label
    Friend WithEvents chkAssistFunc As System.Windows.Forms.CheckBox
End Class
