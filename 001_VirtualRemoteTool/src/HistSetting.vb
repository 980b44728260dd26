' Keeps a logo selection history of up to ten file paths, a count of how many are in use, and the
' last file-open path. GetLogoImgFile and SetLogoImgFile take 1-based indexes that map to array
' slot Idx-1. Get returns a path only for indexes up to LogoSelCnt. Set writes a slot but leaves
' the count alone, so a caller adding a new entry must also raise LogoSelCnt before it can be read
' back.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* HistSetting
'*
'****************************************************************************************************************

Public Class HistSetting

#Region "定数"
    ''' <summary>
    ''' Capacity of the history. It sets the array length, the index limit in Get and Set, and the
    ''' number of slots OptionData.Copy copies.
    ''' </summary>
    Public Const LOGO_SEL_HIST_MAX As Integer = 10
#End Region

#Region "宣言 - 変数"
    Private m_LogoSelCnt As Integer
    Private m_LogoSel As String()
    Private m_LogoFileOpenPath As String
#End Region


#Region "プロパティ"

    Public Property LogoSelCnt() As Integer
        Get
            LogoSelCnt = m_LogoSelCnt
        End Get
        Set(ByVal Value As Integer)
            m_LogoSelCnt = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the whole array without checking its length; Get, Set and Copy index it
    ''' up to slot 9.
    ''' </summary>
    Public Property LogoSel() As String()
        Get
            LogoSel = m_LogoSel
        End Get
        Set(ByVal Value As String())
            m_LogoSel = Value
        End Set
    End Property

    Public Property LogoFileOpenPath() As String
        Get
            LogoFileOpenPath = m_LogoFileOpenPath
        End Get
        Set(ByVal Value As String)
            m_LogoFileOpenPath = Value
        End Set
    End Property

#End Region

    Public Sub New()
        Dim loop1 As Integer

        m_LogoSelCnt = 0

        ' ReDim with an upper bound of 9 gives ten slots, 0 to 9, each starting as Nothing.
        ReDim m_LogoSel(HistSetting.LOGO_SEL_HIST_MAX - 1)
        For loop1 = 0 To (HistSetting.LOGO_SEL_HIST_MAX - 1)
            m_LogoSel(loop1) = Nothing
        Next loop1

        m_LogoFileOpenPath = Nothing
    End Sub

    Public Function GetLogoImgFile(ByVal Idx As Integer) As String

        ' Out-of-range indexes, for example 0 or 11, return Nothing instead of throwing.
        If (Idx < 1) Or (Idx > HistSetting.LOGO_SEL_HIST_MAX) Then
            GetLogoImgFile = Nothing
        Else
            ' With LogoSelCnt at 2, Idx 3 returns Nothing even if slot 2 holds a path.
            If Idx <= Me.LogoSelCnt Then
                GetLogoImgFile = m_LogoSel(Idx - 1)
            Else
                GetLogoImgFile = Nothing
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns False when Idx is outside 1..10 or LogoSelCnt is above 10. LogoSelCnt is never
    ''' changed here.
    ''' </summary>
    Public Function SetLogoImgFile(ByVal Idx As Integer, ByVal hist As String) As Boolean

        If (Idx < 1) Or (Idx > HistSetting.LOGO_SEL_HIST_MAX) Then
            SetLogoImgFile = False
        Else
            '追加
            If Me.LogoSelCnt > HistSetting.LOGO_SEL_HIST_MAX Then
                SetLogoImgFile = False
            Else
                ' Overwrites whatever the slot held; Idx 1 writes slot 0.
                m_LogoSel(Idx - 1) = hist
                SetLogoImgFile = True
            End If
        End If

    End Function

End Class
