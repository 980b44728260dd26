''' <summary>
''' Wizard step 6: the final check. The projector must be on, show no picture mute (the host turns
''' it off, with retries) and get the computer's signal.
''' </summary>
Public Class Panel6
    Inherits PanelBase

    '------------------------------------------------------------
    'コントロールをロード時の処理
    '------------------------------------------------------------
    Private Sub Panel6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PaneInit(Me)

    End Sub

    '------------------------------------------------------------
    'ウィザード用　ステップ変更時の処理
    '------------------------------------------------------------
    Public Overrides Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
        MyBase.PanelChange(ViewMode, WzdCtl, WzdOpt)

        '初期表示モード時
        If ViewMode = WizardForm.ChangePanelType.StepStart Then
            lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")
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
                'セットアップ完了: 閉じるだけ
                lblInfo.Text = ResAccess.GetString("StepMsgSetupComplete")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgExitAndExecuteVRT")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickExit")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = False

            ElseIf WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrNoSignal Then
                ' Next marks the display switch as failed (ButtonNextClick), which takes the
                ' wizard back to step 5.
                lblInfo.Text = ResAccess.GetString("StepMsgNotExternalOutput")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgSetExternalOutput") & OutputSwitchKeyText(WzdOpt)
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNextDisplaySwitch")
                picProcedureImage.Visible = False
                WzdFrmAllowNext = True

            ElseIf WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrPicMuteOn Then
                ' Picture mute stayed on after the retries; Next checks again.
                lblInfo.Text = ResAccess.GetString("StepMsgNotExternalOutput")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgChkPjStatus")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = False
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
    ''' Cancel is not set. A retry after "no signal" sets DisplaySwitchFailStatus, which WizardForm
    ''' reports to the host before NextClick.
    ''' </summary>
    Public Overrides Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)

        WzdCtl.DisplaySwitchFailStatus = (WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrNoSignal)

        lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")
        lblInfoCaseADetail.Visible = False
        lblInfoNextCtl.Text = ""
        picProcedureImage.Visible = False

    End Sub

End Class
