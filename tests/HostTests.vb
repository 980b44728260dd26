''' <summary>
''' The host's jobs through MainControlForm as the start creates it:
''' tray menu items and the remote window, against a stand-in projector of their own.
''' </summary>
Public Class HostTests

    ''' <summary>
    ''' Differs from 7142, the port LanSettings writes, and from 7144, where the second projector of
    ''' the LAN-settings case listens. WithHost writes it over LanPort after LanSettings.
    ''' </summary>
    Private Const PORT As Integer = 7143

    ' Status reply offsets: [6] processing, [8] slot, [9] source, [11..13] mutes, [14] freeze.
    Private Shared Function Status() As Byte()
        ' Sends a fixed six-byte request. Pj appends the low byte of the sum as a checksum (0 +
        ' &HBF + 0 + 0 + 1 + 2 = 194, so the frame ends in &HC2). It returns the 64-byte buffer,
        ' read until the length in bytes 3 and 4 is covered. Each call opens its own connection,
        ' so two Status() calls in one assertion are two separate readings.
        Return Pj(PORT, 0, &HBF, 0, 0, 1, 2)
    End Function

    ''' <summary>Starts the host on a LAN link to a projector started with args, runs body, quits.</summary>
    Private Shared Sub WithHost(ByVal args As String, ByVal body As Action(Of MainControlForm))
        ' Host.Projector returns only after the process prints its first line, so the host never
        ' starts before the projector listens. The case's own args follow the short warm-up and
        ' cooling times.
        Dim p As Process = Projector(PORT, "--warmup-ms 400 --cooling-ms 400 " & args)
        Try
            ' Host.Run executes the body on the single STA UI thread and rethrows what it throws,
            ' so a failed assertion inside still fails the case. Settings must be written before
            ' Start creates the form.
            Host.Run(Sub()
                         Host.LanSettings()
                         ' LanSettings deletes the INI and writes port 7142; this line replaces
                         ' that port with PORT.
                         Host.Setting("DeviceSetting", "LanPort", PORT.ToString())
                         Dim frm As MainControlForm = Host.Start()
                         Try
                             body(frm)
                         Finally
                             ' In Finally so a failed assertion still closes the form. Quit does
                             ' nothing if the form is already disposed.
                             Host.Quit(frm)
                         End Try
                     End Sub)
        Finally
            ' The outer Finally kills the projector even when Host.Run rethrows.
            p.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Powers on, then polls byte 6 of the status until it reads 4, for at most 10 seconds.
    ''' Messages keep being pumped in 100 ms steps meanwhile. If the limit is reached the loop just
    ''' ends, and the caller's assertions are what fail. Reconnect is clicked last.
    ''' </summary>
    Private Shared Sub Running(ByVal frm As MainControlForm)
        Host.Click(frm, frm.mnuPowerOn)
        Dim limit As Date = Now.AddSeconds(10)
        While Status()(6) <> 4 AndAlso Now < limit
            Host.Idle(frm, 100)
        End While
        Host.Click(frm, frm.mnuReconnect)
    End Sub

    <Fact>
    Public Sub Start_ConnectsOverLan_RemoteShowsTheProjector()
        ' The model name given with --model-name must show in the remote window's connection
        ' label. Controls.Find with True searches nested children too.
        WithHost("--model-name PNX-LAN", Sub(frm)
                                            Assert.True(frm.tsktrayNotifyIcon.Visible)
                                            Assert.True(frm.AppCtlInf.GetCurrentPjInfo.IsConnected)
                                            Assert.True(frm.FrmManeger.IsRemoteForm)
                                            Assert.Contains("PNX-LAN", frm.FrmManeger.RemoteFrm.Controls.Find("lblConnectInf", True)(0).Text)
                                        End Sub)
    End Sub

    <Fact>
    Public Sub PowerInputMutesFreeze_FromTheTrayMenu_ReachTheProjector()
        WithHost("", Sub(frm)
                         ' The projector is started without --power on, so it is powered up first.
                         Running(frm)
                         ' Opening fills Input 1..n from the model's profile (Profile.ini Model1).
                         frm.ctxTaskTrayMenuStrip.Show(New Point(10, 10))
                         Assert.Equal("HDMI", frm.mnuInput3.Text)
                         ' Available reports the item's own setting, not whether its strip is on
                         ' screen.
                         Assert.False(frm.mnuInput6.Available)
                         frm.ctxTaskTrayMenuStrip.Close()
                         ' PerformClick acts on the item with the strip already closed.
                         Host.Click(frm, frm.mnuInput3)
                         ' Terminal 161 as the stand-in reports it: slot 1, source 33.
                         Assert.Equal(New Byte() {1, 33}, {Status()(8), Status()(9)})

                         Host.Click(frm, frm.mnuPicMuteOn)
                         Host.Click(frm, frm.mnuSndMuteOn)
                         Host.Click(frm, frm.mnuOsdMuteOn)
                         Host.Click(frm, frm.mnuFreezeOn)
                         ' Bytes 11 to 14 of the reply, per the offsets above, read one after the
                         ' three mute items and Freeze on.
                         Assert.Equal(New Byte() {1, 1, 1, 1}, Status().Skip(11).Take(4).ToArray())
                         Host.Click(frm, frm.mnuAVMute)
                         Host.Click(frm, frm.mnuFreezeOff)
                         ' After AV mute and Freeze off, the same four bytes read zero again.
                         Assert.Equal(New Byte() {0, 0, 0, 0}, Status().Skip(11).Take(4).ToArray())

                         Host.Click(frm, frm.mnuPowerOff)
                         ' Either reading is accepted. The status is taken right after the click,
                         ' within the 400 ms cooling time set in WithHost.
                         Assert.Contains(CInt(Status()(6)), {5, 0})
                         ' Start clears Messages, so this covers every message box since the form
                         ' was created.
                         Assert.Empty(Host.Messages)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Refusals_NotConnectedStandbyCoolingAndProfile_ShowTheirMessages()
        ' Expected texts come from the program's resources rather than literals, so they follow
        ' whichever resource strings it loads.
        Dim res As New ResourceAccess("VirtualRemoteTool")
        Host.Run(Sub()
                     Host.LanSettings()
                     ' No projector is started on 7149, so the connection fails.
                     Host.Setting("DeviceSetting", "LanPort", "7149")
                     Dim frm As MainControlForm = Host.Start()
                     ' Cleared after Start, so only what Power on shows is counted.
                     Host.Messages.Clear()
                     Host.Click(frm, frm.mnuPowerOn)
                     ' Quit runs before the assertion, so the form is closed even if it fails.
                     Host.Quit(frm)
                     Assert.Equal({res.GetString("MsgErrorNoConnection")}, Host.Messages)
                 End Sub)
        WithHost("", Sub(frm)
                         ' Without --power on the projector stays off, and Freeze is refused with
                         ' exactly one message.
                         Host.Click(frm, frm.mnuFreezeOn)
                         Assert.Equal({res.GetString("OTHER_ERR9")}, Host.Messages)
                     End Sub)
        ' The 15-second cooling follows the 400 ms default, and this case relies on the later
        ' value taking effect. The mute click then lands inside cooling, and byte 11 must stay 0.
        WithHost("--power on --cooling-ms 15000", Sub(frm)
                                                     Host.Click(frm, frm.mnuPowerOff)
                                                     Host.Click(frm, frm.mnuPicMuteOn)
                                                     Assert.Equal({res.GetString("OTHER_ERR10")}, Host.Messages)
                                                     Assert.Equal(0, CInt(Status()(11)))
                                                 End Sub)
        ' Model2 of Profile.ini has no freeze.
        WithHost("--id 19 --year 16 --power on", Sub(frm)
                                                    ' With --id 19 --year 16 the projector matches
                                                    ' Model2, so Freeze is refused before anything
                                                    ' reaches it. Byte 14 stays 0.
                                                    Host.Click(frm, frm.mnuFreezeOn)
                                                    Assert.Equal({res.GetString("OTHER_9015")}, Host.Messages)
                                                    Assert.Equal(0, CInt(Status()(14)))
                                                End Sub)
    End Sub

    <Fact>
    Public Sub RemoteKey_PowerOnButton_ReachesTheProjector()
        WithHost("", Sub(frm)
                         ' Remote buttons carry their index in Tag; the power-on key is found by
                         ' matching it.
                         Dim idx As Integer = RemoteButtonSettings.REMOTE_BUTTON_POWER_ON
                         Dim key As RgnButton = frm.FrmManeger.RemoteFrm.Controls.OfType(Of RgnButton)().First(Function(b) CInt(b.Tag) = idx)
                         ' OnClick is protected, so it is invoked by reflection. It raises Click
                         ' without needing a screen position.
                         GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(key, {EventArgs.Empty})
                         Host.Idle(frm, 500)
                         ' A range is accepted because the reading follows only a 500 ms pump
                         ' against the 400 ms warm-up.
                         Assert.InRange(CInt(Status()(6)), 2, 4)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ViewsAndOptions_HideShowSkinSizeTopmostLink()
        WithHost("", Sub(frm)
                         Host.Click(frm, frm.mnuHideRemote)
                         Assert.False(frm.FrmManeger.RemoteFrm.Visible)
                         Host.Click(frm, frm.mnuShowRemote)
                         Assert.True(frm.FrmManeger.RemoteFrm.Visible)
                         ' Topmost is on by default; the item turns it off.
                         Host.Click(frm, frm.mnuOptTopmost)
                         Assert.False(frm.FrmManeger.RemoteFrm.TopMost)
                         ' Small buttons clear the Button option, but the remote window remains
                         ' the shown form.
                         Host.Click(frm, frm.mnuOptBtnSmall)
                         Assert.False(frm.AppCtlInf.AppOption.AppOption.Button)
                         Assert.True(frm.FrmManeger.IsRemoteForm)
                         ' The toolbar skin replaces the remote window; the assertions check that
                         ' exactly one of the two is shown.
                         Host.Click(frm, frm.mnuOptSkinToolbar)
                         Assert.True(frm.FrmManeger.IsToolbarForm)
                         Assert.False(frm.FrmManeger.IsRemoteForm)
                         Host.Click(frm, frm.mnuOptDevSelSerial)
                         Assert.Equal(DeviceSetting.DeviceType.Serial, frm.AppCtlInf.AppOption.Device.Device)
                         ' The strip is opened before the item images are read, as it was before
                         ' the input items were read.
                         frm.ctxTaskTrayMenuStrip.Show(New Point(10, 10))
                         Assert.NotNull(frm.mnuOptDevSelSerial.Image)
                         Assert.Null(frm.mnuOptDevSelLan.Image)
                         frm.ctxTaskTrayMenuStrip.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub HelpAndAbout_OpenWithTheProfileVersion()
        WithHost("", Sub(frm)
                         ' Help must open without any message box.
                         Host.Click(frm, frm.mnuHlpHelp)
                         Assert.Empty(Host.Messages)
                         Host.Click(frm, frm.mnuHlpAbout)
                         Assert.True(frm.FrmManeger.AboutFrm.Visible)
                         ' The About window's profile version label is found among its nested
                         ' controls.
                         Assert.Equal("1.0.0", frm.FrmManeger.AboutFrm.Controls.Find("lblProfileVer", True)(0).Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub LanSettings_OkReconnectsToTheNewAddress_AndSettingsSurviveARestart()
        ' A second projector with a different model name, so the name after OK shows which one the
        ' host reached.
        Dim other As Process = Projector(7144, "--model-name PNX-OTHER")
        Try
            WithHost("", Sub(frm)
                             Host.Click(frm, frm.mnuOptCommSettings)
                             Dim dlg As Form = frm.FrmManeger.CommSetLanFrm
                             ' A letter whose code equals an allowed key's (n is Keys.Decimal) is refused like any other.
                             For Each box As String In {"edtLANIP0", "edtLANPort"}
                                 Dim key As New KeyPressEventArgs("n"c)
                                 ' OnKeyPress is protected, so it is invoked by reflection.
                                 ' Handled = True means the box swallowed the character.
                                 GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg.Controls.Find(box, True)(0), {key})
                                 Assert.True(key.Handled)
                             Next
                             ' Only the port changes; the address stays 127.0.0.1.
                             dlg.Controls.Find("edtLANPort", True)(0).Text = "7144"
                             CType(dlg.Controls.Find("btnOK", True)(0), Button).PerformClick()
                             Host.Idle(frm, 500)
                             Assert.Equal("7144", frm.AppCtlInf.AppOption.Device.LanPort)
                             Assert.Equal("PNX-OTHER", frm.AppCtlInf.GetCurrentPjInfo.ConnectPjName)
                             ' Topmost is turned off here so the restart below can check that it
                             ' was saved (ZOder False).
                             Host.Click(frm, frm.mnuOptTopmost)
                         End Sub)
            ' No LanSettings call this time, so Start reads the INI the previous host left behind.
            Host.Run(Sub()
                         Dim frm As MainControlForm = Host.Start()
                         Assert.Equal("7144", frm.AppCtlInf.AppOption.Device.LanPort)
                         Assert.False(frm.AppCtlInf.AppOption.AppOption.ZOder)
                         Assert.True(frm.AppCtlInf.GetCurrentPjInfo.IsConnected)
                         Host.Quit(frm)
                         ' Quitting hides the tray icon.
                         Assert.False(frm.tsktrayNotifyIcon.Visible)
                     End Sub)
        Finally
            other.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Start_WithoutAddress_SearchFindsTheStandIn_OrShowsTheRemoteUnlinked()
        ' Listens on 7142, the port LanSettings writes, for the second start to find.
        Dim p As Process = Projector(7142, "")
        Try
            Host.Run(Sub()
                         Host.LanSettings()
                         ' An empty address makes Start search instead of connecting.
                         Host.Setting("DeviceSetting", "LanIpAddress", "")
                         ' Nobody answers: the search closes as cancelled and the remote shows, unlinked.
                         Environment.SetEnvironmentVariable("PELVINEX_SEARCH_HOSTS", "127.0.0.1:7179")
                         ' The variable points the search at 7179, where nothing listens.
                         Dim frm As MainControlForm = Host.Start()
                         Host.Idle(frm, 1000)
                         Assert.True(frm.FrmManeger.IsRemoteForm)
                         Assert.False(frm.AppCtlInf.GetCurrentPjInfo.IsConnected)
                         Host.Quit(frm)
                         ' With the variable cleared, the next start's search finds the projector
                         ' on 7142. The address it finds is stored, which the LanIpAddress
                         ' assertion checks.
                         Environment.SetEnvironmentVariable("PELVINEX_SEARCH_HOSTS", Nothing)
                         frm = Host.Start()
                         Dim limit As Date = Now.AddSeconds(10)
                         ' Polls up to 10 seconds, pumping messages, until the link is up.
                         While Not frm.AppCtlInf.GetCurrentPjInfo.IsConnected AndAlso Now < limit
                             Host.Idle(frm, 100)
                         End While
                         Assert.Equal("127.0.0.1", frm.AppCtlInf.AppOption.Device.LanIpAddress)
                         Assert.True(frm.AppCtlInf.GetCurrentPjInfo.IsConnected)
                         Host.Quit(frm)
                     End Sub)
        Finally
            Environment.SetEnvironmentVariable("PELVINEX_SEARCH_HOSTS", Nothing)
            p.Kill()
        End Try
    End Sub

End Class
