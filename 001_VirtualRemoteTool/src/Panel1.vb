' Opening wizard panel built on PanelBase. On load, it shrinks and shifts its labels and stretches
' the picture to fill the space between them. PanelChange fills in the welcome and setup text and
' enables the first-step, next, setting and close actions. When Next is pressed, ButtonNextClick
' swaps the heading to the status-confirmation message and clears and hides the detail text and
' picture. It never sets Cancel, so the move to the next step goes ahead.
Option Strict On
Imports System.Drawing.Drawing2D.LineCap
Imports System.Windows.Forms.Screen

Public Class Panel1
    Inherits PanelBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub Panel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' 初期化
        PaneInit(Me)

        ' DDC/CI対応コントローラー・機器以外については、固有部分をサポートしない文章に差し替える
        ' --- サイズをサポートありから調整
        lblInfoCaseADetail.Height = 85
        ' These are compound statements on one line: the label moves up 34 pixels and gets a fixed
        ' height of 68.
        lblInfoNextCtl.Top -= 34:       lblInfoNextCtl.Height = 68      ' 全体的に上にシフト
        ' The picture starts at the bottom edge of the detail label, for example Top 40 plus
        ' Height 85 gives 125.
        picProcedureImage.Top = lblInfoCaseADetail.Top + lblInfoCaseADetail.Height
        ' This must run after the two lines above, because it uses the shifted label Top; the
        ' picture exactly fills the gap down to that label.
        picProcedureImage.Height = lblInfoNextCtl.Top - picProcedureImage.Top
    End Sub

    Public Overrides Sub PanelChange(ByVal ViewMode As WizardForm.ChangePanelType, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)
        ' The base panel logic runs first, so the texts and flags set below take precedence over
        ' anything it sets.
        MyBase.PanelChange(ViewMode, WzdCtl, WzdOpt)

        ' ディスプレイ選別説明をパネルに設定
        lblInfoCaseADetail.Visible = True   ' 1か所切り替え忘れがあった
        lblInfo.Text = ResAccess.GetString("StepMsgWelcome")
        lblInfoCaseADetail.Text = ResAccess.GetString("StepMsgSetupStart") & vbCrLf & _
                                  ResAccess.GetString("StepMsgSetupStartAppend")
        lblInfoNextCtl.Text = ResAccess.GetString("StepMsgClickNextSupportDDCCI")
        picProcedureImage.Visible = True


        ' ウィンドウの制御設定
        WzdFrmAllowFirstStep = True
        ' These flags tell the wizard form which navigation buttons are allowed while this panel
        ' is shown.
        WzdFrmAllowNext = True
        WzdFrmAllowSetting = True
        WzdFrmAllowClose = True

    End Sub

    Public Overrides Sub ButtonNextClick(ByRef Cancel As Boolean, ByVal WzdCtl As WizardControlInfo, ByVal WzdOpt As AppControlInfo)

        ' ディスプレイ選別説明をパネルに設定
        lblInfo.Text = ResAccess.GetString("StepMsgConfirmPJStatus")

        ' Emptying and hiding the detail label and picture leaves only the heading visible, so no
        ' stale setup text shows.
        lblInfoCaseADetail.Text = ""
        lblInfoNextCtl.Text = ""
        lblInfoCaseADetail.Visible = False  ' 1か所切り替え忘れがあった
        picProcedureImage.Visible = False

    End Sub

End Class
