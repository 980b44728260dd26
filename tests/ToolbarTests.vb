''' <summary>
''' The toolbar skin through the host, against a stand-in projector of its own.
''' </summary>
Public Class ToolbarTests

    ''' <summary>
    ''' All tests in this class use this one port: WithToolbar launches the projector on it and
    ''' Status queries it.
    ''' </summary>
    Private Const PORT As Integer = 7145

    ' Status reply offsets: [6] processing, [8] slot, [9] source.
    Private Shared Function Status() As Byte()
        ' Each call sends a new query, so Settled sees the projector's current state on every
        ' pass.
        Return Pj(PORT, 0, &HBF, 0, 0, 1, 2)
    End Function

    ''' <summary>Starts the host with the toolbar skin on a LAN link to the projector, runs body, quits.</summary>
    Private Shared Sub WithToolbar(ByVal body As Action(Of MainControlForm))
        ' The 400 ms warm-up and cooling let Settled finish well inside its 10-second bound. The
        ' process starts before the host connects, and the outer Finally kills it even when
        ' Host.Run throws.
        Dim p As Process = Projector(PORT, "--warmup-ms 400 --cooling-ms 400")
        Try
            Host.Run(Sub()
                         Host.LanSettings()
                         Host.Setting("DeviceSetting", "LanPort", PORT.ToString())
                         ' With Skin off, the start shows the toolbar rather than the remote, as
                         ' the first test asserts.
                         Host.Setting("OptionSetting", "Skin", "False")
                         Dim frm As MainControlForm = Host.Start()
                         Try
                             body(frm)
                         Finally
                             ' Answer is reset to OK before quitting, so a test that left it at
                             ' Cancel cannot block the quit's own confirmation.
                             Host.Answer = DialogResult.OK
                             Host.Quit(frm)
                         End Try
                     End Sub)
        Finally
            p.Kill()
        End Try
    End Sub

    Private Shared Function Tool(ByVal frm As MainControlForm, ByVal name As String) As Button
        ' Buttons are found by "btn" plus the name, and the lookup returns Nothing once a button
        ' is removed; EditToolbarHidesButton relies on this.
        Return CType(frm.FrmManeger.ToolbarFrm.Controls("btn" & name), Button)
    End Function

    Private Shared Sub Press(ByVal frm As MainControlForm, ByVal name As String)
        Tool(frm, name).PerformClick()
        ' Idle lets the messages queued by the click run before the caller asserts.
        Host.Idle(frm)
    End Sub

    ''' <summary>Pumps until the projector is neither warming up nor cooling (bounded).</summary>
    Private Shared Function Settled(ByVal frm As MainControlForm) As Integer
        ' After the deadline the last status is returned, so a stuck transition fails an assertion
        ' instead of hanging the run.
        Dim limit As Date = Now.AddSeconds(10)
        ' Only 0 (off) and 4 (on) count as settled; any other value keeps pumping in 100 ms steps.
        While Status()(6) <> 0 AndAlso Status()(6) <> 4 AndAlso Now < limit
            Host.Idle(frm, 100)
        End While
        Return Status()(6)
    End Function

    <Fact>
    Public Sub StartShowsToolbar_PowerAfterConfirmation_InputReadsStatus()
        WithToolbar(Sub(frm)
                        Assert.True(frm.FrmManeger.IsToolbarForm AndAlso frm.FrmManeger.ToolbarFrm.Visible)
                        Assert.False(frm.FrmManeger.IsRemoteForm)

                        ' Cancel at the confirmation leaves the projector off; OK turns it on.
                        Host.Answer = DialogResult.Cancel
                        Press(frm, "Power")
                        ' Each press of Power shows one confirmation, and Host.Messages counts it;
                        ' after Cancel the status stays 0.
                        Assert.Equal(1, Host.Messages.Count)
                        Assert.Equal(0, CInt(Status()(6)))
                        Host.Answer = DialogResult.OK
                        Press(frm, "Power")
                        Assert.Equal(2, Host.Messages.Count)
                        Assert.Equal(4, Settled(frm))

                        ' Input reads the status first, then offers the profile's inputs.
                        Assert.False(frm.AppCtlInf.GetCurrentPjInfo().IsPowerOn)
                        Press(frm, "Input")
                        Assert.True(frm.AppCtlInf.GetCurrentPjInfo().IsPowerOn)
                        Dim menu As ContextMenuStrip = frm.FrmManeger.ToolbarFrm.ctxInputMenuStrip
                        Assert.True(menu.Visible)
                        ' Item 2 is "HDMI", matching the name at index 2 in Setting(1) of the
                        ' profile file.
                        Assert.Equal("HDMI", menu.Items(2).Text)
                        menu.Items(2).PerformClick()
                        Host.Idle(frm)
                        Dim st() As Byte = Status()
                        ' The terminal is (source - 1) * 5 + slot. For example, source 33 and slot
                        ' 1 give 161, the HDMI terminal in the profile.
                        Assert.Equal(161, (st(9) - 1) * 5 + st(8))

                        ' Answer is still OK, so this third press confirms and powers the
                        ' projector back off.
                        Press(frm, "Power")
                        Assert.Equal(0, Settled(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub EditToolbarHidesButton()
        WithToolbar(Sub(frm)
                        Assert.NotNull(Tool(frm, "Mute"))
                        frm.FrmManeger.ToolbarFrm.mnuEditToolbar.PerformClick()
                        Host.Idle(frm)
                        ' After OK the toolbar is rebuilt without btnMute, while the Freeze button
                        ' stays.
                        frm.FrmManeger.EditToolbarFrm.chkBottunMute.Checked = False
                        frm.FrmManeger.EditToolbarFrm.btnOK.PerformClick()
                        Host.Idle(frm)
                        Assert.Null(Tool(frm, "Mute"))
                        Assert.NotNull(Tool(frm, "Freeze"))
                        ' ToolbarItemOff must equal the mute bit exactly, so no other button may
                        ' be marked off.
                        Assert.Equal(OptionSetting.TOOLBARITEM_MASKBIT_MUTE, frm.AppCtlInf.AppOption.AppOption.ToolbarItemOff)
                    End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOpensFromToolbarAndOkAppliesSizeAndDevice()
        WithToolbar(Sub(frm)
                        ' The height is read before any change, at the size the toolbar starts
                        ' with.
                        Dim big As Integer = Tool(frm, "Power").Height
                        Press(frm, "Options")
                        Dim f As OptionForm = frm.FrmManeger.OptionFrm
                        Assert.True(frm.FrmManeger.IsOptionForm AndAlso f.Visible)
                        f.optBtnSmall.Checked = True
                        ' The four device buttons are one group: LAN after DDC/CI clears DDC/CI.
                        f.optDevDdcCi.PerformClick()
                        ' Choosing DDC/CI disables the communication settings button, and choosing
                        ' LAN enables it again.
                        Assert.False(f.btnCommSettings.Enabled)
                        f.optDevLan.PerformClick()
                        Assert.False(f.optDevDdcCi.Checked)
                        Assert.True(f.btnCommSettings.Enabled)
                        f.btnOK.PerformClick()
                        Host.Idle(frm)
                        Assert.False(frm.FrmManeger.IsOptionForm)
                        Assert.True(Tool(frm, "Power").Height < big)
                        Assert.Equal(DeviceSetting.DeviceType.Lan, frm.AppCtlInf.AppOption.Device.Device)
                    End Sub)
    End Sub

End Class
