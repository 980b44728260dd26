' Keeps a fixed table of TERM_MAX byte codes, each with a name at the same index, plus a separate
' count; the constructor runs Initialize, which clears all three.
Option Explicit On 

Public Class ProfileInputTerm

    Public Const TERM_MAX As Integer = 35
    Private m_Count As Integer
    ''' <summary>
    ''' Initialize clears both arrays by index up to TERM_MAX - 1, so an array shorter than TERM_MAX
    ''' assigned through Term or Name makes it throw IndexOutOfRangeException.
    ''' </summary>
    Private m_Term() As Byte = New Byte(TERM_MAX - 1) {}
    Private m_Name() As String = New String(TERM_MAX - 1) {}

    Public Property Count() As Integer
        Get
            Return m_Count
        End Get
        Set(ByVal value As Integer)
            m_Count = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the array itself, so a caller writing Term(i) changes this object
    ''' directly.
    ''' </summary>
    Public Property Term() As Byte()
        Get
            Return m_Term
        End Get
        Set(ByVal value As Byte())
            m_Term = value
        End Set
    End Property

    Public Property Name() As String()
        Get
            Return m_Name
        End Get
        Set(ByVal value As String())
            m_Name = value
        End Set
    End Property

    Public Sub New()

        Initialize()

    End Sub

    Public Sub Initialize()

        Dim i As Integer

        Count = 0

        For i = 0 To TERM_MAX - 1
            Term(i) = 0
            Name(i) = Nothing
        Next

    End Sub

End Class
