''' <summary>
''' PelviNexCtlIf as the program creates it, and PelviNexSearch, against stand-in projectors of
''' their own (port per test).
''' </summary>
Public Class ProjectorTests

    ''' <summary>Opens a LAN link as funcConnectDeviceOpen does: open, then poll while pending (bounded).</summary>
    Private Shared Function Open(ByVal sdk As PelviNexCtlIf, ByVal port As String) As Integer
        Dim name(128), num(128) As Byte
        CommonLib.StrToByte(name, "127.0.0.1")
        CommonLib.StrToByte(num, port)
        Dim id As Integer = sdk.PJCommDevOpen(1, name(0), num(0), 0)
        Dim r As Integer = -1
        Dim limit As Date = Now.AddSeconds(10)
        While id >= 0 AndAlso r = -1 AndAlso Now < limit
            r = sdk.PJCommDevCheckOpenStatus(id)
        End While
        Return If(id < 0 OrElse r = 0, id, r)
    End Function

    <Fact>
    Public Sub LanLink_PowerWarmsUp_InputMutesFreezeAndKeyReachTheProjector()
        Dim p As Process = Projector(7171, "--warmup-ms 600 --id 45 --model-name PNX-T45")
        Dim sdk As New PelviNexCtlIf()
        Try
            Dim id As Integer = Open(sdk, "7171")
            Assert.True(id >= 0)
            Dim proc, sig, slot, src, pic, snd, osd, frz, base, mid, mtype, year As Byte
            Dim name As String = Nothing
            Assert.Equal(0, sdk.PJGetPjStatus(id, proc, sig, slot, src, pic, snd, osd, frz))
            Assert.Equal(0, CInt(proc))
            Assert.Equal(0, sdk.PJGetBaseModelType(id, base, mid, mtype, year, name))
            Assert.Equal(45, CInt(mid))
            Assert.Equal("PNX-T45", name)
            ' Standby refuses input; power on warms up (2, 3) and then runs (4).
            Assert.Equal(PJCOM_ERR_UNSELECTABLE_MODE, sdk.PJSetInput(id, 2))
            Assert.Equal(0, sdk.PJSetPower(id, 1))
            sdk.PJGetPjStatus(id, proc, sig, slot, src, pic, snd, osd, frz)
            Assert.InRange(CInt(proc), 2, 3)
            Dim limit As Date = Now.AddSeconds(10)
            While proc <> 4 AndAlso Now < limit
                Threading.Thread.Sleep(100)
                sdk.PJGetPjStatus(id, proc, sig, slot, src, pic, snd, osd, frz)
            End While
            Assert.Equal(4, CInt(proc))
            Assert.Equal(0, sdk.PJSetInput(id, 7))
            For Each v As Byte In {1, 0}
                Assert.Equal(0, sdk.PJSetPictureMute(id, v))
                Assert.Equal(0, sdk.PJSetSoundMute(id, v))
                Assert.Equal(0, sdk.PJSetOsdMute(id, v))
                Assert.Equal(0, sdk.PJSetFreeze(id, v, frz))
                sdk.PJGetPjStatus(id, proc, sig, slot, src, pic, snd, osd, frz)
                Assert.Equal(New Byte() {2, 2, v, v, v, v}, New Byte() {slot, src, pic, snd, osd, frz})
            Next
            ' The key arrives: the stand-in's own query 0E 20 answers the last key at [5..6].
            Assert.Equal(0, sdk.PJSetRemoteKeyCode(id, &H102S))
            Dim q() As Byte = {&HE, &H20, 0, 0, 0, &H2E}, rx(128) As Byte, n As Integer
            Assert.Equal(0, sdk.PJAnyCommand(id, q(0), 6, rx(0), n))
            Assert.Equal(&H102, rx(5) + rx(6) * 256)
            Assert.Equal(0, sdk.PJCommDevClose(id))
            Assert.Equal(-2, sdk.PJCommDevClose(id))
        Finally
            sdk.Dispose()
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub LanLink_NothingListening_OpenFailsWithConnectionRefused()
        Using sdk As New PelviNexCtlIf()
            Assert.Equal(-4, Open(sdk, "7179"))
        End Using
    End Sub

    <Fact>
    Public Sub Search_FindsTheStandInOrClosesWhenNoneAnswers()
        Dim p As Process = Projector(7172, "")
        Try
            For Each hosts As String In {"127.0.0.1:7179,127.0.0.1:7172", "127.0.0.1:7179"}
                Environment.SetEnvironmentVariable("PELVINEX_SEARCH_HOSTS", hosts)
                Dim s As New PelviNexSearch()
                Dim done As New Threading.ManualResetEventSlim()
                AddHandler s.OnCloseConnect, Sub() done.Set()
                AddHandler s.OnCloseCancel, Sub() done.Set()
                Host.Run(Sub()
                             Using f As New Form()
                                 Assert.Equal(0, s.PreConnectSelectCreate(f, 1))
                                 s.PreConnectSelectLastPj("")
                                 Assert.Equal(0, s.PreConnectSelectStart())
                             End Using
                         End Sub)
                Assert.True(done.Wait(10000))
                ' Found: the IP list; none answered: Close, the list stays Nothing.
                Assert.Equal(If(hosts.Contains("7172"), New Object() {"127.0.0.1"}, Nothing), s.IPArrayList?.ToArray())
                s.Dispose()
            Next
        Finally
            Environment.SetEnvironmentVariable("PELVINEX_SEARCH_HOSTS", Nothing)
            p.Kill()
        End Try
    End Sub

End Class
