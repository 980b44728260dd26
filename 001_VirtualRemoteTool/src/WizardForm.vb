' Runs a six-step wizard whose steps are six panel objects built in Load, and whose current step
' comes from a WizardControlInfo passed in by a caller. The caller calls BeginsToExecuteStepAction
' and WizardShowProc to show a step. The Next, Setting, first-step link, assist checkbox and
' closing handlers report back by raising WizardUserAction with an action kind. ChangePanel is the
' shared display path: it copies the incoming step state, highlights the current step's labels,
' shows the done markers, swaps the step's panel into gbxPanel and asks that panel to draw itself.
' m_LocalProcess is a re-entrancy guard: the public methods and the handlers that check it return
' early while it is set, set it while they work, and clear it on the return paths shown. Load must
' run before any show or refresh call, because those calls index m_Panels by step number.
Imports System.Reflection
''' <summary>
''' This module is Wizard form class
''' </summary>
''' <remarks>include 6 panels</remarks>
Public Class WizardForm

    'リソースファイル制御クラスのインスタンス定数
    Private m_Resources As ResourceAccess = Nothing
    ''' <summary>Set 5 step is end. (change for New)</summary>
    Public Const LAST_PANEL_INDEX As Integer = 5

    ''' <summary>View action panel list</summary>
    Private m_Panels As New List(Of PanelBase)
    ''' <summary>Current Panel</summary>
    Private m_CurrentPanel As PanelBase = Nothing

    ''' <summary>Allow First Step move</summary>
    Private m_AllowFirstStep As Boolean = False
    ''' <summary>Allow Next Button to be used</summary>
    Private m_AllowNext As Boolean = False
    ''' <summary>Allow Setting Button to be used</summary>
    Private m_AllowSetting As Boolean = False
    ''' <summary>Allow Close Button to be used</summary>
    Private m_AllowClose As Boolean = False

    ''' <summary>Wizard Action Event.</summary>
    Public Event WizardUserAction As WizardUserActionDelegate
    ''' <summary>Wizard Show.</summary>
    Public Delegate Sub WizardShowDelegate(ByVal e As WizardControlInfo)
    ''' <summary>Wizard User Action.</summary>
    Public Delegate Sub WizardUserActionDelegate(ByVal sender As Object, ByVal e As WizardActionEventArgs)
    ''' <summary>Application Control Info.</summary>
    Private m_AppCtlInf As AppControlInfo = Nothing
    ''' <summary>Wizard Control Info.</summary>
    Protected m_WizardControlInfo As WizardControlInfo = Nothing

    ''' <summary>Default Font</summary>
    Private m_DefFont As Font
    ''' <summary>Bold Big Font</summary>
    Private m_BoldBigFont As Font
    ''' <summary>Local Process Flag</summary>
    Private m_LocalProcess As Boolean = False

#Region " Property"
    ''' <summary>
    ''' Each Allow* setter stores the flag and copies it to the matching control's Enabled, so the
    ''' flag and the control only agree when the state is changed through these properties.
    ''' </summary>
    Public Property AllowFirstStep() As Boolean
        Get
            Return m_AllowFirstStep
        End Get
        Set(ByVal value As Boolean)
            m_AllowFirstStep = value

            lnkFirstStep.Enabled = value
        End Set
    End Property
    Public Property AllowNext() As Boolean
        Get
            Return m_AllowNext
        End Get
        Set(ByVal value As Boolean)
            m_AllowNext = value

            btnNext.Enabled = value
        End Set
    End Property
    Public Property AllowSetting() As Boolean
        Get
            Return m_AllowSetting
        End Get
        Set(ByVal value As Boolean)
            m_AllowSetting = value

            btnSetting.Enabled = value
        End Set
    End Property
    Public Property AllowClose() As Boolean
        Get
            Return m_AllowClose
        End Get
        Set(ByVal value As Boolean)
            m_AllowClose = value

            btnClose.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' Reads through m_WizardControlInfo, which stays Nothing until Load assigns WizardControl, so
    ''' reading this before Load throws a NullReferenceException.
    ''' </summary>
    Public ReadOnly Property CurrentPos() As Integer
        Get
            Return m_WizardControlInfo.CurrentStep
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets the application control information
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AppCtlInf() As AppControlInfo
        Get
            Return m_AppCtlInf
        End Get
        Set(ByVal value As AppControlInfo)
            m_AppCtlInf = value
        End Set

    End Property
    ''' <summary>
    ''' Gets or sets the wizard control information
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property WizardControl() As WizardControlInfo
        Get
            Return m_WizardControlInfo
        End Get
        Set(ByVal value As WizardControlInfo)
            m_WizardControlInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the default font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefFont() As Font
        Get
            Return m_DefFont
        End Get
        Set(ByVal value As Font)
            m_DefFont = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the bold font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoldBigFont() As Font
        Get
            Return m_BoldBigFont
        End Get
        Set(ByVal value As Font)
            m_BoldBigFont = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the local processing flag.
    ''' </summary>
    ''' <value></value>
    ''' <returns>local processing flag</returns>
    ''' <remarks></remarks>
    Private Property LocalProcessing() As Boolean
        Get
            Return m_LocalProcess
        End Get
        Set(ByVal value As Boolean)
            m_LocalProcess = value
        End Set
    End Property

#End Region

#Region " Constructor"
    ''' <summary>
    ''' Constracter
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' リソースファイル制御クラスのインスタンスを生成する
        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Created here rather than in Load because Load reads ImageProcedure and AppOption from
        ' it; a caller can replace it through the AppCtlInf property before the form loads.
        AppCtlInf = New AppControlInfo

        LocalProcessing = False
    End Sub

#End Region

#Region " WizardForm Canvas"
    ''' <summary>
    ''' Wizard Form Load event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WizardForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '共通のフォント定義を作成
        Dim MyFont As New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)

        '太字で大きめのフォント定義を作成
        Dim MyFontBoldBig As New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSizeBig")), FontStyle.Bold)

        'フォームにフォントを割り当てる
        CommonLib.FormFontInit(Me, MyFont)

        ' Manual placement stops Windows Forms from overriding the location computed on the next
        ' line.
        Me.StartPosition = FormStartPosition.Manual
        ' Centers against Me.Owner, so the form must be shown with an owner; with no owner,
        ' Me.Owner is Nothing and this line throws.
        CommonLib.FormCenteringPoint(Me, Me.Owner.Location)

        Me.DefFont = MyFont
        Me.BoldBigFont = MyFontBoldBig

        lblTitleWizard.Font = MyFontBoldBig

        'パネルの作成
        Dim dir As String
        Dim filePath As String
        ' Image names in ImageProcedure are relative to the folder that holds the running
        ' assembly.
        dir = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)

        ' All six panels share this location, which works because ChangePanel keeps only one of
        ' them inside gbxPanel at a time.
        Dim Point As New Point(2, 6)

        Dim Pnl1 As New Panel1
        Pnl1.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(0)
        If (System.IO.File.Exists(filePath)) Then
            Pnl1.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl1.Tag = Nothing
        End If
        ' The order of the Add calls fixes the indexes, so m_Panels(0) is Panel1 through
        ' m_Panels(5) for Panel6; every later lookup indexes this list directly with CurrentStep.
        m_Panels.Add(Pnl1)

        Dim Pnl2 As New Panel2
        Pnl2.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(1)
        If (System.IO.File.Exists(filePath)) Then
            Pnl2.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl2.Tag = Nothing
        End If
        m_Panels.Add(Pnl2)

        Dim Pnl3 As New Panel3
        Pnl3.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(2)
        If (System.IO.File.Exists(filePath)) Then
            Pnl3.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl3.Tag = Nothing
        End If
        m_Panels.Add(Pnl3)

        Dim Pnl4 As New Panel4
        Pnl4.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(3)
        If (System.IO.File.Exists(filePath)) Then
            Pnl4.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl4.Tag = Nothing
        End If
        m_Panels.Add(Pnl4)

        Dim Pnl5 As New Panel5
        Pnl5.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(4)
        If (System.IO.File.Exists(filePath)) Then
            Pnl5.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl5.Tag = Nothing
        End If
        m_Panels.Add(Pnl5)

        Dim Pnl6 As New Panel6
        Pnl6.Location = Point
        filePath = dir + "\" + AppCtlInf.ImageProcedure(5)
        If (System.IO.File.Exists(filePath)) Then
            Pnl6.Tag = "file:///" + filePath
        Else
            Console.WriteLine("'" + filePath + "' is not found.")
            Pnl6.Tag = Nothing
        End If
        m_Panels.Add(Pnl6)

        ' This instance is kept for the form's lifetime; ChangePanel copies incoming state into it
        ' instead of replacing the reference.
        Me.WizardControl = New WizardControlInfo()

        'Assist機能の設定に応じて、チェックボックスの状態を変更する
        If AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used Then
            chkAssistFunc.Checked = False
        Else
            chkAssistFunc.Checked = True
        End If

        ' The wizard opens with all four commands disabled and the checkbox hidden; within this
        ' form, the checkbox is shown again only by ChangePanel on Step6.
        chkAssistFunc.Visible = False
        Me.AllowSetting = False
        Me.AllowClose = False
        Me.AllowNext = False
        Me.AllowFirstStep = False
    End Sub

    ''' <summary>
    ''' Wizard Form FormClosing event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WizardForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' When another handler is mid-work, the close is cancelled rather than allowed, so panels
        ' are not disposed under a running action.
        If LocalProcessing Then
            'Exitボタンがクリックされた場合は、それを無視する
            e.Cancel = True
            Return
        End If

        LocalProcessing = True

        ' Only user-initiated closes get the confirmation dialog; btnClose_Click also arrives
        ' here, through Me.Close.
        If e.CloseReason = CloseReason.UserClosing Then
            'Xボタンなどを操作にてフォームを閉じようとしている

            If Me.WizardControl.CurrentStep <> WizardControlInfo.CurrentStepVal.Step6 Then
                'Setp6の終了時以外の場合

                Dim dlg As New AssistExitConfForm

                dlg.UseAssist = AppCtlInf.AppOption.AppOption.UseAssist
                dlg.ShowDialog(Me)

                ' On Cancel the current panel is redrawn in Refresh mode, the close is cancelled,
                ' and the guard is cleared so the wizard stays usable.
                If dlg.DialogResult = DialogResult.Cancel Then

                    '現在表示している画面に戻す
                    Me.ChangePanel(ChangePanelType.Refresh, m_Panels(Me.WizardControl.CurrentStep), Nothing)

                    dlg.Dispose()
                    e.Cancel = True
                    LocalProcessing = False
                    Return
                End If

                ' The exit dialog can change the assist setting; the change is stored and
                ' announced before the panels are torn down.
                If dlg.UseAssist <> AppCtlInf.AppOption.AppOption.UseAssist Then
                    '設定が変更された場合

                    AppCtlInf.AppOption.AppOption.UseAssist = dlg.UseAssist

                    'Assist機能のチェックボックスを変更する
                    RaiseEvent WizardUserAction(Me, _
                                                New WizardActionEventArgs( _
                                                    WizardActionEventArgs.WizardAction.AssistFunc _
                                                    ))

                    '0.1秒待機する
                    CommonLib.WaitDoEventsMillisecond(1)
                End If
                ' This dispose line only runs when the close goes ahead; the Cancel branch
                ' disposes the dialog itself before returning.
                dlg.Dispose()
            End If
        End If

        'フォームに関連するリソースを解放する
        For i As Integer = 0 To m_Panels.Count - 1
            ' The panels are disposed here, but m_Panels keeps the references, so no show or
            ' refresh method may be called after the form has closed.
            m_Panels(i).Dispose()
        Next


        'Wizardフォームの位置情報を、設定情報に格納する
        AppCtlInf.AppOption.Assist.LeftPosition = Me.Left
        AppCtlInf.AppOption.Assist.TopPosition = Me.Top

        ' CloseExit is raised last, after the panels are disposed and the position is saved, and
        ' it is raised on every close that is not cancelled, including closes that are not
        ' user-initiated.
        RaiseEvent WizardUserAction(Me, _
                                    New WizardActionEventArgs( _
                                        WizardActionEventArgs.WizardAction.CloseExit _
                                    ))

        LocalProcessing = False
    End Sub

#End Region

#Region " First Step Event"

    ''' <summary>
    ''' First Step Button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkFirstStep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFirstStep.LinkClicked
        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True

        ' All commands are locked before FirstStep is raised, and they stay disabled after the
        ' handler returns until something sets the Allow* properties again.
        Me.AllowNext = False
        Me.AllowSetting = False
        Me.AllowClose = False
        Me.AllowFirstStep = False

        RaiseEvent WizardUserAction(Me, _
                                    New WizardActionEventArgs( _
                                        WizardActionEventArgs.WizardAction.FirstStep _
                                    ))

        LocalProcessing = False
    End Sub

#End Region

#Region " Setting Button Event"
    ''' <summary>
    ''' Setting Button Click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True

        Dim dlg As New SettingsForm
        dlg.AppCtlInf = AppCtlInf
        dlg.ShowDialog(Me)
        ' Only an OK result redraws the current panel and raises SettingClick; a cancelled dialog
        ' changes nothing on screen.
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.ChangePanel( _
                ChangePanelType.Refresh, _
                m_Panels(Me.WizardControl.CurrentStep), _
                Nothing _
            )

            RaiseEvent WizardUserAction(Me, New WizardActionEventArgs(WizardActionEventArgs.WizardAction.SettingClick))
        End If
        dlg.Dispose()

        LocalProcessing = False

    End Sub

#End Region

#Region " Close Button Event"
    ''' <summary>
    ''' Close Button Click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub
#End Region

#Region " Next Button Event"
    ''' <summary>
    ''' Next step Button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True

        Dim PanelNext As Boolean = False
        ' Takes a snapshot of DisplaySwitchFailStatus because the panel's ButtonNextClick can
        ' change it through the shared WizardControlInfo; the comparison below detects that
        ' change.
        Dim prevDisplaySwitchFailStatus As Boolean = m_WizardControlInfo.DisplaySwitchFailStatus

        'Nextコマンドに対する認識をパネル側に依頼する
        m_CurrentPanel.ButtonNextClick(PanelNext, Me.m_WizardControlInfo, AppCtlInf)

        If prevDisplaySwitchFailStatus <> m_WizardControlInfo.DisplaySwitchFailStatus Then
            '参照渡しのDisplaySwitchFailStatusが変更された場合
            RaiseEvent WizardUserAction(Me, _
                                        New WizardActionEventArgs( _
                                            WizardActionEventArgs.WizardAction.DisplaySwitchStatusChange _
                                        ))
            ' DoEvents lets the UI updates made by the status-change handler be processed before
            ' this handler continues.
            System.Windows.Forms.Application.DoEvents()
            '呼び出し元に制御がもどるタイミングがいくつかあるので、その一箇所に
            'この見通ししなコードがある。が、他の箇所へのコードの追加は、
            '副作用が出る可能性もあるため、ここでは実施しない。
        End If

        ' This early return leaves the buttons in their current state, so the user can retry or
        ' choose another command.
        If PanelNext Then
            'パネル側は処理続行不能と判断している

            'ボタンなどをロックしているならば、ロック解除する必要あり。
            LocalProcessing = False
            Return
        End If

        ' The commands are locked before NextClick is raised; the guard is cleared at the end, but
        ' the buttons stay disabled until re-enabled through the Allow* properties.
        Me.AllowNext = False
        Me.AllowSetting = False
        Me.AllowClose = False
        Me.AllowFirstStep = False

        chkAssistFunc.Enabled = False

        ' DoEvents lets the wait cursor and disabled buttons paint before the synchronous
        ' NextClick handler runs.
        Me.Cursor = Cursors.WaitCursor
        m_CurrentPanel.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        RaiseEvent WizardUserAction(Me, _
                                    New WizardActionEventArgs( _
                                        WizardActionEventArgs.WizardAction.NextClick _
                                    ))

        LocalProcessing = False
    End Sub

#End Region

#Region " Assist Function Event"
    ''' <summary>
    ''' Assist Function Check Changed event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkAssistFunc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAssistFunc.CheckedChanged
        ' Inverted mapping again: checked writes NotUsed and unchecked writes Used. This handler
        ' has no LocalProcessing check, so it also runs during Load and during other handlers.
        If chkAssistFunc.Checked Then
            'チェックあり＝Assistしない
            AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.NotUsed

        Else
            'チェックなし＝Assistする
            AppCtlInf.AppOption.AppOption.UseAssist = OptionSetting.UseAssistStatus.Used
        End If

        RaiseEvent WizardUserAction(Me, _
                                    New WizardActionEventArgs( _
                                        WizardActionEventArgs.WizardAction.AssistFunc _
                                    ))
    End Sub

#End Region


#Region " Change Panel"
    ''' <summary>
    ''' BeginsToExecuteStepAction passes StepStart and WizardShowProc passes StepResult; the
    ''' cancelled close and Settings OK pass Refresh, which redraws the panel already shown.
    ''' </summary>
    Public Enum ChangePanelType As Integer
        ''' <summary>Step Start</summary>
        StepStart = 0
        ''' <summary>Step End</summary>
        StepResult
        ''' <summary>Refresh</summary>
        Refresh
    End Enum
    ''' <summary>
    ''' Change Panel method
    ''' </summary>
    ''' <param name="ViewMode"></param>
    ''' <param name="nextPanel"></param>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChangePanel(ByVal ViewMode As ChangePanelType, ByVal nextPanel As PanelBase, Optional ByVal e As WizardControlInfo = Nothing) As Boolean
        ' Callers in Refresh mode pass Nothing, so the stored step state is left as it is and only
        ' redrawn.
        If e IsNot Nothing Then
            Me.WizardControl.Copy(e)
        End If

        '手順説明の情報に、デフォルトのフォント情報を設定する
        Me.lblProcedureStep1.Font = Me.DefFont
        Me.lblProcedureExplanation1.Font = Me.DefFont
        Me.lblProcedureStep2.Font = Me.DefFont
        Me.lblProcedureExplanation2.Font = Me.DefFont
        Me.lblProcedureStep3.Font = Me.DefFont
        Me.lblProcedureExplanation3.Font = Me.DefFont
        Me.lblProcedureStep4.Font = Me.DefFont
        Me.lblProcedureExplanation4.Font = Me.DefFont
        Me.lblProcedureStep5.Font = Me.DefFont
        Me.lblProcedureExplanation5.Font = Me.DefFont
        Me.lblProcedureStep6.Font = Me.DefFont
        Me.lblProcedureExplanation6.Font = Me.DefFont

        ' For step N the done markers 1 to N-1 are shown; Step4, for example, shows markers 1, 2
        ' and 3. Step1 also hides the first-step link, and lblFinishStep6 is never shown here.
        Select Case Me.WizardControl.CurrentStep
            Case WizardControlInfo.CurrentStepVal.Step1
                Me.lblProcedureStep1.Font = Me.BoldBigFont
                Me.lblProcedureExplanation1.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = False
                Me.lblFinishStep1.Visible = False
                Me.lblFinishStep2.Visible = False
                Me.lblFinishStep3.Visible = False
                Me.lblFinishStep4.Visible = False
                Me.lblFinishStep5.Visible = False
                Me.lblFinishStep6.Visible = False

            Case WizardControlInfo.CurrentStepVal.Step2
                Me.lblProcedureStep2.Font = Me.BoldBigFont
                Me.lblProcedureExplanation2.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = True
                Me.lblFinishStep1.Visible = True
                Me.lblFinishStep2.Visible = False
                Me.lblFinishStep3.Visible = False
                Me.lblFinishStep4.Visible = False
                Me.lblFinishStep5.Visible = False
                Me.lblFinishStep6.Visible = False

            Case WizardControlInfo.CurrentStepVal.Step3
                Me.lblProcedureStep3.Font = Me.BoldBigFont
                Me.lblProcedureExplanation3.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = True
                Me.lblFinishStep1.Visible = True
                Me.lblFinishStep2.Visible = True
                Me.lblFinishStep3.Visible = False
                Me.lblFinishStep4.Visible = False
                Me.lblFinishStep5.Visible = False
                Me.lblFinishStep6.Visible = False

            Case WizardControlInfo.CurrentStepVal.Step4
                Me.lblProcedureStep4.Font = Me.BoldBigFont
                Me.lblProcedureExplanation4.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = True
                Me.lblFinishStep1.Visible = True
                Me.lblFinishStep2.Visible = True
                Me.lblFinishStep3.Visible = True
                Me.lblFinishStep4.Visible = False
                Me.lblFinishStep5.Visible = False
                Me.lblFinishStep6.Visible = False

            Case WizardControlInfo.CurrentStepVal.Step5
                Me.lblProcedureStep5.Font = Me.BoldBigFont
                Me.lblProcedureExplanation5.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = True
                Me.lblFinishStep1.Visible = True
                Me.lblFinishStep2.Visible = True
                Me.lblFinishStep3.Visible = True
                Me.lblFinishStep4.Visible = True
                Me.lblFinishStep5.Visible = False
                Me.lblFinishStep6.Visible = False

            Case WizardControlInfo.CurrentStepVal.Step6
                Me.lblProcedureStep6.Font = Me.BoldBigFont
                Me.lblProcedureExplanation6.Font = Me.BoldBigFont

                Me.lnkFirstStep.Visible = True
                Me.lblFinishStep1.Visible = True
                Me.lblFinishStep2.Visible = True
                Me.lblFinishStep3.Visible = True
                Me.lblFinishStep4.Visible = True
                Me.lblFinishStep5.Visible = True
                Me.lblFinishStep6.Visible = False
        End Select

        'ステップの表示名の更新
        Me.lblTitleStepNo.Text = String.Format("{0}/{1}", CInt(Me.WizardControl.CurrentStep) + 1, LAST_PANEL_INDEX + 1)

        ' The checkbox is disabled only while a step is starting, and enabled for results and
        ' refreshes.
        If ViewMode = ChangePanelType.StepStart Then
            chkAssistFunc.Enabled = False
        Else
            chkAssistFunc.Enabled = True
        End If

        If Me.WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step6 Then
            chkAssistFunc.Visible = True
        Else
            chkAssistFunc.Visible = False
        End If

        ' In Refresh mode nextPanel is not swapped in and the existing m_CurrentPanel is redrawn.
        ' m_CurrentPanel must therefore already be set by an earlier StepStart or StepResult call,
        ' or the PanelChange call below throws.
        If Not ViewMode = ChangePanelType.Refresh Then
            If m_CurrentPanel IsNot Nothing Then
                Me.gbxPanel.Controls.Remove(m_CurrentPanel)
            End If

            m_CurrentPanel = nextPanel
            Me.gbxPanel.Controls.Add(nextPanel)
            m_CurrentPanel.TabStop = False
        End If

        '他の場所からsetで行っている変更でフォーカスを得ないよう
        'ここでもっていくこと。
        Me.Activate()

        ' The panel receives the same WizardControlInfo and AppCtlInf that the form holds, and it
        ' draws itself according to ViewMode.
        m_CurrentPanel.PanelChange(ViewMode, Me.WizardControl, AppCtlInf)
        Me.Refresh()

        ' This check runs after PanelChange, so focus follows whatever Next state exists once the
        ' panel has drawn: Next if it is enabled, otherwise Close.
        If btnNext.Enabled Then
            Me.ActiveControl = btnNext
        Else
            Me.ActiveControl = btnClose
        End If
        Me.ActiveControl.Focus()
        ' This method has only one return, and it returns True; the callers in this form ignore
        ' the result.
        Return True
    End Function
#End Region

#Region " Wizard Show Step Procedure"

    Public Sub WizardShowProc( _
                ByVal e As WizardControlInfo _
            )

        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True

        ' Steps outside 0 to LAST_PANEL_INDEX are ignored silently, so a step of 6 or -1 never
        ' reaches the m_Panels lookup.
        If e.CurrentStep < 0 Or e.CurrentStep > LAST_PANEL_INDEX Then
            LocalProcessing = False
            Return
        End If

        ' StepResult mode shows the step's panel and leaves the assist checkbox enabled.
        ChangePanel(ChangePanelType.StepResult, m_Panels(e.CurrentStep), e)


        LocalProcessing = False
    End Sub

#End Region

#Region "Begins To Execute Step Action"
    '''-----------------------------------------------------------------------------
    ' 接続設定画面pdfスタートボタンを押せるようにする。
    '''-----------------------------------------------------------------------------
    Public Sub BeginsToExecuteStepAction( _
            ByVal e As WizardControlInfo _
        )

        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True

        ' This is the same range guard as in WizardShowProc, so an out-of-range step clears the
        ' flag and returns.
        If e.CurrentStep < 0 Or e.CurrentStep > LAST_PANEL_INDEX Then
            LocalProcessing = False
            Return
        End If

        ' StepStart mode shows the step's panel with the assist checkbox disabled.
        ChangePanel(ChangePanelType.StepStart, m_Panels(e.CurrentStep), e)

        LocalProcessing = False

    End Sub
#End Region

#Region "Refresh Panel image file names"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' The flowing procedure is to refresh the panel image file names
    ''' if new values are found.
    ''' </summary>
    ''' <param name="e">new file names to be used</param>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' Panel image file refresh
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Sub PanelImageFileRefresh( _
                 ByVal e As AppControlInfo _
            )

        If LocalProcessing Then
            Return
        End If

        LocalProcessing = True
        ' AppCtlInf takes a copy of e's state, while the paths below are built from e directly.
        Me.AppCtlInf.Copy(e)

        'パスの情報を取得する
        Dim dir As String
        Dim filePath As String

        dir = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)

        ' The loop runs over indexes 0 to 5 and relies on Load having filled m_Panels with six
        ' panels.
        For idx As Integer = 0 To WizardForm.LAST_PANEL_INDEX
            Dim pnl As PanelBase = m_Panels(idx)
            ' Each path and Tag is rebuilt with the same rule Load uses, so a missing file leaves
            ' the Tag as Nothing.
            filePath = dir + "\" + e.ImageProcedure(idx)
            If System.IO.File.Exists(filePath) Then
                pnl.Tag = "file:///" + filePath
            Else
                Console.WriteLine("'" + filePath + "' is not found.")
                pnl.Tag = Nothing
            End If

            Try
                If Not pnl.Tag Is Nothing Then
                    pnl.picProcedureImage.ImageLocation = CStr(pnl.Tag)
                Else
                    pnl.picProcedureImage.ImageLocation = Nothing
                End If
            Catch ex As Exception
                ' On any exception the image is cleared, so a bad path leaves the panel with no
                ' image rather than stopping the loop.
                Console.WriteLine(ex.Message)

                pnl.picProcedureImage.ImageLocation = Nothing
            Finally
                ' Whether or not the assignment succeeded, each picture is set to load
                ' synchronously and hidden, so the remaining panels are still processed.
                pnl.picProcedureImage.WaitOnLoad = True
                pnl.picProcedureImage.Visible = False
            End Try
        Next

        LocalProcessing = False

    End Sub
#End Region


End Class
