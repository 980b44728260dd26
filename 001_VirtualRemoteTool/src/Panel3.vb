''' <summary>
''' Reports the result of a wizard step by mapping WzdCtl.CommResult to a heading, one detail line,
''' a prompt and an optional procedure picture. Load sizes the detail label and fits the picture
''' beneath it once; PanelChange, after the base call, fills these and sets the WzdFrmAllow flags,
''' and ButtonNextClick replaces the heading with StepMsgTurnedOn and hides the rest.
''' </summary>
Public Class Panel3

    '------------------------------------------------------------
    'コントロールをロード時の処理
    '------------------------------------------------------------
    Private Sub Panel3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PaneInit(Me)

        ' The detail label gets a fixed height of 34 so the picture can be placed right under it;
        ' the picture then fills the gap down to lblInfoNextCtl, so a detail at Top 80 puts the
        ' picture at 114.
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
            ' At StepStart the panel shows only the StepMsgConfirmPJStatus heading, hides the
            ' detail and picture, and clears all four WzdFrmAllow flags.
            lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")
            lblInfoNextCtl.Text = ""
            lblInfoCaseADetail.Visible = False
            picProcedureImage.Visible = False
            WzdFrmAllowFirstStep = False
            WzdFrmAllowNext = False
            WzdFrmAllowSetting = False
            WzdFrmAllowClose = False
        Else

            ' Branches are tested in order and each compares exact values; -4 and -5 are the only
            ' codes that clear WzdFrmAllowNext, and they pair it with the StepMsgClickRestart
            ' prompt.
            If WzdCtl.CommResult = -4 Or WzdCtl.CommResult = -5 Then
                '通信ポート中のとき
                Me.lblInfoCaseADetail.Visible = True
                lblInfo.Text = ResAccess.GetString("StepMsgNotConnection")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgAgainConfirmCable")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickRestart")
                picProcedureImage.Visible = False
                WzdFrmAllowNext = False

            ElseIf WzdCtl.CommResult = -1010 Or WzdCtl.CommResult = -1005 Then
                '電源ステータスエラーのとき
                Me.lblInfoCaseADetail.Visible = True
                lblInfo.Text = ResAccess.GetString("StepMsgPowerOnErr")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgChkPjStatus")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNextPowerOn")
                picProcedureImage.Visible = False
                WzdFrmAllowNext = True

            ElseIf WzdCtl.CommResult = -1002 Then
                '冷却中のとき
                Me.lblInfoCaseADetail.Visible = True
                lblInfo.Text = ResAccess.GetString("StepMsgCooling")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgCoolingWait")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = True

            ElseIf WzdCtl.CommResult = -1011 Then
                'レンズカバーが閉じているとき
                Me.lblInfoCaseADetail.Visible = True
                lblInfo.Text = ResAccess.GetString("StepMsgLensCoverClose")
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgLensCoverOpenAnnounce")
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = False
                WzdFrmAllowNext = True

            Else
                '電源ON内部シーケンスのとき
                Me.lblInfoCaseADetail.Visible = True
                lblInfo.Text = ResAccess.GetString("StepMsgAutoPowerOn")
                ' Any unlisted CommResult, including zero, lands here with an empty detail text
                ' while the label stays visible and the picture is shown.
                Me.lblInfoCaseADetail.Text = ""
                lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")
                picProcedureImage.Visible = True
                WzdFrmAllowNext = True
            End If

            ' These three flags are set whatever the CommResult, while WzdFrmAllowNext was chosen
            ' per branch above.
            WzdFrmAllowFirstStep = True
            WzdFrmAllowSetting = True
            WzdFrmAllowClose = True

        End If

    End Sub

    Public Overrides Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)

        lblInfo.Text = ResAccess.GetString("StepMsgTurnedOn")
        lblInfoCaseADetail.Visible = False
        lblInfoNextCtl.Text = ""
        picProcedureImage.Visible = False

    End Sub

End Class
