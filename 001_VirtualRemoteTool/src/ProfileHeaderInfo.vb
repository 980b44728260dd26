' Holds five string values for a profile header as plain read/write properties with no validation
' or parsing. Each value starts as Nothing and stays so until a caller assigns it, so readers must
' allow for Nothing in any of them.
Option Explicit On 

Public Class ProfileHeaderInfo

    Private m_MagicCode As String
    Private m_RevCode As String
    Private m_ProfileVersion As String
    Private m_ExtraVersion As String
    Private m_CopyrightYear As String

    Public Property MagicCode() As String
        Get
            Return m_MagicCode
        End Get
        Set(ByVal value As String)
            m_MagicCode = value
        End Set
    End Property

    Public Property RevCode() As String
        Get
            Return m_RevCode
        End Get
        Set(ByVal value As String)
            m_RevCode = value
        End Set
    End Property

    Public Property ProfileVersion() As String
        Get
            Return m_ProfileVersion
        End Get
        Set(ByVal value As String)
            m_ProfileVersion = value
        End Set
    End Property

    Public Property ExtraVersion() As String
        Get
            Return m_ExtraVersion
        End Get
        Set(ByVal value As String)
            m_ExtraVersion = value
        End Set
    End Property

    Public Property CopyrightYear() As String
        Get
            Return m_CopyrightYear
        End Get
        Set(ByVal value As String)
            m_CopyrightYear = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns Nothing through each property, which is already the default for a String field, so a
    ''' new instance reads back Nothing for all five values until a caller fills them in, in any
    ''' order.
    ''' </summary>
    Public Sub New()

        MagicCode = Nothing
        RevCode = Nothing
        ProfileVersion = Nothing
        ExtraVersion = Nothing
        CopyrightYear = Nothing

    End Sub

End Class
