''' <summary>
''' Base of the wizard's step panels (Panel1 .. Panel6): the step texts, the procedure picture,
''' the string resources and the WizardForm buttons that a step allows.
''' </summary>
Public Class PanelBase
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblInfoCaseADetail As System.Windows.Forms.Label
    Friend WithEvents lblInfoNextCtl As System.Windows.Forms.Label
    Friend WithEvents picProcedureImage As System.Windows.Forms.PictureBox

    Private m_ResAccess As ResourceAccess

    Public Sub New()
        lblInfo = New System.Windows.Forms.Label()
        lblInfoCaseADetail = New System.Windows.Forms.Label()
        lblInfoNextCtl = New System.Windows.Forms.Label()
        picProcedureImage = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        Me.Size = New System.Drawing.Size(460, 300)
        lblInfo.SetBounds(8, 4, 444, 36)
        lblInfoCaseADetail.SetBounds(8, 40, 444, 51)
        picProcedureImage.SetBounds(8, 91, 444, 141)
        picProcedureImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        lblInfoNextCtl.SetBounds(8, 232, 444, 34)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lblInfo, lblInfoCaseADetail, picProcedureImage, lblInfoNextCtl})
        Me.ResumeLayout(False)
    End Sub

    Protected ReadOnly Property ResAccess() As ResourceAccess
        Get
            Return m_ResAccess
        End Get
    End Property

    ''' <summary>
    ''' Called first in each panel's Load: resources and the common font.
    ''' </summary>
    Protected Sub PaneInit(ByVal pnl As PanelBase)
        m_ResAccess = New ResourceAccess("VirtualRemoteTool")
        pnl.Font = New System.Drawing.Font(m_ResAccess.GetString("CommonFontName"), Single.Parse(m_ResAccess.GetString("CommonFontSize")))
    End Sub

    Private ReadOnly Property WzdFrm() As WizardForm
        Get
            Return TryCast(Me.FindForm(), WizardForm)
        End Get
    End Property

    Protected WriteOnly Property WzdFrmAllowFirstStep() As Boolean
        Set(ByVal value As Boolean)
            If WzdFrm IsNot Nothing Then WzdFrm.AllowFirstStep = value
        End Set
    End Property

    Protected WriteOnly Property WzdFrmAllowNext() As Boolean
        Set(ByVal value As Boolean)
            If WzdFrm IsNot Nothing Then WzdFrm.AllowNext = value
        End Set
    End Property

    Protected WriteOnly Property WzdFrmAllowSetting() As Boolean
        Set(ByVal value As Boolean)
            If WzdFrm IsNot Nothing Then WzdFrm.AllowSetting = value
        End Set
    End Property

    Protected WriteOnly Property WzdFrmAllowClose() As Boolean
        Set(ByVal value As Boolean)
            If WzdFrm IsNot Nothing Then WzdFrm.AllowClose = value
        End Set
    End Property

    ''' <summary>
    ''' The display output switch key chosen in SettingsForm (Assist.OutputSwitchKey 0..11 = F1..F12),
    ''' named as that form's list names it, to append to a step text; "" when none is chosen.
    ''' </summary>
    Protected Function OutputSwitchKeyText(ByVal WzdOpt As AppControlInfo) As String
        Dim Key As Integer = WzdOpt.AppOption.Assist.OutputSwitchKey
        If Key < 0 Or Key > 11 Then Return ""
        Return " (Fn + " & New ResourceAccess("SettingsForm").GetString("cboOutSwKey.Items" & (Key + 1).ToString()) & ")"
    End Function

    Public Overridable Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
    End Sub

    Public Overridable Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
    End Sub

    ''' <summary>
    ''' The result of a step after power-on that failed: the projector is no longer on (standby or
    ''' cooling), or any other result, a communication error as Panel3 shows it. Only a restart
    ''' from the first step helps, so Next stays off.
    ''' </summary>
    Protected Sub ShowPowerOrConnectionError(ByVal WzdCtl As WizardControlInfo)
        If WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrStandby Or _
           WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrCooling Then
            lblInfo.Text = ResAccess.GetString("StepMsgNotPowerSupply")
            lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgRestart")
        Else
            lblInfo.Text = ResAccess.GetString("StepMsgNotConnection")
            lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgAgainConfirmCable")
        End If
        lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickRestart")
        picProcedureImage.Visible = False
        WzdFrmAllowNext = False
    End Sub

End Class
