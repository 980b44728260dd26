Imports VirtualRemoteTool.ComFunc
Imports System.Net.Sockets
Imports System.Drawing.Printing
Imports VirtualRemoteTool.PjLibCtrl
Imports VirtualRemoteTool.CommonConst
Imports VirtualRemoteTool.MP2SerialCommand
Imports VirtualRemoteTool.StartWizardForm
Imports System.Drawing.Imaging

Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

#Region "列挙体・デリゲード定義"
    'PJ処理状態
    Private Enum PJ_PROC_STAT As Integer
        ''' <summary>
        ''' Values run 0 to 6, then jump to 15 and 16. A code from 7 to 14 converted to this type
        ''' gets no named member.
        ''' </summary>
        STANDBY = 0
        PON_PROTECT = 1
        IGNITION = 2
        PON_RUNNING = 3
        RUNNING = 4
        COOLING = 5
        ERR_STANDBY = 6
        POWER_SAVING = 15
        NETWORK_STANDBY = 16
    End Enum

    '表示画面の種別
    Private Enum ViewFromValue As Integer
        ''' <summary>
        ''' Values run 0 to 8 with no gaps, one for each screen the form can show.
        ''' </summary>
        Remote = 0
        Toolbar = 1
        About = 2
        CommSetSerial = 3
        CommSetLan = 4
        Options = 5
        EditToolbar = 6
        Logo = 7
        LogoPasswordSettings = 8
    End Enum

    'Delegate定義
    'CatchVRTAction Delegate定義
    Delegate Sub VRTActionProcDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    'ChangeProjectorCondition Delegate定義
    Delegate Sub ChangeProjectorStatusDelegate(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)
    'LinkageExecuteStep Delegate定義
    Delegate Sub ExecuteStepProcDelegate(ByVal e As ExecuteStepEventArgs)

    'BootupEffect実行要求のDelegate定義
    Delegate Sub LogoTransErrorEndReqDelegate()
    'TrayArea Menu更新処理要求のDelegate定義
    Delegate Sub ChangeTaskTrayMenuStatusDelegate(ByVal ActiveF As Boolean)

    ''' <summary>
    ''' Delegate for logo password status changes. The handler gets the state, a request code and an
    ''' update flag.
    ''' </summary>
    Delegate Sub ChangeLogoPasswordStatusDelegate(ByVal PasswordSts As Boolean, ByVal RequestCd As String, ByVal Update As Boolean)

    ''' <summary>
    ''' Delegate for switching the logo transfer state. LogoProcess is the new state passed to the
    ''' handler.
    ''' </summary>
    Delegate Sub ChangeLogoTransProcessDelegate(ByVal LogoProcess As Boolean)
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    '起動Wizard表示用Delegate定義
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－

    'WizardFormイメージファイル一覧の再表示要求のDelegate定義
    Delegate Sub WizardFrmImageFileRefreshDelegate(ByVal e As AppControlInfo)

    'Wizardページ遷移イベント処理要求のDelegate定義
    Delegate Sub WizardSelActionProcDelegate(ByVal e As WizardActionEventArgs)

    'Wizardページ表示要求のDelegate定義
    Delegate Sub ShowWizardDelegate(ByVal e As WizardControlInfo)

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    '起動Wizard表示用Delegate宣言定義
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－

    '起動Wizard（全体制御用Delegate)の要求(LEADTransのｱｸｼｮﾝ発生から上記関数への処理ｹﾞｰﾄ)
    Delegate Sub PjSearchEventProcDelegate(ByVal IsConnect As Boolean)


#End Region

#Region "Setup wizard"
    ''' <summary>
    ''' Creates the setup wizard through FormManeger on the host's AppControlInfo (the wizard's
    ''' option changes land there), joins it and shows WizardControl's step (Step1 from
    ''' AssistExecute).
    ''' </summary>
    Private Sub ShowWizardForm()
        ' A wizard deleted without CloseExit (AllFormDelete) is still joined to the host events.
        If m_InvWizardShow IsNot Nothing Then
            WizardAddRemoveHandler(CType(m_InvWizardShow.Target, WizardForm), False)
        End If

        FrmManeger.WizardFormCreate()
        FrmManeger.WizardFrm.AppCtlInf = AppCtlInf
        FrmManeger.WizardFrm.WizardControl = WizardControl
        FrmManeger.WizardFrm.TopMost = AppCtlInf.AppOption.AppOption.ZOder

        m_InvWizardShow = AddressOf FrmManeger.WizardFrm.WizardShowProc
        m_InvWizardSelActionProc = AddressOf WizardSelActionProc
        m_InvExecuteStepProc = AddressOf ExecuteStepProc
        WizardAddRemoveHandler(FrmManeger.WizardFrm, True)

        FrmManeger.WizardFrm.Show(Me)
        RaiseEvent WizardFrmImageFileRefresh(AppCtlInf)
        m_InvWizardShow(WizardControl)
    End Sub

    ''' <summary>
    ''' Joins (add = True) or parts the wizard's user actions and the host events it receives.
    ''' </summary>
    Private Sub WizardAddRemoveHandler(ByVal frm As WizardForm, ByVal add As Boolean)
        If add Then
            AddHandler frm.WizardUserAction, AddressOf WizardUserActionProc
            AddHandler BeginsToExecuteStep, AddressOf frm.BeginsToExecuteStepAction
            AddHandler WizardFrmImageFileRefresh, AddressOf frm.PanelImageFileRefresh
        Else
            RemoveHandler frm.WizardUserAction, AddressOf WizardUserActionProc
            RemoveHandler BeginsToExecuteStep, AddressOf frm.BeginsToExecuteStepAction
            RemoveHandler WizardFrmImageFileRefresh, AddressOf frm.PanelImageFileRefresh
        End If
    End Sub

    ''' <summary>
    ''' WizardForm raises its actions while it holds its own lock, in which it ignores the host's
    ''' calls; the action is therefore carried out after the handler has returned.
    ''' </summary>
    Private Sub WizardUserActionProc(ByVal sender As Object, ByVal e As WizardActionEventArgs)
        BeginInvoke(m_InvWizardSelActionProc, e)
    End Sub

    Private Sub WizardSelActionProc(ByVal e As WizardActionEventArgs)
        ' A step still running (its waits pump messages) is not started again; its result comes.
        If IsProcessing AndAlso (e.Action = WizardActionEventArgs.WizardAction.NextClick OrElse _
                                 e.Action = WizardActionEventArgs.WizardAction.FirstStep) Then Return

        Select Case e.Action
            Case WizardActionEventArgs.WizardAction.NextClick
                ' Step 1 and a success go on; a failed step runs again, except that a projector
                ' without a selectable input goes on (the user switched it by hand) and a failed
                ' display switch seen at the final check goes back to step 5.
                Dim NextStep As WizardControlInfo.CurrentStepVal = WizardControl.CurrentStep
                If (WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step1) OrElse _
                   (WizardControl.CommResult = WizardControlInfo.WizardCondition.Success) OrElse _
                   (WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step4 AndAlso _
                    WizardControl.CommResult = WizardControlInfo.WizardCondition.ErrInputTerm) Then
                    NextStep = CType(NextStep + 1, WizardControlInfo.CurrentStepVal)
                ElseIf (WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step6) AndAlso WizardControl.DisplaySwitchFailStatus Then
                    NextStep = WizardControlInfo.CurrentStepVal.Step5
                End If
                ExecuteWizardStep(NextStep)

            Case WizardActionEventArgs.WizardAction.FirstStep
                ' Starts over as AssistExecute does.
                WizardControl.CurrentStep = WizardControlInfo.CurrentStepVal.Step1
                WizardControl.CommResult = WizardControlInfo.WizardCondition.ErrPjSepa
                WizardControl.ErrCode = 0
                WizardControl.ErrCodeDetail = 0
                WizardControl.DisplaySwitchFailStatus = False
                AppCtlInf.AssistSettingInit(m_LanguageCode)
                RaiseEvent WizardFrmImageFileRefresh(AppCtlInf)
                m_InvWizardShow(WizardControl)

            Case WizardActionEventArgs.WizardAction.DisplaySwitchStatusChange
                ' The panel changed the wizard's copy; the host's copy is the one shown next.
                WizardControl.DisplaySwitchFailStatus = FrmManeger.WizardFrm.WizardControl.DisplaySwitchFailStatus

            Case WizardActionEventArgs.WizardAction.SettingClick, WizardActionEventArgs.WizardAction.AssistFunc
                ' The output switch key or "use assist" was written into AppCtlInf by the wizard.
                SaveSettings()

            Case WizardActionEventArgs.WizardAction.CloseExit
                ' The end (AllFormDelete) may have taken the wizard already.
                If Not FrmManeger.IsWizardForm Then Return
                WizardAddRemoveHandler(FrmManeger.WizardFrm, False)
                FrmManeger.WizardFormDelete()
                SaveSettings()

                ' Connected by the wizard: the remote (or toolbar) comes up; else the usual connect.
                If AppCtlInf.GetCurrentPjInfo.IsConnected Then
                    If AppCtlInf.AppOption.AppOption.Skin Then
                        ShowAnyForm(ViewFromValue.Remote)
                    Else
                        ShowAnyForm(ViewFromValue.Toolbar)
                    End If
                Else
                    Dim po As New VRTActionEventArgs()
                    po.UserAction = VRTActionEventArgs.Action.Reconnect
                    BeginInvoke(m_InvVRTActionProcProc, Me, po)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows the step's panel as running, then runs the step once the panel has been drawn.
    ''' </summary>
    Private Sub ExecuteWizardStep(ByVal StepNo As WizardControlInfo.CurrentStepVal)
        Process = True
        WizardControl.CurrentStep = StepNo
        RaiseEvent BeginsToExecuteStep(WizardControl)
        BeginInvoke(m_InvExecuteStepProc, New ExecuteStepEventArgs(False, CType(StepNo, ExecuteStepEventArgs.ExecuteStep)))
    End Sub

    ''' <summary>
    ''' Runs a wizard step against the projector and shows its result. CommResult is Success, a
    ''' WizardCondition error, or the communication error code.
    ''' </summary>
    Private Sub ExecuteStepProc(ByVal e As ExecuteStepEventArgs)
        Dim r As New ExecuteStepResultArgs()

        Select Case e.StepNo
            Case ExecuteStepEventArgs.ExecuteStep.Step2
                WizardConnectStep(r)
            Case ExecuteStepEventArgs.ExecuteStep.Step3
                WizardPowerOnStep(r)
                ' Panel3 names only the port errors -4 and -5; any other communication error is a
                ' failed power-on there.
                If (r.Result = ExecuteStepResultArgs.ExecuteResult.CommError) AndAlso (r.CommResult <> -4) AndAlso (r.CommResult <> -5) Then
                    r.CommResult = WizardControlInfo.WizardCondition.ErrTurnOn
                End If
            Case ExecuteStepEventArgs.ExecuteStep.Step4
                WizardInputSwitchStep(r)
            Case ExecuteStepEventArgs.ExecuteStep.Step5, ExecuteStepEventArgs.ExecuteStep.Step6
                WizardSignalCheckStep(r, e.StepNo = ExecuteStepEventArgs.ExecuteStep.Step6)
        End Select

        '機器通信を終了する
        funcDeviceClose(False)

        WizardControl.CommResult = r.CommResult
        WizardControl.ErrCode = r.ErrCode
        WizardControl.ErrCodeDetail = r.ErrCodeDetail

        ' Panel2 shows only failures: a connection goes straight on to power-on.
        If (e.StepNo = ExecuteStepEventArgs.ExecuteStep.Step2) AndAlso (r.Result = ExecuteStepResultArgs.ExecuteResult.Success) Then
            ExecuteWizardStep(WizardControlInfo.CurrentStepVal.Step3)
            Return
        End If

        Process = False
        ' The wizard may have been closed while the step ran.
        If FrmManeger.IsWizardForm Then
            m_InvWizardShow(WizardControl)
        End If
    End Sub

    ''' <summary>
    ''' Fills r with a result: Success, a projector condition (WizardCondition) or a communication
    ''' error (its code). Returns True for Success.
    ''' </summary>
    Private Function WizardStepResult(ByVal r As ExecuteStepResultArgs, ByVal Code As Integer, Optional ByVal Detail As Long = 0) As Boolean
        If Code = WizardControlInfo.WizardCondition.Success Then
            r.Result = ExecuteStepResultArgs.ExecuteResult.Success
        ElseIf Code <= WizardControlInfo.WizardCondition.ErrPjSepa Then
            r.Result = ExecuteStepResultArgs.ExecuteResult.ConditionError
        Else
            r.Result = ExecuteStepResultArgs.ExecuteResult.CommError
            r.ErrCode = Code
        End If
        r.CommResult = Code
        r.ErrCodeDetail = Detail
        Return (Code = WizardControlInfo.WizardCondition.Success)
    End Function

    ''' <summary>
    ''' Re-reads the projector's status; a failure is stored in r. Returns True when it was read.
    ''' </summary>
    Private Function WizardStatusRead(ByVal r As ExecuteStepResultArgs) As Boolean
        Dim ret As Integer = CommStartProc(True)
        If ret < ErrorCodeTable.Success Then
            WizardStepResult(r, ret)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The current projector's status read last: cooling, not on, or on.
    ''' </summary>
    Private Function WizardPowerCondition() As Integer
        With AppCtlInf.GetCurrentPjInfo
            If .IsLampCooling Then Return WizardControlInfo.WizardCondition.ErrCooling
            If Not .IsPowerOn Then Return WizardControlInfo.WizardCondition.ErrStandby
        End With
        Return WizardControlInfo.WizardCondition.Success
    End Function

    ' Step 2: 接続
    Private Sub WizardConnectStep(ByVal r As ExecuteStepResultArgs)
        Dim ret As Integer = ConnectionProc()

        If ret = 1 Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.Success)
        Else
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrNotConnection)
            r.ErrCode = ret
        End If
    End Sub

    ' Step 3: 電源ON、起動完了待ち
    Private Sub WizardPowerOnStep(ByVal r As ExecuteStepResultArgs)
        If Not WizardStatusRead(r) Then Return

        Dim PjInf As ProjectorInfo = AppCtlInf.GetCurrentPjInfo
        If PjInf.IsLampCooling Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrCooling)
            Return
        End If
        If (PjInf.ProcessingStatus = PJ_PROC_STAT.ERR_STANDBY) OrElse (Not CurrentProfile.Func.SetPowerOn) Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrTurnOn, PjInf.ProcessingStatus)
            Return
        End If

        If Not PjInf.IsPowerOn Then
            Dim err As Integer = funcPowerOn(CommDevId)
            If err < ErrorCodeTable.Success Then
                WizardStepResult(r, WizardControlInfo.WizardCondition.ErrTurnOn)
                r.ErrCode = err
                Return
            End If
            If IsDemo Then PjInf.ProcessingStatus = PJ_PROC_STAT.RUNNING
        End If

        ' Warming up: the status is read every ASSIST_POWERON_END_CHECKCYCLE seconds until the
        ' projector runs, for at most ASSIST_POWERON_PROC_TIMEOUT seconds.
        Dim Waited As Integer = 0
        While AppCtlInf.GetCurrentPjInfo.ProcessingStatus <> PJ_PROC_STAT.RUNNING
            If Waited >= AppControlInfo.ASSIST_POWERON_PROC_TIMEOUT Then
                WizardStepResult(r, WizardControlInfo.WizardCondition.ErrConditionCheckTimeout, AppCtlInf.GetCurrentPjInfo.ProcessingStatus)
                Return
            End If
            CommonLib.WaitDoEvents(AppControlInfo.ASSIST_POWERON_END_CHECKCYCLE)
            Waited += AppControlInfo.ASSIST_POWERON_END_CHECKCYCLE
            If Not WizardStatusRead(r) Then Return
            If Not AppCtlInf.GetCurrentPjInfo.IsPowerOn Then
                WizardStepResult(r, WizardControlInfo.WizardCondition.ErrTurnOn, AppCtlInf.GetCurrentPjInfo.ProcessingStatus)
                Return
            End If
        End While

        ' A projector that cannot tell its lens cover answers with an error, which is no finding.
        Dim LensCover As Byte = 0
        If (Not IsDemo) AndAlso (CommSdk.PJGetLensCoverStatus(CommDevId, LensCover) >= PJCOM_SUCCESS) AndAlso (LensCover <> 0) Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrLensCoverClose)
            Return
        End If

        WizardStepResult(r, WizardControlInfo.WizardCondition.Success)
    End Sub

    ' Step 4: 入力切替、切替反映待ち
    Private Sub WizardInputSwitchStep(ByVal r As ExecuteStepResultArgs)
        If Not WizardStatusRead(r) Then Return
        If Not WizardStepResult(r, WizardPowerCondition()) Then Return

        If Not CurrentProfile.Func.SetInputTerminal Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrInputTerm)
            Return
        End If

        Dim Term As Byte = CByte(AppCtlInf.InputTerminal)
        NeedExchangeComponentTerminal(Term)

        ' A switch that is refused (e.g. the projector is still busy) is tried again after a wait.
        If WizardInputTerm() <> Term Then
            Dim err As Integer
            For i As Integer = 0 To AppControlInfo.ASSIST_STEP_LOOP_MAX
                err = funcInpSw(CommDevId, Term)
                If err >= ErrorCodeTable.Success Then Exit For
                CommonLib.WaitDoEvents(AppControlInfo.ASSIST_STEP_LOOP_WAITTIME)
            Next
            If err < ErrorCodeTable.Success Then
                WizardStepResult(r, WizardControlInfo.WizardCondition.ErrInputTerm)
                r.ErrCode = err
                Return
            End If
            If IsDemo Then
                AppCtlInf.GetCurrentPjInfo.InputSlot = CType(((Term - 1) Mod 5) + 1, Byte)
                AppCtlInf.GetCurrentPjInfo.InputSource = CType(((Term - 1) \ 5) + 1, Byte)
            End If
        End If

        ' The switch shows in the status within ASSIST_INPUTSWITCH_CHANGE_PROC_TIMEOUT seconds.
        Dim Waited As Integer = 0
        While WizardInputTerm() <> Term
            If Waited >= AppControlInfo.ASSIST_INPUTSWITCH_CHANGE_PROC_TIMEOUT Then
                WizardStepResult(r, WizardControlInfo.WizardCondition.ErrConditionCheckTimeout, WizardInputTerm())
                Return
            End If
            CommonLib.WaitDoEvents(1)
            Waited += 1
            If Not WizardStatusRead(r) Then Return
        End While

        WizardStepResult(r, WizardControlInfo.WizardCondition.Success)
    End Sub

    ''' <summary>
    ''' The input terminal in the last status, from slot and source as the demo code splits a
    ''' terminal (InpSwProc): slot 2 and source 4 give terminal 17.
    ''' </summary>
    Private Function WizardInputTerm() As Integer
        With AppCtlInf.GetCurrentPjInfo
            Return (CInt(.InputSource) - 1) * 5 + .InputSlot
        End With
    End Function

    ' Step 5: 外部出力（映像信号）確認、Step 6: 最終確認（PictureMute解除のリトライ付き）
    Private Sub WizardSignalCheckStep(ByVal r As ExecuteStepResultArgs, ByVal FinalCheck As Boolean)
        If Not WizardStatusRead(r) Then Return
        If Not WizardStepResult(r, WizardPowerCondition()) Then Return

        If FinalCheck Then
            For i As Integer = 0 To AppControlInfo.ASSIST_PICTURE_MUTE_LOOP_MAX
                If AppCtlInf.GetCurrentPjInfo.PictureMuteStatus <> 1 Then Exit For
                If i = AppControlInfo.ASSIST_PICTURE_MUTE_LOOP_MAX Then
                    WizardStepResult(r, WizardControlInfo.WizardCondition.ErrPicMuteOn)
                    Return
                End If
                funcPictureMute(CommDevId, 0)
                CommonLib.WaitDoEvents(AppControlInfo.ASSIST_STEP_LOOP_WAITTIME)
                If Not WizardStatusRead(r) Then Return
            Next
        End If

        ' The demo has no signal to tell.
        If (Not IsDemo) AndAlso (AppCtlInf.GetCurrentPjInfo.SignalStatus = SignalStatus.Unknown) Then
            WizardStepResult(r, WizardControlInfo.WizardCondition.ErrNoSignal)
            Return
        End If

        WizardStepResult(r, WizardControlInfo.WizardCondition.Success)
    End Sub
#End Region

End Class
