Imports System.Net.Sockets

''' <summary>
''' The toolbar skin (J13-J16) through the host, against the stand-in projector.
''' </summary>
Public Class ToolbarTests

    Private Shared Function StartToolbar() As MainControlForm
        Host.LanSettings()
        Host.Setting("OptionSetting", "Skin", "False")
        Dim frm As MainControlForm = Host.Start()
        ' Under the test runner Application.StartupPath is the runner's folder, not the one holding
        ' Profile.ini.
        frm.Profile = New ProfileManeger(AppDomain.CurrentDomain.BaseDirectory)
        Return frm
    End Function

    Private Shared Function Tool(ByVal frm As MainControlForm, ByVal name As String) As Button
        Return CType(frm.FrmManeger.ToolbarFrm.Controls("btn" & name), Button)
    End Function

    Private Shared Sub Press(ByVal frm As MainControlForm, ByVal name As String)
        Tool(frm, name).PerformClick()
        Host.Idle(frm)
    End Sub

    ''' <summary>The stand-in projector's status reply, asked directly: [6] processing, [8] slot, [9] source.</summary>
    Private Shared Function ProjectorStatus() As Byte()
        Using c As New TcpClient("127.0.0.1", 7142)
            Dim s As NetworkStream = c.GetStream()
            Dim r(15) As Byte
            Dim n As Integer = 0
            s.Write(New Byte() {0, &HBF, 0, 0, 1, 2, &HC2}, 0, 7)
            While n < r.Length
                Dim k As Integer = s.Read(r, n, r.Length - n)
                If k <= 0 Then Exit While
                n += k
            End While
            Return r
        End Using
    End Function

    ''' <summary>Pumps until the projector is neither warming up nor cooling (bounded).</summary>
    Private Shared Function Settled(ByVal frm As MainControlForm) As Integer
        Dim limit As Date = Now.AddSeconds(10)
        Dim st As Integer = ProjectorStatus()(6)
        While st <> 0 AndAlso st <> 4 AndAlso Now < limit
            Host.Idle(frm, 200)
            st = ProjectorStatus()(6)
        End While
        Return st
    End Function

    <Fact>
    Public Sub StartShowsToolbar_PowerAfterConfirmation_InputReadsStatus()
        Host.Run(Sub()
                     Dim frm As MainControlForm = StartToolbar()
                     Try
                         Assert.True(frm.FrmManeger.IsToolbarForm AndAlso frm.FrmManeger.ToolbarFrm.Visible)
                         Assert.False(frm.FrmManeger.IsRemoteForm)
                         Assert.Equal(0, Settled(frm))

                         ' Cancel at the confirmation leaves the projector as it is.
                         Host.Answer = DialogResult.Cancel
                         Press(frm, "Power")
                         Assert.Equal(1, Host.Messages.Count)
                         Assert.Equal(0, CInt(ProjectorStatus()(6)))
                         Host.Answer = DialogResult.OK
                         Press(frm, "Power")
                         Assert.Equal(2, Host.Messages.Count)
                         Assert.Equal(4, Settled(frm))

                         ' Input reads the status first: the host learns the projector is on, and the
                         ' profile's inputs are offered.
                         Assert.False(frm.AppCtlInf.GetCurrentPjInfo().IsPowerOn)
                         Press(frm, "Input")
                         Assert.True(frm.AppCtlInf.GetCurrentPjInfo().IsPowerOn)
                         Dim menu As ContextMenuStrip = frm.FrmManeger.ToolbarFrm.ctxInputMenuStrip
                         Assert.True(menu.Visible)
                         Assert.Equal(frm.CurrentProfile.InputTerm.Count, menu.Items.Count)
                         menu.Items(2).PerformClick()
                         Host.Idle(frm)
                         Dim st() As Byte = ProjectorStatus()
                         Assert.Equal(CInt(frm.CurrentProfile.InputTerm.Term(2)), (st(9) - 1) * 5 + st(8))

                         Press(frm, "Power")
                         Assert.Equal(0, Settled(frm))
                     Finally
                         Host.Answer = DialogResult.OK
                         Host.Quit(frm)
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditToolbarHidesButton()
        Host.Run(Sub()
                     Dim frm As MainControlForm = StartToolbar()
                     Try
                         Assert.NotNull(Tool(frm, "Mute"))
                         frm.FrmManeger.ToolbarFrm.mnuEditToolbar.PerformClick()
                         Host.Idle(frm)
                         frm.FrmManeger.EditToolbarFrm.chkBottunMute.Checked = False
                         frm.FrmManeger.EditToolbarFrm.btnOK.PerformClick()
                         Host.Idle(frm)
                         Assert.Null(Tool(frm, "Mute"))
                         Assert.NotNull(Tool(frm, "Freeze"))
                         Assert.Equal(OptionSetting.TOOLBARITEM_MASKBIT_MUTE, frm.AppCtlInf.AppOption.AppOption.ToolbarItemOff)
                     Finally
                         Host.Quit(frm)
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOpensFromToolbarAndOkAppliesSize()
        Host.Run(Sub()
                     Dim frm As MainControlForm = StartToolbar()
                     Try
                         Dim big As Integer = Tool(frm, "Power").Height
                         Press(frm, "Options")
                         Assert.True(frm.FrmManeger.IsOptionForm AndAlso frm.FrmManeger.OptionFrm.Visible)
                         frm.FrmManeger.OptionFrm.optBtnSmall.Checked = True
                         frm.FrmManeger.OptionFrm.btnOK.PerformClick()
                         Host.Idle(frm)
                         Assert.False(frm.FrmManeger.IsOptionForm)
                         Assert.True(Tool(frm, "Power").Height < big)
                     Finally
                         Host.Quit(frm)
                     End Try
                 End Sub)
    End Sub

End Class
