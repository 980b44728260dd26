''' <summary>
''' Keeps a small queue of button events as RemoteActionEventArgs entries. SetUserCtlEvent appends
''' an entry if the limits allow, and GetUserCtlEvent copies out and removes the oldest one. Each
''' public operation first waits on the EventProc flag while pumping window messages, then sets the
''' flag while it touches the list and clears it afterward. A call entered during
''' Application.DoEvents therefore waits for the running one.
''' </summary>
Public Class RemoteSkinEventCtl

    Public Const EVENT_TYPE_CLICK As Integer = 1
    Public Const EVENT_TYPE_DBLCLICK As Integer = 2
    Public Const EVENT_TYPE_LONGCLICK As Integer = 3

    ''' <summary>
    ''' With both limits at 1, an add succeeds only when the list is empty, so the duplicate scan
    ''' below finds no match.
    ''' </summary>
    Private Const EVENT_ADD_MAX As Integer = 1 '追加可能な最大イベント数
    Private Const SAME_EVENT_MAX As Integer = 1 '同じイベントの登録の最大数

    Private EventData As New ArrayList() '登録されているイベント
    Private EventProc As Boolean
    Public Sub New()
        InitUserCtlEvent()
    End Sub
    ''' <summary>
    ''' イベントの登録解除
    ''' </summary>
    Public Sub InitUserCtlEvent()
        EventData.Clear()
        EventProc = False
    End Sub
    ''' <summary>
    ''' コントロールイベントをクリアする。
    ''' </summary>
    Public Sub ClearUserCtlEvent()
        WaitUserCtlEventAccess()
        EventProc = True
        ' InitUserCtlEvent empties the list and resets the flag to False, which releases any
        ' waiting caller.
        InitUserCtlEvent()
    End Sub
    ''' <summary>
    ''' コントロールイベントにアクセス可能まで待つ
    ''' </summary>
    Private Sub WaitUserCtlEventAccess()
        ' Busy-waits while another operation holds the flag; DoEvents keeps the UI responsive but
        ' can re-enter these methods.
        Do While (EventProc = True)
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' イベントの登録
    ''' </summary>
    ''' <param name="Button">ボタンの種類</param>
    ''' <param name="EventContent">イベント内容</param>
    ''' <returns>登録できた場合True</returns>
    Public Function SetUserCtlEvent(ByVal Button As Integer, ByVal EventContent As Integer) As Boolean
        SetUserCtlEvent = False
        WaitUserCtlEventAccess()
        EventProc = True

        If Not EventData Is Nothing AndAlso EventData.Count < EVENT_ADD_MAX Then
            'イベントの数が最大数をこえていない場合
            Dim Data As RemoteActionEventArgs = Nothing
            Dim Counter As Integer = 0, Add As Boolean = True

            '同じイベントが最大数に到達していないかを調べる
            For Each Data In EventData
                If Data.Button = Button And Data.EventContent = EventContent Then
                    Counter += 1
                    If Counter >= SAME_EVENT_MAX Then
                        Add = False
                        Exit For
                    End If
                End If
            Next
            If Add Then
                'イベントを追加可能な場合
                Dim NewData As New RemoteActionEventArgs
                NewData.Button = Button
                NewData.EventContent = EventContent
                EventData.Add(NewData)
                SetUserCtlEvent = True
            End If
        End If
        ' Cleared on both the added and the rejected paths so that later callers do not wait
        ' forever.
        EventProc = False
        Return SetUserCtlEvent
    End Function

    ''' <summary>
    ''' イベントの登録の取得
    ''' </summary>
    ''' <param name="UsrEvent">登録されているイベント</param>
    ''' <returns>取得できた場合True</returns>
    Public Function GetUserCtlEvent(ByRef UsrEvent As RemoteActionEventArgs) As Boolean
        GetUserCtlEvent = False
        WaitUserCtlEventAccess()
        EventProc = True

        If Not EventData Is Nothing AndAlso EventData.Count > 0 Then
            'イベントがある場合
            UsrEvent.Button = CType(EventData(0), RemoteActionEventArgs).Button
            UsrEvent.EventContent = CType(EventData(0), RemoteActionEventArgs).EventContent
            ' Removing index 0 makes retrieval first in, first out.
            EventData.RemoveAt(0)
            GetUserCtlEvent = True
        End If

        EventProc = False
    End Function

End Class
