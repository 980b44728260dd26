''' <summary>
''' Wizard step 5: the computer's display output goes to the projector. The computer switches it
''' (with the output switch key chosen in SettingsForm); the projector's signal tells the result.
''' </summary>
Public Class Panel5
    Inherits PanelBase

    '------------------------------------------------------------
    'コントロールをロード時の処理
    '------------------------------------------------------------
    Private Sub Panel5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The base layout is kept: three rows of detail, the picture of the key below them.
        PaneInit(Me)

    End Sub

    '------------------------------------------------------------
    'ウィザード用　ステップ変更時の処理
    '------------------------------------------------------------
    Public Overrides Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
        MyBase.PanelChange(ViewMode, WzdCtl, WzdOpt)

        '初期表示モード時
        If ViewMode = WizardForm.ChangePanelType.StepStart Then
            lblInfo.Text = ResAccess.GetString("StepMsgDisplaySwitch")
            lblInfoNextCtl.Text = ""
            lblInfoCaseADetail.Visible = False
            picProcedureImage.Visible = False
            WzdFrmAllowFirstStep = False
            WzdFrmAllowNext = False
            WzdFrmAllowSetting = False
            WzdFrmAllowClose = False
        Else
            Me.lblInfoCaseADetail.Visible = True

            ' A Refresh after SettingsForm comes here too, so the key text follows a new choice.
            If WzdCtl.CommResult = WizardControlInfo.WizardCondition.Success Then
                '映像信号あり
                lblInfo.Text = ResAccess.GetString("StepMsgConfirmtExternalOutput")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgConfirmtExternalOutput2") & OutputSwitchKeyText(WzdOpt)
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = True

            ElseIf WzdCtl.CommResult = WizardControlInfo.WizardCondition.ErrNoSignal Then
                ' No signal from the computer yet: the user switches the output, Next checks again.
                lblInfo.Text = ResAccess.GetString("StepMsgNotExternalOutput")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgSetExternalOutput") & OutputSwitchKeyText(WzdOpt)
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNextDisplaySwitch")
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
