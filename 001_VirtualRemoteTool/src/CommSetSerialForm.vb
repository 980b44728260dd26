' Shows a dialog that lets the user choose the serial port stored in a DeviceSetting's CommPort,
' or a virtual entry stored as port 0. The caller sets Device, shows the form with an owner, and
' after it closes reads UserAction and Device.CommPort. On load and on each refresh, UpdateComPort
' rebuilds the list by probing ports 1 to 256 and keeps the current selection where it can. OK
' turns the selected text back into a port number, and Cancel leaves Device unchanged.
Imports System.IO.Ports


Public Class CommSetSerialForm
    Private m_Device As DeviceSetting
    Public Property Device() As DeviceSetting
        Get
            Return m_Device
        End Get
        Set(ByVal value As DeviceSetting)
            m_Device = value
        End Set
    End Property
    Public Enum UserActionValue
        ReConnect
        Close
    End Enum
    ''' <summary>
    ''' The constructor sets this to Close and only btnOK_Click sets ReConnect, so closing the
    ''' window any other way reports Close.
    ''' </summary>
    Private m_UserAction As UserActionValue

    Public Property UserAction() As UserActionValue
        Get
            Return m_UserAction
        End Get
        Set(ByVal value As UserActionValue)
            m_UserAction = value
        End Set
    End Property
    Private m_Resources As ResourceAccess = Nothing

    Public Sub New()
        m_Resources = New ResourceAccess("VirtualRemoteTool")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        m_Device = New DeviceSetting
        m_UserAction = UserActionValue.Close
    End Sub

    Private Sub CommSetSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim font As New Font(m_Resources.GetString("CommonFontName"), _
                             Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
        CommonLib.FormFontInit(Me, font)
        Me.StartPosition = FormStartPosition.Manual
        ' Owner must be set before the form is shown, because its location is read here to centre
        ' the dialog.
        CommonLib.FormCenteringPoint(Me, Me.Owner.Location)

        UpdateComPort()
        ' A port of 0 means the virtual entry, which UpdateComPort always adds first, at index 0.
        If m_Device.CommPort = 0 Then
            lsvSerialPort.Items(0).Selected = True
        Else
            Dim listCommPort As String
            ' This builds the same text UpdateComPort shows, the SerialComm prefix plus the
            ' number. If the prefix were "COM", port 3 would match "COM3". If nothing matches, no
            ' item is selected.
            listCommPort = m_Resources.GetString("SerialComm") & m_Device.CommPort.ToString
            For Each lvItem As ListViewItem In lsvSerialPort.Items
                If lvItem.Text = listCommPort Then
                    lvItem.Selected = True
                    Exit For
                End If
            Next lvItem
        End If
    End Sub

    Private Sub btnSerialPortUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerialPortUpdate.Click
        UpdateComPort()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim comStr As String
        'ビュー未選択の時
        If lsvSerialPort.SelectedItems.Count = 0 Then
            Dim msgTitle As String
            Dim msg As String
            msgTitle = m_Resources.GetString("CommonAppName")
            msg = m_Resources.GetString("EditSettingMsgErrorSerialPortMessage")
            MessageBox.Show(msg, msgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        comStr = lsvSerialPort.SelectedItems(0).Text

        If comStr = m_Resources.GetString("DEV_WIN7") Then
            m_Device.CommPort = 0
        Else
            Dim listCommPort As String
            Dim Port As Integer
            listCommPort = m_Resources.GetString("SerialComm")
            ' The prefix length is removed and the rest is parsed. With a three-character prefix,
            ' "COM12" gives Substring(3, 2) = "12", which becomes 12. Any text after the prefix
            ' that is not numeric makes Integer.Parse throw.
            Port = Integer.Parse(comStr.Substring(listCommPort.Length, comStr.Length - listCommPort.Length))
            m_Device.CommPort = Port
        End If
        ' ReConnect is set only after CommPort has been written, so a caller that sees ReConnect
        ' also gets the new port.
        m_UserAction = UserActionValue.ReConnect
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_UserAction = UserActionValue.Close
        Me.Close()
    End Sub

    Private Sub chkOnlyExistPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnlyExistPort.CheckedChanged
        UpdateComPort()
    End Sub

    Private Sub UpdateComPort()
        Dim Port As Integer
        Dim bKeep As Boolean
        Dim DispStr As String
        Dim AddInf As String
        Dim SelectString As String

        ' Painting is suspended while up to 257 items are added, and EndUpdate at the end resumes
        ' it.
        lsvSerialPort.BeginUpdate()

        Dim SerialPorts As String()
        ' These are the installed port names. They are wrapped in an ArrayList so Contains can
        ' test each candidate name built below.
        SerialPorts = SerialPort.GetPortNames()
        Dim listPort As ArrayList
        listPort = New ArrayList(SerialPorts)

        SelectString = Nothing
        ' The selected text is saved before Clear removes it, so the same entry can be selected
        ' again after the rebuild.
        If lsvSerialPort.SelectedItems.Count > 0 Then
            SelectString = lsvSerialPort.SelectedItems(0).Text
        End If

        lsvSerialPort.Items.Clear()
        '仮想通信ポートだけ追加
        lsvSerialPort.Items.Add(New ListViewItem(New String() {m_Resources.GetString("DEV_WIN7"), Nothing}))

        '実際の通信ポートを追加
        Dim TestPort As New System.IO.Ports.SerialPort

        ' An installed port counts as available if it can be opened and closed, and as in use if
        ' Open throws. A port that is not installed is dropped when chkOnlyExistPort is checked,
        ' and otherwise is listed as not installed.
        For Port = 1 To 256 '管理できるCOMポートは256個まで
            bKeep = True
            DispStr = m_Resources.GetString("SerialComm") & Port.ToString
            AddInf = Nothing
            If (listPort.Contains(DispStr)) Then
                TestPort.PortName = DispStr
                Try
                    TestPort.Open()
                    TestPort.Close()
                    AddInf = m_Resources.GetString("EditSettingPortListStatusAvailable")
                Catch ex As Exception
                    AddInf = m_Resources.GetString("EditSettingPortListStatusUsed")
                End Try
            Else
                If chkOnlyExistPort.Checked Then
                    bKeep = False
                Else
                    AddInf = m_Resources.GetString("EditSettingPortListStatusNotInstalled")
                End If
            End If

            If bKeep Then
                lsvSerialPort.Items.Add(New ListViewItem(New String() {DispStr, AddInf}))
            End If
        Next

        ' After Clear, nothing is selected and the virtual entry is always present. The code
        ' selects the saved text again, or falls back to the first item if that text is no longer
        ' listed.
        If lsvSerialPort.SelectedItems.Count = 0 AndAlso 0 < lsvSerialPort.Items.Count Then
            If SelectString IsNot Nothing Then
                For Each lvItem As ListViewItem In lsvSerialPort.Items
                    If lvItem.Text = SelectString Then
                        lvItem.Selected = True
                        Exit For
                    End If
                Next lvItem
            End If
            If lsvSerialPort.SelectedItems.Count = 0 Then
                lsvSerialPort.Items(0).Selected = True
            End If
        End If

        lsvSerialPort.EndUpdate()
    End Sub

End Class
