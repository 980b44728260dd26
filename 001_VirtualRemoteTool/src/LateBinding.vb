' Loads a native library by file name for the object's lifetime, hands out managed delegates bound
' to its exported functions through GetDelegate, and frees the library on Dispose; delegates taken
' from it must not be called after disposal, as the module may then be unloaded.
Option Explicit On
Imports System.Runtime.InteropServices

Public Class LateBinding
    Implements IDisposable

    Private hLib As IntPtr   'ライブラリ・ハンドルの取得。
    Private component As ComponentModel.Component 'Dispose() 処理設定用。
    Private disposed As Boolean = False 'Dispose() の可不可を判定。

#Region "Win API Func Declare"

    '・ DLLの動的な読込み。
    Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibrary" _
        (ByVal lpLibFileName As String) As IntPtr

    '・ DLLの解放。
    Private Declare Function FreeLibrary Lib "kernel32" Alias "FreeLibrary" _
        (ByVal hLibModule As IntPtr) As Integer
    '・ 関数アドレスの取得。
    Private Declare Function GetProcAddress Lib "kernel32" Alias "GetProcAddress" _
        (ByVal hModule As IntPtr, ByVal lpProcName As String) As IntPtr

#End Region

    ''' <summary>
    ''' A failed load leaves hLib at IntPtr.Zero, which Dispose then skips.
    ''' </summary>
    Public Sub New(ByVal filename As String)
        '・ライブラリ(.ocx)をハンドルに設定する。
        hLib = LoadLibrary(filename)

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True) ' アプリケーションのユーザ・コードから呼ばれる。
        GC.SuppressFinalize(Me)   'GCに対して、ファイナライザの起動をかけない。
    End Sub
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not disposed Then
            'メンバ変数の解放処理
            If disposing Then
                If Not (component Is Nothing) Then
                    component.Dispose()
                End If
            End If

            'ライブラリ(.ocx)の解放処理。
            If hLib <> IntPtr.Zero Then
                FreeLibrary(hLib)
            End If
        End If
        ' Once set, later Dispose calls do nothing, so FreeLibrary runs at most once per instance.
        disposed = True
    End Sub

    Public Function GetDelegate(ByVal procName As String, ByVal delegateType As Type) As [Delegate]
        ' A missing export gives IntPtr.Zero, so callers must test the result for Nothing before
        ' invoking it.
        Dim proc As IntPtr = GetProcAddress(hLib, procName)
        If proc <> IntPtr.Zero Then
            ' delegateType must be a non-generic delegate type matching the native signature;
            ' callers cast the result to it.
            Return Marshal.GetDelegateForFunctionPointer(proc, delegateType)
        End If
        Return Nothing
    End Function

End Class
