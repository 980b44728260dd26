''' <summary>
''' The rules the start and the connect rest on: the profile file beside the program and the power
''' states read from the projector's processing status.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProfileFile_FindsModelsByCodeAndByIdentity()
        Dim prf As New ProfileManeger(AppDomain.CurrentDomain.BaseDirectory)
        ' Model1: base 255, id 18, type 0, year 8; index 0 is the built-in default.
        Assert.Equal(1, prf.GetProfileIndex2(255, 18, 0, 8))
        Assert.Equal(1, prf.GetProfileIndex((255UI << 16) + (18UI << 8)))
        Assert.True(prf.GetProfileIndex2(255, 18, 0, 9) < PJCOM_SUCCESS)
        Assert.True(prf.GetProfileIndex(0) < 0)
        Assert.Equal("HDMI", prf.ProfileSetting.Setting(1).InputTerm.Name(2))
        Assert.Equal(161, CInt(prf.ProfileSetting.Setting(1).InputTerm.Term(2)))
        Assert.False(prf.ProfileSetting.Setting(2).Func.SetFreezeSupported)
    End Sub

    <Fact>
    Public Sub ProjectorInfo_PowerStatesFollowTheProcessingStatus()
        Dim pj As New ProjectorInfo()
        For Each st As Byte In {0, 1, 2, 3, 4, 5, 6, 15, 16}
            pj.ProcessingStatus = st
            Assert.Equal(st >= 1 AndAlso st <= 4, pj.IsPowerOn)
            Assert.Equal(st = 5, pj.IsLampCooling)
            Assert.Equal(st = 15, pj.IsPowerSaving)
        Next
    End Sub

    ''' <summary>
    ''' Gives the program a command line as its start does (Run hands it to My.Application, one per
    ''' thread): call it on the UI thread.
    ''' </summary>
    Private Shared Sub CommandLine(ByVal ParamArray args() As String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .SetValue(VirtualRemoteTool.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args), Nothing)
    End Sub

    <Fact>
    Public Sub CommandLine_DemoRunsWithoutProjector_CommLogWritten()
        Try
            Host.Run(Sub()
                         CommandLine("/ASSIST", "", "/COMMLOG")
                         ' Nothing listens on this port: only the demo connects.
                         Host.LanSettings()
                         Host.Setting("DeviceSetting", "LanPort", "7148")
                         Dim frm As MainControlForm = Host.Start()
                         Assert.True(frm.IsDemo)
                         Assert.True(frm.AppCtlInf.GetCurrentPjInfo.IsConnected)
                         Host.Click(frm, frm.mnuPowerOn)
                         Assert.True(frm.AppCtlInf.GetCurrentPjInfo.IsPowerOn)
                         Assert.Empty(Host.Messages)
                         Assert.True(File.Exists(Path.Combine(Host.SettingsDir, "CommLog.txt")))
                         Host.Quit(frm)
                     End Sub)
        Finally
            Host.Run(Sub() CommandLine())
        End Try
    End Sub

    <Fact>
    Public Sub ParsePath_ByParseType()
        Host.Run(Sub()
                     Using f As New LogoForm()
                         Assert.Equal("b.png", f.ParsePath("/tmp/a/b.png", ParseType.NAME))
                         Assert.Equal("/tmp/a", f.ParsePath("/tmp/a/b.png", ParseType.DIR))
                         Assert.Equal("png", f.ParsePath("/tmp/a/b.png", ParseType.EXT))
                         Assert.Equal("", f.ParsePath("/tmp/a/b", ParseType.EXT))
                     End Using
                 End Sub)
    End Sub

End Class
