Imports System.Collections.Concurrent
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
                Dim text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(CStr(text.GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

End Module
