''' <summary>
''' The setup wizard as the start shows it with "use assist" on, against a stand-in projector
''' of its own (port and state per test).
''' </summary>
Public Class WizardTests

    ''' <summary>
    ''' The settings are written before Host.Start so the start reads them; UseAssist "Used" makes
    ''' it open the wizard at position 0.
    ''' </summary>
    Private Shared Function StartWizard(ByVal port As Integer) As MainControlForm
        Host.LanSettings()
        Host.Setting("DeviceSetting", "LanPort", port.ToString())
        Host.Setting("OptionSetting", "UseAssist", "Used")
        Return Host.Start()
    End Function

    ''' <summary>Next, then pumps until the step's result is shown (Close enabled again), bounded.</summary>
    Private Shared Function NextStep(ByVal frm As MainControlForm) As PanelBase
        Dim wz As WizardForm = frm.FrmManeger.WizardFrm
        ' The 60-second bound leaves ample room for the 1-second warm-up used by the walk-through
        ' test.
        Dim limit As Date = Now.AddSeconds(60)
        wz.btnNext.PerformClick()
        ' This first Idle lets the click begin its work, so the loop waits for Close to turn back
        ' on rather than seeing the previous step's state.
        Host.Idle(frm)
        While Not wz.btnClose.Enabled AndAlso Now < limit
            Host.Idle(frm, 100)
        End While
        ' Single throws unless the group box holds exactly one panel, so each step must replace
        ' the previous one.
        Return wz.gbxPanel.Controls.OfType(Of PanelBase)().Single()
    End Function

    Private Shared Function Msg(ByVal key As String) As String
        ' Labels are compared with resource text rather than literals, so the assertions follow
        ' the resource file.
        Return New ResourceAccess("VirtualRemoteTool").GetString(key)
    End Function

    <Fact>
    Public Sub WalksSixSteps_ProjectorOffEndsOnAndOnTheChosenInput()
        ' The projector starts off with a 1-second warm-up, so the power-on step has to wait for
        ' it.
        Dim p As Process = Projector(7151, "--warmup-ms 1000")
        Try
            Host.Run(Sub()
                         Dim frm As MainControlForm = StartWizard(7151)
                         Try
                             Assert.Equal(0, frm.FrmManeger.WizardFrm.CurrentPos)
                             ' Connect goes straight on to power-on, which waits for the warm-up.
                             Assert.Equal(Msg("StepMsgAutoPowerOn"), NextStep(frm).lblInfo.Text)
                             ' One Next went from position 0 to 2, which shows that connect and
                             ' power-on ran as a single step.
                             Assert.Equal(2, frm.FrmManeger.WizardFrm.CurrentPos)
                             Assert.Equal(Msg("StepMsgAutoInpTermChg"), NextStep(frm).lblInfo.Text)
                             Assert.Equal(Msg("StepMsgConfirmtExternalOutput"), NextStep(frm).lblInfo.Text)
                             ' Picture mute on before the final check, which turns it off.
                             Pj(7151, &HE, 3, 0, 0, 1, 1)
                             Assert.Equal(Msg("StepMsgSetupComplete"), NextStep(frm).lblInfo.Text)
                             ' Position 5 is the last one: Next is disabled, and no further step
                             ' exists.
                             Assert.Equal(5, frm.FrmManeger.WizardFrm.CurrentPos)
                             Assert.False(frm.FrmManeger.WizardFrm.btnNext.Enabled)

                             ' Status: [6] processing, [8] slot, [9] source, [11] picture mute.
                             Dim st() As Byte = Pj(7151, 0, &HBF, 0, 0, 1, 2)
                             Assert.Equal(4, CInt(st(6)))
                             ' The program's chosen terminal must equal the one encoded in the
                             ' status. For example, source 33 and slot 1 give (33 - 1) * 5 + 1 =
                             ' 161.
                             Assert.Equal(frm.AppCtlInf.InputTerminal, (st(9) - 1) * 5 + st(8))
                             ' A value of 0 shows that the final check cleared the mute set before
                             ' the last step.
                             Assert.Equal(0, CInt(st(11)))

                             ' Closing at the last step asks nothing; the remote comes up connected.
                             frm.FrmManeger.WizardFrm.btnClose.PerformClick()
                             Host.Idle(frm)
                             Assert.False(frm.FrmManeger.IsWizardForm)
                             Assert.True(frm.FrmManeger.IsRemoteForm)
                         Finally
                             Host.Quit(frm)
                         End Try
                     End Sub)
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub CoolingProjector_StopsAtPowerStepWithItsMessage()
        ' The projector starts on with a 60-second cooling time, so it stays cooling for the whole
        ' test.
        Dim p As Process = Projector(7152, "--power on --cooling-ms 60000")
        Try
            ' This command is sent before the host starts, so the wizard meets a projector that is
            ' already cooling.
            Pj(7152, &HE, 1, 0, 0, 1, 0)
            Host.Run(Sub()
                         Dim frm As MainControlForm = StartWizard(7152)
                         Try
                             Dim pnl As PanelBase = NextStep(frm)
                             Assert.Equal(2, frm.FrmManeger.WizardFrm.CurrentPos)
                             Assert.Equal(Msg("StepMsgCooling"), pnl.lblInfo.Text)
                             Assert.Equal(Msg("StepMsgCoolingWait"), pnl.lblInfoCaseADetail.Text)
                             ' Status 5 is the value that ProjectorInfo reports as IsLampCooling.
                             Assert.Equal(5, CInt(Pj(7152, 0, &HBF, 0, 0, 1, 2)(6)))
                         Finally
                             Host.Quit(frm)
                         End Try
                     End Sub)
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingEarly_AsksAndClearsUseAssistWhenChosen()
        Host.Run(Sub()
                     ' No projector is started on port 7142, and the test closes at the first step
                     ' without pressing Next.
                     Dim frm As MainControlForm = StartWizard(7142)
                     Dim asked As Boolean = False
                     ' The confirmation is answered from this Tick, which fires while the Close
                     ' click is still pumping messages; the timer therefore starts before the
                     ' click and stops after it.
                     Dim answer As New Timer() With {.Interval = 100}
                     AddHandler answer.Tick, Sub()
                                                 ' OpenForms is copied first because clicking OK
                                                 ' closes a form, which would change the collection
                                                 ' during enumeration.
                                                 For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                                     Dim dlg As AssistExitConfForm = TryCast(f, AssistExitConfForm)
                                                     If dlg IsNot Nothing AndAlso dlg.Visible Then
                                                         asked = True
                                                         dlg.chkAssistFunc.Checked = True
                                                         dlg.btnOK.PerformClick()
                                                     End If
                                                 Next
                                             End Sub
                     Try
                         answer.Start()
                         frm.FrmManeger.WizardFrm.btnClose.PerformClick()
                         answer.Stop()
                         Host.Idle(frm)
                         Assert.True(asked)
                         Assert.False(frm.FrmManeger.IsWizardForm)
                         Assert.Equal(OptionSetting.UseAssistStatus.NotUsed, frm.AppCtlInf.AppOption.AppOption.UseAssist)
                         ' The choice must also be written to the ini file in the settings folder,
                         ' not only held in memory.
                         Assert.Equal("NotUsed", New IniFileAccess(Host.SettingsDir, "VirtualRemoteTool.ini").GetProfileString("OptionSetting", "UseAssist", ""))
                     Finally
                         ' Disposing in Finally stops the timer from ticking into later tests when
                         ' an assertion fails.
                         answer.Dispose()
                         Host.Quit(frm)
                     End Try
                 End Sub)
    End Sub

End Class
