Imports System.Collections.Concurrent
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Runs the program as its start does: MainControlForm created and shown on one UI thread, its
''' messages pumped. Message boxes that come up are answered with Answer and their texts kept.
''' Settings are written to the program's INI file before a start.
''' </summary>
Friend Module Host

    Public ReadOnly SettingsDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ExampleCorp", "Virtual Remote Tool")
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each a As Action In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Starts the stand-in projector on port with args and waits until it listens.</summary>
    Public Function Projector(ByVal port As Integer, ByVal args As String) As Process
        Dim p As Process = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "projector"), "--port " & port & " " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadLine()
        Return p
    End Function

    ''' <summary>Sends one frame (checksum added) to the stand-in projector and returns its reply.</summary>
    Public Function Pj(ByVal port As Integer, ByVal ParamArray q() As Byte) As Byte()
        Using c As New TcpClient("127.0.0.1", port)
            Dim f(q.Length) As Byte
            q.CopyTo(f, 0)
            For Each b As Byte In q
                f(q.Length) = CByte((f(q.Length) + b) And &HFF)
            Next
            c.GetStream().Write(f, 0, f.Length)
            Dim r(63) As Byte
            Dim n As Integer = 0
            While n < 5 OrElse n < 6 + (r(3) And 15) * 256 + r(4)
                n += c.GetStream().Read(r, n, r.Length - n)
            End While
            Return r
        End Using
    End Function

    Public Sub Setting(ByVal section As String, ByVal key As String, ByVal value As String)
        Directory.CreateDirectory(SettingsDir)
        Dim ini As New IniFileAccess(SettingsDir, "VirtualRemoteTool.ini")
        ini.WriteProfileString(section, key, value)
    End Sub

    ''' <summary>Settings for a LAN link to the stand-in projector, everything else default.</summary>
    Public Sub LanSettings()
        If File.Exists(Path.Combine(SettingsDir, "VirtualRemoteTool.ini")) Then File.Delete(Path.Combine(SettingsDir, "VirtualRemoteTool.ini"))
        Setting("DeviceSetting", "Device", "Lan")
        Setting("DeviceSetting", "LanType", "IPAddress")
        Setting("DeviceSetting", "LanIpAddress", "127.0.0.1")
        Setting("DeviceSetting", "LanPort", "7142")
    End Sub

    Public Function Start() As MainControlForm
        Messages.Clear()
        If Ticker Is Nothing Then
            Ticker = New System.Windows.Forms.Timer() With {.Interval = 100, .Enabled = True}
            AddHandler Ticker.Tick, Sub() AnswerMessageBoxes()
        End If
        Dim frm As New MainControlForm()
        frm.Show()
        Idle(frm)
        Return frm
    End Function

    ''' <summary>Pumps messages for at least ms, then until the host is no longer processing.</summary>
    Public Sub Idle(ByVal frm As MainControlForm, Optional ByVal ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        Dim limit As Date = Now.AddSeconds(30)
        While (Now < until OrElse frm.IsProcessing) AndAlso Now < limit
            Application.DoEvents()
            AnswerMessageBoxes()
            Thread.Sleep(10)
        End While
    End Sub

    Public Sub Click(ByVal frm As MainControlForm, ByVal item As ToolStripMenuItem)
        item.PerformClick()
        Idle(frm)
    End Sub

    Public Sub Quit(ByVal frm As MainControlForm)
        If frm.IsDisposed Then Return
        Click(frm, frm.mnuEnd)
    End Sub

    ' A timer on the UI thread answers, inside its modal loop, the message box the host waits on.
    Private Ticker As System.Windows.Forms.Timer

    Private Sub AnswerMessageBoxes()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim textField As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(CStr(textField.GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

End Module
