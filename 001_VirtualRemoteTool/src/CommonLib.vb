' Shared helpers for the forms and communication code: ASCII and UTF-8 conversions, Shift_JIS byte
' counts, waits that keep the UI message loop running, recursive font setup, a UTF-16 LE
' byte-order-mark test, temp-path and message-template helpers, and a byte-array comparison.
' FormOverflowCorrection and FormCenteringPoint place windows by building a screen rectangle for
' the form and asking EnumMonitors which monitor it touches. They fall back to the primary monitor
' when it touches none, then hand that monitor's bounds to FormCenteringRect. EnumMonitors wraps
' the user32 monitor APIs with matching structures, and IntBox holds an Integer in a reference
' type.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Text

Module CommonLib
#Region "Modul内（モジュール共通）宣言"
#End Region

    ''' <summary>
    ''' Encodes Src as ASCII into ByteBuff starting at index 0. The buffer must already hold at
    ''' least Src.Length bytes, bytes beyond that are left as they were, and characters outside
    ''' ASCII are written as "?".
    ''' </summary>
    Sub StrToByte(ByRef ByteBuff() As Byte, ByRef Src As String)
        Dim bytCnt As Integer
        Dim asciiEnc As ASCIIEncoding = New ASCIIEncoding()

        ' バイト列からバイト数を取得
        bytCnt = asciiEnc.GetBytes(Src, 0, Src.Length, ByteBuff, 0)
    End Sub

    ''' <summary>
    ''' Decodes every byte of the array as UTF-8, so zero padding at the end becomes NUL characters
    ''' in the result.
    ''' </summary>
    Public Function MyStrConv(ByRef ByteArray() As Byte) As String
        Dim utf8enc As UTF8Encoding = New UTF8Encoding()

        MyStrConv = utf8enc.GetString(ByteArray)
    End Function

    ''' <summary>
    ''' Counts bytes as Shift_JIS would store them; for example, "Aあ" gives 3: one byte for the
    ''' ASCII letter and two for the kana.
    ''' </summary>
    Public Function LenB(ByVal str As String) As Integer
        LenB = Encoding.GetEncoding("Shift_JIS").GetByteCount(str)
    End Function


    ' 入力されたループ回数分でDoEvents()を呼ぶ関数
    Public Sub WaitDoEvents(ByVal cnt As Integer)
        Dim i As Integer
        Dim j As Integer
        For i = 1 To cnt
            j = 1
            Do
                Threading.Thread.Sleep(100)
                Application.DoEvents()
                j = j + 1
            Loop Until j > 10
        Next i
    End Sub
    ''' <summary>
    ''' The same pumping wait, but each count is a single 100 ms slice, so cnt = 5 waits about half
    ''' a second.
    ''' </summary>
    Public Sub WaitDoEventsMillisecond(ByVal cnt As Integer)
        Dim i As Integer
        For i = 1 To cnt
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Next i
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, giving every descendant the same font and turning its
    ''' IME off.
    ''' </summary>
    Public Sub FormFontInit(ByRef TargetCtl As Control, ByVal SetFont As Font)
        Dim SubCtl As Control

        TargetCtl.Font = SetFont
        TargetCtl.ImeMode = ImeMode.Disable

        If (TargetCtl.HasChildren) Then
            For Each SubCtl In TargetCtl.Controls
                Call FormFontInit(SubCtl, SetFont)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the file's first two bytes are FF FE, the UTF-16 little-endian
    ''' byte-order mark. A missing or unreadable file is logged to the console and yields False. A
    ''' file shorter than two bytes leaves zeros in the buffer and also yields False.
    ''' </summary>
    Function IsUTF16LE( _
        ByVal FileName As String) As Boolean
        Dim EncodeMagicLen As Integer = 2
        Dim EncodeMagic(EncodeMagicLen) As Byte
        Dim ret As Boolean

        ret = False
        Try
            Dim binrd As New System.IO.BinaryReader(System.IO.File.OpenRead(FileName))
            binrd.Read(EncodeMagic, 0, EncodeMagicLen)
            binrd.Close()
            If EncodeMagic(0) = &HFF And EncodeMagic(1) = &HFE Then
                ret = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        Finally
            IsUTF16LE = ret
        End Try
    End Function

    ''' <summary>
    ''' Tests either the given control's rectangle at the proposed form position (when useChkCtl is
    ''' set) or the whole form's rectangle. If that rectangle touches no monitor, the form is
    ''' centred on the primary monitor and True is returned; otherwise the form is placed at pPoint
    ''' and False is returned. Example: pPoint (5000, 5000) on a single 1920x1080 display touches
    ''' nothing, so the form is centred.
    ''' </summary>
    Public Function FormOverflowCorrection(ByRef pForm As Form, _
                                            ByVal pPoint As Point, _
                                            ByVal useChkCtl As Boolean, _
                                            ByVal chkCtl As Control) _
                                                                    As Boolean
        Dim hMon As Integer
        Dim rcHitTest As EnumMonitors.monRECT
        Dim bRet As Boolean
        Dim udtMoninf As EnumMonitors.MONITORINFOEX

        udtMoninf = New EnumMonitors.MONITORINFOEX

        If (useChkCtl) Then
            rcHitTest.Left_Renamed = pPoint.X + chkCtl.Left
            rcHitTest.Right_Renamed = rcHitTest.Left_Renamed + chkCtl.Width
            rcHitTest.Top = pPoint.Y + chkCtl.Top
            rcHitTest.Bottom = rcHitTest.Top + chkCtl.Height
        Else
            rcHitTest.Left_Renamed = pPoint.X
            rcHitTest.Right_Renamed = pPoint.X + pForm.Width
            rcHitTest.Top = pPoint.Y
            rcHitTest.Bottom = pPoint.Y + pForm.Height
        End If

        ' MONITOR_DEFAULTTONULL makes MonitorFromRect return 0 instead of the nearest monitor when
        ' nothing overlaps, which is the case the branch below tests.
        hMon = EnumMonitors.GetDisplayMonitorInfoFromRect _
                                        (rcHitTest, udtMoninf, MONITOR_DEFAULTTONULL)
        If (hMon = 0) Then
            ' 新しい位置でウィンドウのある部分がすべて見えない

            ' プライマリディスプレイの位置を取得
            hMon = 0
            ' A zero window handle with the default MONITOR_DEFAULTTOPRIMARY flag makes
            ' MonitorFromWindow return the primary monitor.
            EnumMonitors.GetDisplayMonitorInfo(hMon, udtMoninf)
            ' フォームをプライマリディスプレイの中央に移動
            FormCenteringRect(pForm, udtMoninf.rcMonitor)
            bRet = True
        Else
            pForm.Left = pPoint.X
            pForm.Top = pPoint.Y
            bRet = False
        End If

        FormOverflowCorrection = bRet
        Exit Function

    End Function

    ''' <summary>
    ''' Centres the form within rcScrn on each axis, or pins it to the top or left edge when it is
    ''' at least as large as the screen on that axis. Example: a screen from 0 to 1080 tall and a
    ''' form 400 high gives Top = 340; the Double produced by "/" is rounded when assigned to the
    ''' Integer property.
    ''' </summary>
    Public Sub FormCenteringRect(ByRef X As Form, _
                        ByVal rcScrn As EnumMonitors.monRECT)
        Dim Rng As Integer

        Rng = rcScrn.Bottom - rcScrn.Top
        If (X.Height >= Rng) Then
            X.Top = rcScrn.Top
        Else
            X.Top = rcScrn.Top + (Rng - X.Height) / 2
        End If
        Rng = rcScrn.Right_Renamed - rcScrn.Left_Renamed
        If (X.Width >= Rng) Then
            X.Left = rcScrn.Left_Renamed
        Else
            X.Left = rcScrn.Left_Renamed + (Rng - X.Width) / 2
        End If
    End Sub

    ''' <summary>
    ''' Unlike FormOverflowCorrection, this always centres: on the monitor that the form's rectangle
    ''' at pPoint touches, or on the primary monitor when it touches none.
    ''' </summary>
    Public Sub FormCenteringPoint(ByRef pForm As Form, _
                                        ByVal pPoint As Point)
        Dim hMon As Integer
        Dim rcHitTest As EnumMonitors.monRECT
        Dim udtMoninf As EnumMonitors.MONITORINFOEX

        udtMoninf = New EnumMonitors.MONITORINFOEX

        rcHitTest.Left_Renamed = pPoint.X
        rcHitTest.Right_Renamed = pPoint.X + pForm.Width
        rcHitTest.Top = pPoint.Y
        rcHitTest.Bottom = pPoint.Y + pForm.Height

        hMon = EnumMonitors.GetDisplayMonitorInfoFromRect _
                                        (rcHitTest, udtMoninf, MONITOR_DEFAULTTONULL)
        If (hMon = 0) Then
            ' 新しい位置でウィンドウのある部分がすべて見えない

            ' プライマリディスプレイの位置を取得
            hMon = 0
            EnumMonitors.GetDisplayMonitorInfo(hMon, udtMoninf)
        End If
        ' フォームをディスプレイの中央に移動
        FormCenteringRect(pForm, udtMoninf.rcMonitor)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Adds a backslash only when GetTempPath's result lacks one, so fname is joined with exactly
    ''' one separator.
    ''' </summary>
    Public Function TempPathFname(ByVal fname As String) As String
        Dim TempPath As String

        TempPath = System.IO.Path.GetTempPath()
        If (TempPath.Substring(TempPath.Length - 1, 1) = "\") Then
            TempPathFname = TempPath & fname
        Else
            TempPathFname = TempPath & "\" & fname
        End If
    End Function

    ''' <summary>
    ''' Replaces the first "[@]" (found with a case-insensitive text compare) with AddStr and trims
    ''' the result; for example, "Port [@] open" with "COM3" gives "Port COM3 open". Because SrcStr
    ''' is ByRef, the caller's string changes too. Without a marker, the string is returned
    ''' unchanged and untrimmed.
    ''' </summary>
    Public Function AppendStringMsg( _
        ByRef SrcStr As String, ByRef AddStr As String) As String
        Dim i As Integer

        i = InStr(1, SrcStr, "[@]", CompareMethod.Text)
        If (i > 0) Then
            SrcStr = Trim(Mid(SrcStr, 1, i - 1) & AddStr & Mid(SrcStr, i + 3, Len(SrcStr) - i))
        End If
        AppendStringMsg = SrcStr

    End Function

    ''' <summary>
    ''' Walks only ary1's length, so extra bytes at the end of ary2 are not compared, and an empty
    ''' ary1 gives True. Any exception, such as ary2 being shorter, is logged and gives False.
    ''' </summary>
    Public Function CompByteData( _
        ByVal ary1() As Byte, _
        ByVal ary2() As Byte) As Boolean
        Dim ret As Boolean = True

        Try
            For i As Integer = 0 To ary1.Length - 1
                If (Not ary1(i).Equals(ary2(i))) Then
                    ret = False
                    Exit For
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            ret = False
        End Try
        CompByteData = ret
    End Function

End Module

Module EnumMonitors
#Region "定数定義"

    Public Const MONITOR_DEFAULTTONULL As Short = 0
    Public Const MONITOR_DEFAULTTOPRIMARY As Short = 1
    Public Const MONITOR_DEFAULTTOEAREST As Short = 2

    Public Const CCHEVICENAME As Short = &H1F
    Public Const MONITORINFOF_PRIMARY As Short = 1

#End Region
#Region "API宣言"

    ''' <summary>
    ''' lpmi is ByRef, so the API fills the caller's MONITORINFOEX in place; cbSize must be set
    ''' before each call.
    ''' </summary>
    <System.Security.SuppressUnmanagedCodeSecurity()> _
    Public Declare Function GetMonitorInfo Lib "user32.dll" _
       Alias "GetMonitorInfoA" _
        (ByVal hMonitor As Integer, ByRef lpmi As MONITORINFOEX) As Integer

    Public Declare Function MonitorFromWindow Lib "user32.dll" _
       (ByVal hwnd As Integer, ByVal dwFlags As Integer) As Integer

    Public Declare Function MonitorFromRect Lib "User32.dll" _
        (ByRef lprc As monRECT, ByVal dwFlags As Integer) As Integer

#End Region
#Region "構造体定義"

    Public Structure MONITORINFOEX
        Public cbSize As Integer
        Public rcMonitor As monRECT
        Public rcWork As monRECT
        Public dwFlags As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=CCHEVICENAME), VBFixedString(CCHEVICENAME)> _
        Public szDevice() As Char
    End Structure

    Public Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure

    Public Structure monRECT
        Public Left_Renamed As Integer
        Public Top As Integer
        Public Right_Renamed As Integer
        Public Bottom As Integer
    End Structure
#End Region
#Region "関数定義"

    ''' <summary>
    ''' Returns the monitor handle, or 0 when there is none. udtMonInf is filled only when a handle
    ''' is found, so callers check the return value before reading it.
    ''' </summary>
    Public Function GetDisplayMonitorInfo( _
        ByRef hwnd As Integer, ByRef udtMonInf As MONITORINFOEX, _
        Optional ByRef dwFlags As Integer = MONITOR_DEFAULTTOPRIMARY) As Integer

        Dim hMon As Integer
        Dim wRet As Integer

        hMon = MonitorFromWindow(hwnd, dwFlags)
        If (hMon) Then
            ' GetMonitorInfo reads cbSize to decide how much of the structure to fill, so it is
            ' set before the call.
            udtMonInf.cbSize = 72
            wRet = GetMonitorInfo(hMon, udtMonInf)
        End If
        GetDisplayMonitorInfo = hMon

    End Function

    ''' <summary>
    ''' Works like GetDisplayMonitorInfo but finds the monitor from a screen rectangle; with
    ''' MONITOR_DEFAULTTONULL it returns 0 when the rectangle overlaps no monitor.
    ''' </summary>
    Public Function GetDisplayMonitorInfoFromRect( _
        ByRef rcWork As monRECT, ByRef udtMonInf As MONITORINFOEX, _
        Optional ByRef dwFlags As Integer = MONITOR_DEFAULTTOPRIMARY) As Integer

        Dim hMon As Integer
        Dim wRet As Integer

        hMon = MonitorFromRect(rcWork, dwFlags)
        If (hMon) Then
            udtMonInf.cbSize = 72
            wRet = GetMonitorInfo(hMon, udtMonInf)
        End If
        GetDisplayMonitorInfoFromRect = hMon

    End Function
#End Region
End Module

''' <summary>
''' Holds an Integer in a reference type, so everything that shares one IntBox sees changes made
''' through m_Number.
''' </summary>
Friend Class IntBox
    Private m_disposed As Boolean
    Public m_Number As Integer

    Public Sub New()
        m_disposed = False
        m_Number = 0
    End Sub
    Public Sub New(ByVal num As Integer)
        m_disposed = False
        m_Number = num
    End Sub
End Class
