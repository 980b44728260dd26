Imports System.Drawing.Imaging

''' <summary>
''' Logo upload and logo password through LogoForm and the host, each against its own
''' stand-in projector of one of Profile.ini's logo models (Id 61 passcode, 62 password,
''' 63 run-length, 64 flash write), which keeps the logo it receives in Received.
''' </summary>
Public Class LogoTests

    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "vrtlogo")
    ''' <summary>
    ''' Passed to every projector as --logo-out. A case compares its bytes with what the host
    ''' produced.
    ''' </summary>
    Private Shared ReadOnly Received As String = Path.Combine(Dir, "received.bin")
    ' Entries typed into the passcode and password prompts, in turn; the prompts seen are counted.
    Private Shared ReadOnly Answers As New Queue(Of String)
    ''' <summary>
    ''' Raised by AnswerDialogs for each prompt answered; cases reset it to 0 just before a send.
    ''' </summary>
    Private Shared Prompts As Integer
    ''' <summary>
    ''' Image size of the preview window, captured just before AnswerDialogs closes it.
    ''' </summary>
    Private Shared PreviewSize As Size
    ''' <summary>
    ''' The request code label's text, read from the password prompt before it is answered.
    ''' </summary>
    Private Shared RequestCode As String
    ''' <summary>
    ''' A Windows Forms timer, so its Tick runs on the UI thread, also inside the modal loops of the
    ''' dialogs it answers. It is created once and shared by every case.
    ''' </summary>
    Private Shared Answerer As Timer
    ''' <summary>
    ''' The form of the running case, read by AnswerDialogs, Act and Choose.
    ''' </summary>
    Private Shared Main As MainControlForm
    ''' <summary>
    ''' File name AnswerDialogs types into the open-file dialog.
    ''' </summary>
    Private Shared OpenPath As String
    ''' <summary>
    ''' Ticks the open-file dialog has been seen; reset to 0 once it is answered.
    ''' </summary>
    Private Shared OpenTicks As Integer

    Private Shared Function Projector(ByVal port As Integer, ByVal args As String) As Process
        ' Created first because File.Delete throws if the folder is missing, though not if only
        ' the file is. Deleting the old file means a case sees only what this projector writes.
        Directory.CreateDirectory(Dir)
        File.Delete(Received)
        Return Host.Projector(port, "--logo-out " & Received & " " & args)
    End Function

    Private Shared Function Picture(ByVal name As String, ByVal w As Integer, ByVal h As Integer, ByVal format As ImageFormat, ByVal colors As Integer) As String
        Dim f As String = Path.Combine(Dir, name)
        Using b As New Bitmap(w, h, PixelFormat.Format24bppRgb)
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    ' With colors = 0 each pixel is a gradient: pixel (10, 20) gets R 40, G 100, B
                    ' 30, and Mod 256 keeps large coordinates in range. Otherwise 8-pixel squares
                    ' cycle through the first colors entries. For example, with 2 colours the
                    ' square at x = 8, y = 0 is index 1, white; with 3 colours, x = 16 is index 2,
                    ' red.
                    b.SetPixel(x, y, If(colors = 0, Color.FromArgb(x * 4 Mod 256, y * 5 Mod 256, (x + y) Mod 256),
                                        {Color.Black, Color.White, Color.Red}((x \ 8 + y \ 8) Mod colors)))
                Next
            Next
            ' The bitmap is always 24-bit RGB; only the file format varies.
            b.Save(f, format)
        End Using
        Return f
    End Function

    ''' <summary>Starts the host linked to the projector on port and opens Logo; images are the recent files.</summary>
    Private Shared Function OpenLogo(ByVal port As Integer, ByVal serial As Boolean, ByVal ParamArray images() As String) As LogoForm
        ' LanSettings deletes the INI first, so every start begins from these settings alone.
        Host.LanSettings()
        Host.Setting("DeviceSetting", "LanPort", port.ToString())
        ' For a serial link the device is switched to Serial on port 1. The environment variable
        ' carries the projector's local address.
        If serial Then
            Host.Setting("DeviceSetting", "Device", "Serial")
            Host.Setting("DeviceSetting", "CommPort", "1")
            Environment.SetEnvironmentVariable("PELVINEX_PROJECTOR", "127.0.0.1:" & port)
        End If
        ' The recent-file list LogoSel1..n is filled in argument order, which is the order Choose
        ' indexes.
        Host.Setting("HistSetting", "LogoSelCnt", images.Length.ToString())
        For i As Integer = 1 To images.Length
            Host.Setting("HistSetting", "LogoSel" & i, images(i - 1))
        Next
        ' One timer serves all cases; AnswerDialogs acts only on visible, unanswered dialogs.
        If Answerer Is Nothing Then
            Answerer = New Timer() With {.Interval = 100, .Enabled = True}
            AddHandler Answerer.Tick, AddressOf AnswerDialogs
        End If
        Main = Host.Start()
        Host.Click(Main, Main.mnuLogoSel)
        ' Confirms the menu item opened the Logo window before it is returned.
        Assert.True(Main.FrmManeger.IsLogoForm())
        Return Main.FrmManeger.LogoFrm
    End Function

    Private Shared Sub AnswerDialogs()
        ' A snapshot list, since answering closes forms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's file dialog form keeps the result of its last showing.
            If Not f.Visible OrElse (f.DialogResult <> DialogResult.None AndAlso f.GetType().Name <> "DialogForm") Then Continue For
            If TypeOf f Is LogoPasscodeForm Then
                Prompts += 1
                ' Each prompt takes one queued entry, so a case queues one per prompt it expects.
                CType(f, LogoPasscodeForm).txtPasscode.Text = Answers.Dequeue()
                CType(f, LogoPasscodeForm).btnOK.PerformClick()
            ElseIf TypeOf f Is LogoPasswordConfirmForm Then
                Prompts += 1
                RequestCode = CType(f, LogoPasswordConfirmForm).lblRequestCode.Text
                CType(f, LogoPasswordConfirmForm).txtPassword.Text = Answers.Dequeue()
                CType(f, LogoPasswordConfirmForm).btnOK.PerformClick()
            ElseIf TypeOf f Is LogoPreviewForm Then
                ' Size is captured before Close, while the image is still there.
                PreviewSize = CType(f, LogoPreviewForm).picPreview.Image.Size
                CType(f, LogoPreviewForm).btnClose.PerformClick()
            ElseIf f.GetType().Name = "DialogForm" Then
                ' Mono's open-file dialog: OpenPath typed into its file name box, then Open, once its
                ' thumbnails are made (closing it while they are made hangs Mono).
                OpenTicks += 1
                ' At 100 ms per tick this waits about a second before answering.
                If OpenTicks < 10 Then Continue For
                OpenTicks = 0
                Dim dlg As FileDialog = Main.FrmManeger.LogoFrm.dlgLogoOpen
                Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' The dialog's name box and Open button are private fields, reached by reflection.
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = OpenPath
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
            End If
        Next
    End Sub

    Private Shared Sub Act(ByVal b As Object)
        ' Late-bound call, so the same helper serves buttons and radio buttons. Host.Idle then
        ' lets the result and any dialogs run.
        b.PerformClick()
        Host.Idle(Main)
    End Sub

    Private Shared Sub Choose(ByVal lf As LogoForm, ByVal index As Integer)
        ' Selects a recent file by its list position; pumping lets the selection handler run.
        lf.cboSelFile.SelectedIndex = index
        Host.Idle(Main)
    End Sub

    <Fact>
    Public Sub PasscodeModel_PngAsBmp_JpegAsIs_OverSizeRefused()
        ' Logo model 61 with passcode 1234.
        Dim pj As Process = Projector(7181, "--id 61 --passcode 1234")
        Dim png As String = Picture("pic.png", 64, 48, ImageFormat.Png, 0)
        Dim jpg As String = Picture("pic.jpg", 64, 48, ImageFormat.Jpeg, 0)
        ' 400 x 300, large enough to exceed the model's limit.
        Dim big As String = Picture("big.bmp", 400, 300, ImageFormat.Bmp, 0)
        Try
            Host.Run(Sub()
                         Dim lf As LogoForm = OpenLogo(7181, False, png, jpg, big)
                         Try
                             ' PNG: previewed, converted to a full-colour BMP; a wrong passcode is asked again.
                             Choose(lf, 0)
                             Act(lf.cmdPreview)
                             ' The preview shows the PNG at its own 64 x 48.
                             Assert.Equal(New Size(64, 48), PreviewSize)
                             Act(lf._optType_1)
                             lf.cmbFormat.SelectedIndex = 3
                             ' Pumped so the format change is handled before the send.
                             Host.Idle(Main)
                             Answers.Enqueue("0000")
                             Answers.Enqueue("1234")
                             ' Reset so only this send's prompts are counted: the wrong "0000",
                             ' then "1234".
                             Prompts = 0
                             Act(lf.cmdTrans)
                             Assert.Equal(2, Prompts)
                             ' What the projector received equals the converted file the form
                             ' wrote at LogoTempFName plus ".bmp".
                             Assert.Equal(File.ReadAllBytes(lf.LogoTempFName & ".bmp"), File.ReadAllBytes(Received))
                             Using got As New Bitmap(New MemoryStream(File.ReadAllBytes(Received))), src As New Bitmap(png)
                                 Assert.Equal(PixelFormat.Format24bppRgb, got.PixelFormat)
                                 For y As Integer = 0 To 47
                                     For x As Integer = 0 To 63
                                         ' PNG is lossless, so every pixel of the BMP must equal
                                         ' the source.
                                         Assert.Equal(src.GetPixel(x, y), got.GetPixel(x, y))
                                     Next
                                 Next
                             End Using

                             ' JPEG goes as it is.
                             Choose(lf, 1)
                             ' One prompt per send, so one entry is queued.
                             Answers.Enqueue("1234")
                             Act(lf.cmdTrans)
                             Assert.Equal(File.ReadAllBytes(jpg), File.ReadAllBytes(Received))

                             ' Over the model's limit: refused with the limit in the message, nothing sent.
                             Choose(lf, 2)
                             Act(lf.cmdTrans)
                             ' The message text has to contain the limit as the number 65533.
                             Assert.Contains("65533", Host.Messages.Last())
                             ' Received still holds the JPEG from the send before, so nothing new
                             ' arrived.
                             Assert.Equal(File.ReadAllBytes(jpg), File.ReadAllBytes(Received))
                         Finally
                             Host.Quit(Main)
                         End Try
                     End Sub)
        Finally
            pj.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RunLengthModel_SendsEncodedLogo()
        Dim pj As Process = Projector(7183, "--id 63")
        ' 64 x 32 images with two and three colours.
        Dim two As String = Picture("two.png", 64, 32, ImageFormat.Png, 2)
        Dim three As String = Picture("three.png", 64, 32, ImageFormat.Png, 3)
        Try
            Host.Run(Sub()
                         ' No recent files: each image arrives through the open-file dialog.
                         Dim lf As LogoForm = OpenLogo(7183, False)
                         Try
                             ' Both through Open in one window: each transfer carries the file just opened.
                             For i As Integer = 0 To 1
                                 ' Set before the click; AnswerDialogs types it once the dialog
                                 ' has been shown ten ticks.
                                 OpenPath = {two, three}(i)
                                 Act(lf.cmdOpen)
                                 Act(lf.cmdTrans)
                                 Dim got() As Byte = File.ReadAllBytes(Received)
                                 Assert.Equal(File.ReadAllBytes(lf.LogoTempFName & ".bmp"), got)
                                 ' kind (2 = two colours, 1 = palette), location 4, protect 0, 64 x 32
                                 Assert.Equal(New Byte() {CByte(2 - i), 4, 0, 64, 0, 32, 0, CByte(2 + i), 0}, got.Take(9).ToArray())
                                 ' Deleted so that, if the second send delivers nothing,
                                 ' ReadAllBytes fails instead of rereading the first file.
                                 File.Delete(Received)
                             Next
                         Finally
                             Host.Quit(Main)
                         End Try
                     End Sub)
        Finally
            pj.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub FlashWriteModel_WritesLogoOverSerial()
        ' Model 64, with the address the projector hands out for the write.
        Dim pj As Process = Projector(7184, "--id 64 --logo-addr 0x200000")
        Dim png As String = Picture("flash.png", 64, 48, ImageFormat.Png, 0)
        Try
            Host.Run(Sub()
                         Dim lf As LogoForm = OpenLogo(7184, True, png)
                         Try
                             Choose(lf, 0)
                             Act(lf.cmdTrans)
                             Dim sent() As Byte = File.ReadAllBytes(lf.LogoTempFName & ".bmp")
                             Dim got() As Byte = File.ReadAllBytes(Received)
                             ' Assures the comparison below covers more than the header.
                             Assert.True(sent.Length > 2048)
                             ' Past the first 80 bytes, what arrived matches the form's file
                             ' exactly; only the header may differ.
                             Assert.Equal(sent.Skip(80), got.Skip(80))
                             ' The header names the model and takes the address the projector gave.
                             Assert.Equal("CALTETIX Projector File", System.Text.Encoding.ASCII.GetString(got, 0, 23))
                             ' Little-endian Int32 fields: the address at offset 71 and, below,
                             ' the length at offset 67.
                             Assert.Equal(&H200000, BitConverter.ToInt32(got, 71))
                             ' The length field counts the bytes after the 80-byte header.
                             Assert.Equal(got.Length - 80, BitConverter.ToInt32(got, 67))
                         Finally
                             Host.Quit(Main)
                         End Try
                     End Sub)
        Finally
            ' Cleared even on failure, since other cases start from the INI without it.
            Environment.SetEnvironmentVariable("PELVINEX_PROJECTOR", Nothing)
            pj.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Password_SetChangedRefusedDeleted_AskedOnSend()
        ' Model 62 with password support and, at start, no password.
        Dim pj As Process = Projector(7182, "--id 62")
        Dim png As String = Picture("pw.png", 32, 32, ImageFormat.Png, 0)
        Try
            Host.Run(Sub()
                         Dim lf As LogoForm = OpenLogo(7182, False, png)
                         Try
                             Dim f As LogoPasswordSettingsForm
                             Act(lf.btnPasswordSettings)
                             f = Main.FrmManeger.LogoPasswordSetFrm
                             f.txtNewPassword.Text = "abc1"
                             f.txtCnfPassword.Text = "abc1"
                             Act(f.btnOK)
                             ' Queries the projector directly. The checksum is 3 + &HBD + 0 + 0 +
                             ' 2 + 3 + 3 = 200, and reply byte 7 reads 1 once the password is set.
                             Assert.Equal(1, Host.Pj(7182, 3, &HBD, 0, 0, 2, 3, 3)(7))

                             ' Changing needs the old password: a wrong one is refused and the form stays.
                             Act(lf.btnPasswordSettings)
                             f = Main.FrmManeger.LogoPasswordSetFrm
                             ' With a password set, the form opens on the change option.
                             Assert.True(f.optEdtPassword.Checked)
                             f.txtNowPassword.Text = "zzz9"
                             f.txtNewPassword.Text = "def2"
                             f.txtCnfPassword.Text = "def2"
                             ' Counted before OK, so exactly one new message is expected.
                             Dim n As Integer = Host.Messages.Count
                             Act(f.btnOK)
                             ' The form stays open and enabled after the refusal.
                             Assert.True(Main.FrmManeger.IsLogoPasswordSetForm() AndAlso f.Enabled)
                             Assert.Equal(n + 1, Host.Messages.Count)
                             ' All three boxes are typed again before the second OK.
                             f.txtNowPassword.Text = "abc1"
                             f.txtNewPassword.Text = "def2"
                             f.txtCnfPassword.Text = "def2"
                             Act(f.btnOK)
                             Assert.False(Main.FrmManeger.IsLogoPasswordSetForm())

                             ' Sending asks for the password, with the request code shown.
                             Choose(lf, 0)
                             Answers.Enqueue("def2")
                             ' Reset so only this send's prompts count.
                             Prompts = 0
                             Act(lf.cmdTrans)
                             Assert.Equal(1, Prompts)
                             ' Groups of four word characters joined by hyphens, the last group
                             ' one to four long; for example "AB12-CD34-E5" matches.
                             Assert.Matches("^(\w{4}-)+\w{1,4}$", RequestCode)
                             Assert.True(File.Exists(Received))

                             Act(lf.btnPasswordSettings)
                             f = Main.FrmManeger.LogoPasswordSetFrm
                             ' Act serves here for the radio button too.
                             Act(f.optDelPassword)
                             f.txtNowPassword.Text = "def2"
                             Act(f.btnOK)
                             ' Same query as above; byte 7 reads 0 after deletion.
                             Assert.Equal(0, Host.Pj(7182, 3, &HBD, 0, 0, 2, 3, 3)(7))
                         Finally
                             Host.Quit(Main)
                         End Try
                     End Sub)
        Finally
            pj.Kill()
        End Try
    End Sub

End Class
