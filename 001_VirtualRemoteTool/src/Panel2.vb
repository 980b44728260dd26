''' <summary>
''' Shows one wizard step that either reports a sharing-violation result or lists six checklist
''' rows, each a bullet label paired with a detail label, with a procedure picture under them. The
''' Load handler fixes fonts, heights and vertical positions once, so the later handlers only toggle
''' visibility and text. PanelChange runs after the base class and picks the content from ViewMode
''' and WzdCtl.CommResult, setting the four WzdFrmAllow flags to False at StepStart and True
''' otherwise. ButtonNextClick blanks the checklist, hides the picture and shows the
''' StepMsgConnection heading.
''' </summary>
Public Class Panel2

    Private Sub Panel2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One Font instance, built from resource strings, is shared by all twelve checklist labels
        ' rather than created per label.
        Dim F As Font
        PaneInit(Me)

        ' Single.Parse reads CommonFontSize with the current culture and throws if the resource
        ' text is not a number, which would stop the Load handler before any of the layout below
        ' runs.
        F = New Font(ResAccess.GetString("CommonFontName"), Single.Parse(ResAccess.GetString("CommonFontSize")), FontStyle.Bold)
        Me.lblInfoCaseBItem1.Font = F
        Me.lblInfoCaseBItem1Detail.Font = F
        Me.lblInfoCaseBItem2.Font = F
        Me.lblInfoCaseBItem2Detail.Font = F
        Me.lblInfoCaseBItem3.Font = F
        Me.lblInfoCaseBItem3Detail.Font = F
        Me.lblInfoCaseBItem4.Font = F
        Me.lblInfoCaseBItem4Detail.Font = F
        Me.lblInfoCaseBItem5.Font = F
        Me.lblInfoCaseBItem5Detail.Font = F
        Me.lblInfoCaseBItem6.Font = F
        Me.lblInfoCaseBItem6Detail.Font = F

        ' The case-B heading takes case A's position, so the two alternative messages occupy the
        ' same spot, and PanelChange makes at most one of them visible.
        Me.lblInfoCaseBDetail.Left = lblInfoCaseADetail.Left
        Me.lblInfoCaseBDetail.Top = lblInfoCaseADetail.Top

        ' Heights are fixed here because the Top values below are chained from them; each label is
        ' 17 high except item 3's detail, which is 34, double the others.
        lblInfoCaseADetail.Height = 68
        Me.lblInfoCaseBItem1.Height = 17
        Me.lblInfoCaseBItem1Detail.Height = 17
        Me.lblInfoCaseBItem2.Height = 17
        Me.lblInfoCaseBItem2Detail.Height = 17
        Me.lblInfoCaseBItem3.Height = 17
        Me.lblInfoCaseBItem3Detail.Height = 34
        Me.lblInfoCaseBItem4.Height = 17
        Me.lblInfoCaseBItem4Detail.Height = 17
        Me.lblInfoCaseBItem5.Height = 17
        Me.lblInfoCaseBItem5Detail.Height = 17
        Me.lblInfoCaseBItem6.Height = 17
        Me.lblInfoCaseBItem6Detail.Height = 17

        ' Each row starts where the previous detail label ends, and both labels in a row share
        ' that Top. Example: if lblInfoCaseBDetail ends at 120, rows 1 to 6 start at 120, 137,
        ' 154, 188, 205 and 222, with row 4 pushed 34 down by item 3's taller detail.
        Me.lblInfoCaseBItem1.Top = Me.lblInfoCaseBDetail.Top + Me.lblInfoCaseBDetail.Height
        Me.lblInfoCaseBItem1Detail.Top = Me.lblInfoCaseBItem1.Top
        Me.lblInfoCaseBItem2.Top = Me.lblInfoCaseBItem1Detail.Top + Me.lblInfoCaseBItem1Detail.Height
        Me.lblInfoCaseBItem2Detail.Top = Me.lblInfoCaseBItem2.Top
        Me.lblInfoCaseBItem3.Top = Me.lblInfoCaseBItem2Detail.Top + Me.lblInfoCaseBItem2Detail.Height
        Me.lblInfoCaseBItem3Detail.Top = Me.lblInfoCaseBItem3.Top
        Me.lblInfoCaseBItem4.Top = Me.lblInfoCaseBItem3Detail.Top + Me.lblInfoCaseBItem3Detail.Height
        Me.lblInfoCaseBItem4Detail.Top = Me.lblInfoCaseBItem4.Top
        Me.lblInfoCaseBItem5.Top = Me.lblInfoCaseBItem4Detail.Top + Me.lblInfoCaseBItem4Detail.Height
        Me.lblInfoCaseBItem5Detail.Top = Me.lblInfoCaseBItem5.Top
        Me.lblInfoCaseBItem6.Top = Me.lblInfoCaseBItem5Detail.Top + Me.lblInfoCaseBItem5Detail.Height
        Me.lblInfoCaseBItem6Detail.Top = Me.lblInfoCaseBItem6.Top

        ' Texts start blank so no checklist label shows text before PanelChange fills it.
        Me.lblInfoCaseBItem1.Text = ""
        Me.lblInfoCaseBItem1Detail.Text = ""
        Me.lblInfoCaseBItem2.Text = ""
        Me.lblInfoCaseBItem2Detail.Text = ""
        Me.lblInfoCaseBItem3.Text = ""
        Me.lblInfoCaseBItem3Detail.Text = ""
        Me.lblInfoCaseBItem4.Text = ""
        Me.lblInfoCaseBItem4Detail.Text = ""
        Me.lblInfoCaseBItem5.Text = ""
        Me.lblInfoCaseBItem5Detail.Text = ""
        Me.lblInfoCaseBItem6.Text = ""
        Me.lblInfoCaseBItem6Detail.Text = ""

        ' The picture starts under row 6 and stretches to lblInfoNextCtl's top; with the example
        ' above it starts at 239, and lblInfoNextCtl must sit lower than that for the computed
        ' height to be positive.
        Me.picProcedureImage.Top = lblInfoCaseBItem6Detail.Top + lblInfoCaseBItem6Detail.Height
        Me.picProcedureImage.Height = lblInfoNextCtl.Top - picProcedureImage.Top

    End Sub

    Public Overrides Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
        ' The base implementation runs first, so the texts and flags set below win over anything
        ' it sets on the same controls.
        MyBase.PanelChange(ViewMode, WzdCtl, WzdOpt)

        ' At StepStart only lblInfo carries text: both case messages, items 1 to 5 and the picture
        ' are hidden, every checklist text is blanked, and all four WzdFrmAllow flags are cleared.
        If ViewMode = WizardForm.ChangePanelType.StepStart Then
            lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")
            lblInfoNextCtl.Text = ""
            lblInfoCaseADetail.Visible = False
            lblInfoCaseBDetail.Visible = False
            lblInfoCaseBItem1.Visible = False
            lblInfoCaseBItem1Detail.Visible = False
            lblInfoCaseBItem2.Visible = False
            lblInfoCaseBItem2Detail.Visible = False
            lblInfoCaseBItem3.Visible = False
            lblInfoCaseBItem3Detail.Visible = False
            lblInfoCaseBItem4.Visible = False
            lblInfoCaseBItem4Detail.Visible = False
            lblInfoCaseBItem5.Visible = False
            lblInfoCaseBItem5Detail.Visible = False


            Me.lblInfoCaseBItem1.Text = ""
            Me.lblInfoCaseBItem1Detail.Text = ""
            Me.lblInfoCaseBItem2.Text = ""
            Me.lblInfoCaseBItem2Detail.Text = ""
            Me.lblInfoCaseBItem3.Text = ""
            Me.lblInfoCaseBItem3Detail.Text = ""
            Me.lblInfoCaseBItem4.Text = ""
            Me.lblInfoCaseBItem4Detail.Text = ""
            Me.lblInfoCaseBItem5.Text = ""
            Me.lblInfoCaseBItem5Detail.Text = ""
            Me.lblInfoCaseBItem6.Text = ""
            Me.lblInfoCaseBItem6Detail.Text = ""

            picProcedureImage.Visible = False


            WzdFrmAllowFirstStep = False
            WzdFrmAllowNext = False
            WzdFrmAllowSetting = False
            WzdFrmAllowClose = False
        Else

            ' Any other ViewMode shows the StepMsgNotConnection2 heading with the StepMsgClickNext
            ' prompt; the content beneath then depends on CommResult.
            lblInfo.Text = ResAccess.GetString("StepMsgNotConnection2")
            lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNext")


            ' Texts are blanked before the branch so the -1006 case, which sets no checklist text,
            ' never shows rows left over from an earlier call.
            Me.lblInfoCaseBItem1.Text = ""
            Me.lblInfoCaseBItem1Detail.Text = ""
            Me.lblInfoCaseBItem2.Text = ""
            Me.lblInfoCaseBItem2Detail.Text = ""
            Me.lblInfoCaseBItem3.Text = ""
            Me.lblInfoCaseBItem3Detail.Text = ""
            Me.lblInfoCaseBItem4.Text = ""
            Me.lblInfoCaseBItem4Detail.Text = ""
            Me.lblInfoCaseBItem5.Text = ""
            Me.lblInfoCaseBItem5Detail.Text = ""
            Me.lblInfoCaseBItem6.Text = ""
            Me.lblInfoCaseBItem6Detail.Text = ""

            ' Only the exact value -1006 selects case A; every other CommResult, including zero or
            ' any other negative code, falls through to the checklist.
            If WzdCtl.CommResult = -1006 Then
                '共有違反エラーのとき
                Me.lblInfoCaseADetail.Visible = True
                Me.lblInfoCaseBDetail.Visible = False
                Me.lblInfoCaseBItem1.Visible = False
                Me.lblInfoCaseBItem1Detail.Visible = False
                Me.lblInfoCaseBItem2.Visible = False
                Me.lblInfoCaseBItem2Detail.Visible = False
                Me.lblInfoCaseBItem3.Visible = False
                Me.lblInfoCaseBItem3Detail.Visible = False
                Me.lblInfoCaseBItem4.Visible = False
                Me.lblInfoCaseBItem4Detail.Visible = False
                Me.lblInfoCaseBItem5.Visible = False
                Me.lblInfoCaseBItem5Detail.Visible = False
                Me.lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgSharingViolation")
                picProcedureImage.Visible = False
            Else
                '共有違反エラーでないとき
                Me.lblInfoCaseADetail.Visible = False
                Me.lblInfoCaseBDetail.Visible = True
                Me.lblInfoCaseBItem1.Visible = True
                Me.lblInfoCaseBItem1Detail.Visible = True
                Me.lblInfoCaseBItem2.Visible = True
                Me.lblInfoCaseBItem2Detail.Visible = True
                Me.lblInfoCaseBItem3.Visible = True
                Me.lblInfoCaseBItem3Detail.Visible = True
                Me.lblInfoCaseBItem4.Visible = True
                Me.lblInfoCaseBItem4Detail.Visible = True
                Me.lblInfoCaseBItem5.Visible = True
                Me.lblInfoCaseBItem5Detail.Visible = True
                Me.lblInfoCaseBItem6.Visible = True
                Me.lblInfoCaseBItem6Detail.Visible = True

                ' Every row uses the same StepMsgItemMark bullet text and only the detail keys
                ' differ, so adding a row means a new label pair plus matching font, height,
                ' position, text and visibility lines in Load, both PanelChange branches and
                ' ButtonNextClick.
                Me.lblInfoCaseBDetail.Text = ResAccess.GetString("StepMsgConfirm")
                Me.lblInfoCaseBItem1.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem1Detail.Text = ResAccess.GetString("StepMsgConnectACCable")
                Me.lblInfoCaseBItem2.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem2Detail.Text = ResAccess.GetString("StepMsgConnectComputerCable")
                Me.lblInfoCaseBItem3.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem3Detail.Text = ResAccess.GetString("StepMsgACSwitchOn")
                Me.lblInfoCaseBItem4.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem4Detail.Text = ResAccess.GetString("StepMsgVRTSupportInpTerm")
                Me.lblInfoCaseBItem5.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem5Detail.Text = ResAccess.GetString("StepMsgVRTSupportPJ")
                Me.lblInfoCaseBItem6.Text = ResAccess.GetString("StepMsgItemMark")
                Me.lblInfoCaseBItem6Detail.Text = ResAccess.GetString("StepMsgStandbyMode")

                picProcedureImage.Visible = True
            End If

            ' Both CommResult branches end with all four WzdFrmAllow flags set, the reverse of
            ' StepStart.
            WzdFrmAllowFirstStep = True
            WzdFrmAllowNext = True
            WzdFrmAllowSetting = True
            WzdFrmAllowClose = True

        End If

    End Sub

    Public Overrides Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)

        ' Clicking Next swaps the heading to StepMsgConnection and hides the case messages,
        ' checklist and picture; Cancel is left unchanged.
        lblInfo.Text = ResAccess.GetString("StepMsgConnection")
        lblInfoCaseADetail.Visible = False
        lblInfoCaseBDetail.Visible = False
        lblInfoCaseBItem1.Visible = False
        lblInfoCaseBItem1Detail.Visible = False
        lblInfoCaseBItem2.Visible = False
        lblInfoCaseBItem2Detail.Visible = False
        lblInfoCaseBItem3.Visible = False
        lblInfoCaseBItem3Detail.Visible = False
        lblInfoCaseBItem4.Visible = False
        lblInfoCaseBItem4Detail.Visible = False
        lblInfoCaseBItem5.Visible = False
        lblInfoCaseBItem5Detail.Visible = False

        Me.lblInfoCaseBItem1.Text = ""
        Me.lblInfoCaseBItem1Detail.Text = ""
        Me.lblInfoCaseBItem2.Text = ""
        Me.lblInfoCaseBItem2Detail.Text = ""
        Me.lblInfoCaseBItem3.Text = ""
        Me.lblInfoCaseBItem3Detail.Text = ""
        Me.lblInfoCaseBItem4.Text = ""
        Me.lblInfoCaseBItem4Detail.Text = ""
        Me.lblInfoCaseBItem5.Text = ""
        Me.lblInfoCaseBItem5Detail.Text = ""
        Me.lblInfoCaseBItem6.Text = ""
        Me.lblInfoCaseBItem6Detail.Text = ""

        lblInfoNextCtl.Text = ""

        picProcedureImage.Visible = False

    End Sub

End Class
