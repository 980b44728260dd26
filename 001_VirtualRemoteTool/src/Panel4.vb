''' <summary>
''' Wizard step 4: the projector's input is switched to the computer input (AppControlInfo.InputTerminal).
''' </summary>
Public Class Panel4
    Inherits PanelBase

    '------------------------------------------------------------
    'コントロールをロード時の処理
    '------------------------------------------------------------
    Private Sub Panel4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PaneInit(Me)

        ' Two rows for the detail line, as in Panel3; the picture fills the space below it.
        lblInfoCaseADetail.Height = 34

        picProcedureImage.Top = lblInfoCaseADetail.Top + lblInfoCaseADetail.Height
        picProcedureImage.Height = lblInfoNextCtl.Top - picProcedureImage.Top

    End Sub

    '------------------------------------------------------------
    'ウィザード用　ステップ変更時の処理
    '------------------------------------------------------------
    Public Overrides Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
        MyBase.PanelChange(ViewMode, WzdCtl, WzdOpt)

        '初期表示モード時
        If ViewMode = WizardForm.ChangePanelType.StepStart Then
            lblInfo.Text = ResAccess.GetString("StepMsgInpTermChg")
            lblInfoNextCtl.Text = ""
            lblInfoCaseADetail.Visible = False
            picProcedureImage.Visible = False
            WzdFrmAllowFirstStep = False
            WzdFrmAllowNext = False
            WzdFrmAllowSetting = False
            WzdFrmAllowClose = False
        Else
            Me.lblInfoCaseADetail.Visible = True

            If WzdCtl.CommResult = WizardControlInfo.WizardCondition.Success Then
                '入力切替完了
                lblInfo.Text = ResAccess.GetString("StepMsgAutoInpTermChg")
                Me.lblInfoCaseADetail.Text = ""
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = True

            ElseIf WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrInputTerm Or _
                   WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrConditionCheckTimeout Then
                ' The input could not be selected, or did not change in time. The user switches
                ' it by hand; Next checks again (timeout) or goes on (no selectable input).
                lblInfo.Text = ResAccess.GetString("StepMsgNotInpTerm")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgComputerManual")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = True

            Else
                ShowPowerOrConnectionError(WzdCtl)
            End If

            WzdFrmAllowFirstStep = True
            WzdFrmAllowSetting = True
            WzdFrmAllowClose = True

        End If

    End Sub

    ''' <summary>
    ''' Cancel is not set, so Next always proceeds.
    ''' </summary>
    Public Overrides Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)

        lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")
        lblInfoCaseADetail.Visible = False
        lblInfoNextCtl.Text = ""
        picProcedureImage.Visible = False

    End Sub

End Class
