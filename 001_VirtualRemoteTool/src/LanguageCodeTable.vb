' Holds per-language settings for eleven languages in parallel SortedLists that the constructor
' builds once per instance. The settings are an encoding code page number and name, a second
' numeric code, a string-table offset, a .NET culture name and a three-letter command-line code.
' One field holds the current language, which the constructor, the property or
' SetLanguageCodeByArg can set, and the parameterless getters read it. SetCulture then applies
' that language's culture to the calling thread. Every keyed lookup falls back to index 0, which
' is LC_ENGLISH because the lists sort their keys by enum value.
Option Explicit On 

Imports System.Globalization

Public Class LanguageCodeTable
    ' ++++ Definitions for SJSK library ++++
    Public Const LANG_CODE_CHARA_ENG As String = "ENG"
    Public Const LANG_CODE_CHARA_JPN As String = "JPN"
    Public Const LANG_CODE_CHARA_CHI As String = "CHI"
    Public Const LANG_CODE_CHARA_KOR As String = "KOR"
    Public Const LANG_CODE_CHARA_GER As String = "DEU"
    Public Const LANG_CODE_CHARA_FRE As String = "FRE"
    Public Const LANG_CODE_CHARA_ITA As String = "ITA"
    Public Const LANG_CODE_CHARA_SPA As String = "SPA"
    Public Const LANG_CODE_CHARA_SWE As String = "SWE"
    Public Const LANG_CODE_CHARA_POR As String = "POR"
    Public Const LANG_CODE_CHARA_RUS As String = "RUS"

    ''' <summary>
    ''' These are Windows locale identifiers. A full LCID packs the sublanguage above the low 10
    ''' bits that hold the primary language: for example, 1031 = 1 * 1024 + 7, so it pairs with the
    ''' primary-only value 7 in LANG_LCID_DEU.
    ''' </summary>
    Public Const LANG_LCID_ENG_ENI As Integer = 6153
    Public Const LANG_LCID_ENG_ENA As Integer = 3081
    Public Const LANG_LCID_ENG_ENC As Integer = 4105
    Public Const LANG_LCID_ENG_ENB As Integer = 9225
    Public Const LANG_LCID_ENG_ENJ As Integer = 8201
    Public Const LANG_LCID_ENG_ENW As Integer = 12297
    Public Const LANG_LCID_ENG_ENT As Integer = 11273
    Public Const LANG_LCID_ENG_ENZ As Integer = 5129
    Public Const LANG_LCID_ENG_ENP As Integer = 13321
    Public Const LANG_LCID_ENG_ENL As Integer = 10249
    Public Const LANG_LCID_ENG_ENG As Integer = 2057
    Public Const LANG_LCID_ENG_ENS As Integer = 7177
    Public Const LANG_LCID_ENG_ENU As Integer = 1033
    Public Const LANG_LCID_JPN As Integer = 1041
    Public Const LANG_LCID_CHI_PRC As Integer = 2052
    Public Const LANG_LCID_CHI_SGP As Integer = 4100
    Public Const LANG_LCID_CHI_TWN As Integer = 1028
    Public Const LANG_LCID_CHI_HKS As Integer = 3076
    Public Const LANG_LCID_CHI_MCS As Integer = 5124
    ''' <summary>
    ''' Constants such as this 18 hold the bare primary language ID next to its full LCID, here 1042
    ''' = 1024 + 18.
    ''' </summary>
    Public Const LANG_LCID_KOR As Integer = 18
    Public Const LANG_LCID_KOR_KOR As Integer = 1042
    Public Const LANG_LCID_DEU As Integer = 7
    Public Const LANG_LCID_DEU_DEA As Integer = 3079
    Public Const LANG_LCID_DEU_DES As Integer = 2055
    Public Const LANG_LCID_DEU_DEU As Integer = 1031
    Public Const LANG_LCID_DEU_DEC As Integer = 5127
    Public Const LANG_LCID_DEU_DEL As Integer = 4103
    Public Const LANG_LCID_FRE As Integer = 12
    Public Const LANG_LCID_FRE_FRC As Integer = 3084
    Public Const LANG_LCID_FRE_FRS As Integer = 4108
    Public Const LANG_LCID_FRE_FRA As Integer = 1036
    Public Const LANG_LCID_FRE_FRB As Integer = 2060
    Public Const LANG_LCID_FRE_FRM As Integer = 6156
    Public Const LANG_LCID_FRE_FRL As Integer = 5132
    Public Const LANG_LCID_ITA As Integer = 16
    Public Const LANG_LCID_ITA_ITA As Integer = 1040
    Public Const LANG_LCID_ITA_ITS As Integer = 2064
    Public Const LANG_LCID_SPA As Integer = 10
    Public Const LANG_LCID_SPA_ESS As Integer = 11274
    Public Const LANG_LCID_SPA_ESY As Integer = 14346
    Public Const LANG_LCID_SPA_ESF As Integer = 12298
    Public Const LANG_LCID_SPA_ESE As Integer = 17418
    Public Const LANG_LCID_SPA_ESG As Integer = 4106
    Public Const LANG_LCID_SPA_ESC As Integer = 5130
    Public Const LANG_LCID_SPA_ESO As Integer = 9226
    Public Const LANG_LCID_SPA_ESN As Integer = 3082
    Public Const LANG_LCID_SPA_ESL As Integer = 13322
    Public Const LANG_LCID_SPA_ESD As Integer = 7178
    Public Const LANG_LCID_SPA_ESI As Integer = 19466
    Public Const LANG_LCID_SPA_ESA As Integer = 6154
    Public Const LANG_LCID_SPA_ESZ As Integer = 15370
    Public Const LANG_LCID_SPA_ESU As Integer = 20490
    Public Const LANG_LCID_SPA_ESV As Integer = 8202
    Public Const LANG_LCID_SPA_ESR As Integer = 10250
    Public Const LANG_LCID_SPA_ESB As Integer = 16394
    Public Const LANG_LCID_SPA_ESH As Integer = 18442
    Public Const LANG_LCID_SPA_ESM As Integer = 2058
    Public Const LANG_LCID_SWE As Integer = 29
    Public Const LANG_LCID_SWE_SVE As Integer = 1053
    Public Const LANG_LCID_SWE_SVF As Integer = 2077
    Public Const LANG_LCID_POR As Integer = 22
    Public Const LANG_LCID_POR_PTB As Integer = 1046
    Public Const LANG_LCID_POR_PTG As Integer = 2070
    Public Const LANG_LCID_RUS As Integer = 25
    Public Const LANG_LCID_RUS_RUS As Integer = 1049
    ' ++++ Definitions for SJSK library ++++

    Public Enum LANGUAGE_CODE
        ''' <summary>
        ''' This must stay the first member, with value 0, because the lookups fall back to index 0
        ''' of each sorted list, which is whichever key sorts lowest.
        ''' </summary>
        LC_ENGLISH
        LC_JAPANESE
        LC_CHINESE
        LC_KOREAN
        LC_GERMAN
        LC_FRENCH
        LC_ITALIAN
        LC_SPANISH
        LC_SWEDISH
        LC_RUSSIAN
        LC_PORTUGUESE
        ''' <summary>
        ''' LC_END has no entry in any table, so passing it to a getter returns the English value.
        ''' </summary>
        LC_END
    End Enum

    ''' <summary>
    ''' Each table maps a LANGUAGE_CODE key to a boxed setting and is filled only by
    ''' MakeLanguageTables. Numeric values are stored as IntBox objects and read back through
    ''' m_Number.
    ''' </summary>
    Private m_colInitialEncodingInt As SortedList
    Private m_colInitialEncodingString As SortedList
    Private m_colPJCodePage As SortedList
    ''' <summary>
    ''' Japanese maps to 0 here and every other language to 4000.
    ''' </summary>
    Private m_colStringTableOffset As SortedList

    Private m_colCultureString As SortedList
    ''' <summary>
    ''' This table is searched by value as well as by key, to turn a command-line token into a
    ''' language and back.
    ''' </summary>
    Private m_colLanguageCodeArg As SortedList

    ''' <summary>
    ''' The current language is English unless a constructor argument, the property or a matching
    ''' command-line token changes it.
    ''' </summary>
    Private m_intCurrentLanguageCode As LANGUAGE_CODE = LANGUAGE_CODE.LC_ENGLISH

    Private m_disposed As Boolean = False

    ''' <summary>
    ''' Setting this only changes which entries the parameterless getters read. The thread culture
    ''' stays as it was until SetCulture is called.
    ''' </summary>
    Public Property CurrentLanguageCode() As LANGUAGE_CODE
        Get
            Return m_intCurrentLanguageCode
        End Get
        Set(ByVal Value As LANGUAGE_CODE)
            m_intCurrentLanguageCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds fresh tables for this instance, so each LanguageCodeTable holds its own copies.
    ''' </summary>
    Public Sub New()
        MakeLanguageTables()
    End Sub

    ''' <summary>
    ''' The current language is stored first, but MakeLanguageTables does not read it, so the order
    ''' of these two steps does not matter.
    ''' </summary>
    Public Sub New(ByVal code As LANGUAGE_CODE)
        m_intCurrentLanguageCode = code
        MakeLanguageTables()
    End Sub

    ' language specific tables
    Private Sub MakeLanguageTables()
        ' ++++ code page for initializing Encoding class ++++
        m_colInitialEncodingInt = New SortedList()
        ' These are code page numbers for Encoding.GetEncoding(Integer). 20127 is the ASCII code
        ' page and 28591 the Latin-1 one, so these entries line up with the us-ascii and
        ' iso-8859-1 names in the next table. The two tables are separate lists, so a change to
        ' one is not reflected in the other.
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_ENGLISH, New IntBox(20127))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_JAPANESE, New IntBox(932))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_CHINESE, New IntBox(936))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_KOREAN, New IntBox(949))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_GERMAN, New IntBox(28591))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_FRENCH, New IntBox(28591))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_ITALIAN, New IntBox(28591))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_SPANISH, New IntBox(28591))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_SWEDISH, New IntBox(28591))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_RUSSIAN, New IntBox(1251))
        m_colInitialEncodingInt.Add(LANGUAGE_CODE.LC_PORTUGUESE, New IntBox(28591))

        ' ++++ code page name for initializing Encoding class ++++
        m_colInitialEncodingString = New SortedList()
        ' These are encoding names accepted by Encoding.GetEncoding(String).
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_ENGLISH, New String("us-ascii"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_JAPANESE, New String("shift_jis"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_CHINESE, New String("x-cp20936"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_KOREAN, New String("ks_c_5601-1987"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_GERMAN, New String("iso-8859-1"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_FRENCH, New String("iso-8859-1"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_ITALIAN, New String("iso-8859-1"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_SPANISH, New String("iso-8859-1"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_SWEDISH, New String("iso-8859-1"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_RUSSIAN, New String("iso-8859-5"))
        m_colInitialEncodingString.Add(LANGUAGE_CODE.LC_PORTUGUESE, New String("iso-8859-1"))

        ' ++++ code pages that are used when SJUTIL object is created ++++
        m_colPJCodePage = New SortedList()
        ' default ... use native code page, ie. default system code page - for ENGLISH and JAPANESE
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_ENGLISH, New IntBox(0))
        ' Unlike the tables above, these are small numbers, a distinct one for each language, and
        ' only English maps to 0.
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_JAPANESE, New IntBox(1))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_CHINESE, New IntBox(7))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_KOREAN, New IntBox(15))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_GERMAN, New IntBox(2))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_FRENCH, New IntBox(3))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_ITALIAN, New IntBox(4))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_SPANISH, New IntBox(5))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_SWEDISH, New IntBox(6))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_RUSSIAN, New IntBox(13))
        m_colPJCodePage.Add(LANGUAGE_CODE.LC_PORTUGUESE, New IntBox(17))

        ' ++++ language specific offset for error message string ++++
        m_colStringTableOffset = New SortedList()
        ' 4000 is default, if any error and any warning not defined
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_ENGLISH, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_JAPANESE, New IntBox(0))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_CHINESE, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_KOREAN, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_GERMAN, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_FRENCH, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_ITALIAN, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_SPANISH, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_SWEDISH, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_RUSSIAN, New IntBox(4000))
        m_colStringTableOffset.Add(LANGUAGE_CODE.LC_PORTUGUESE, New IntBox(4000))

        ' ++++ culture specific code
        m_colCultureString = New SortedList()
        ' These names are given to the CultureInfo constructor in SetCulture. Portuguese uses
        ' pt-BR and Chinese uses zh-CN.
        m_colCultureString.Add(LANGUAGE_CODE.LC_ENGLISH, New String("en-US"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_JAPANESE, New String("ja-JP"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_CHINESE, New String("zh-CN"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_KOREAN, New String("ko-KR"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_GERMAN, New String("de-DE"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_FRENCH, New String("fr-FR"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_ITALIAN, New String("it-IT"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_SPANISH, New String("es-ES"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_SWEDISH, New String("sv-SE"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_RUSSIAN, New String("ru-RU"))
        m_colCultureString.Add(LANGUAGE_CODE.LC_PORTUGUESE, New String("pt-BR"))

        ' ++++ for CmdLine arguments ++++
        m_colLanguageCodeArg = New SortedList()
        ' Each value is a new String copy of the constant. SortedList.IndexOfValue compares with
        ' Equals, so a match depends on string content, not on reference.
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_ENGLISH, New String(LANG_CODE_CHARA_ENG))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_JAPANESE, New String(LANG_CODE_CHARA_JPN))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_CHINESE, New String(LANG_CODE_CHARA_CHI))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_KOREAN, New String(LANG_CODE_CHARA_KOR))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_GERMAN, New String(LANG_CODE_CHARA_GER))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_FRENCH, New String(LANG_CODE_CHARA_FRE))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_ITALIAN, New String(LANG_CODE_CHARA_ITA))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_SPANISH, New String(LANG_CODE_CHARA_SPA))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_SWEDISH, New String(LANG_CODE_CHARA_SWE))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_RUSSIAN, New String(LANG_CODE_CHARA_RUS))
        m_colLanguageCodeArg.Add(LANGUAGE_CODE.LC_PORTUGUESE, New String(LANG_CODE_CHARA_POR))
    End Sub

    ' get code page by LANGUAGE_CODE specifying
    Public Function GetEncodingInt(ByVal code As LANGUAGE_CODE) As Integer
        Dim idx As Integer
        Dim ret As IntBox

        ' IndexOfKey does a binary search on the enum keys and returns -1 for an absent code. For
        ' example, LC_END is absent, so idx becomes 0 and the English code page 20127 is returned.
        idx = m_colInitialEncodingInt.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        ' GetByIndex returns Object, so the entry is cast back to IntBox before its number is
        ' read.
        ret = CType(m_colInitialEncodingInt.GetByIndex(idx), IntBox)
        Return ret.m_Number
    End Function

    ' get code page name for initializing Encoding class
    Public Function GetEncodingString(ByVal code As LANGUAGE_CODE) As String
        Dim idx As Integer
        Dim str As String

        ' The same index-0 fallback applies here, so an absent code yields us-ascii.
        idx = m_colInitialEncodingString.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        str = CType(m_colInitialEncodingString.GetByIndex(idx), String)
        Return str
    End Function

    Public Function GetPJCodePage(ByVal code As LANGUAGE_CODE) As Integer
        Dim idx As Integer
        Dim ret As IntBox

        ' An absent code falls back to the English entry, which is 0.
        idx = m_colPJCodePage.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        ret = CType(m_colPJCodePage.GetByIndex(idx), IntBox)
        Return ret.m_Number
    End Function

    Public Function GetStringTableOffset(ByVal code As LANGUAGE_CODE) As Integer
        Dim idx As Integer
        Dim ret As IntBox

        ' An absent code falls back to the English value of 4000.
        idx = m_colStringTableOffset.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        ret = CType(m_colStringTableOffset.GetByIndex(idx), IntBox)
        Return ret.m_Number
    End Function

    Public Function GetCultureString(ByVal code As LANGUAGE_CODE) As String
        Dim idx As Integer
        Dim str As String

        ' An absent code falls back to en-US.
        idx = m_colCultureString.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        str = CType(m_colCultureString.GetByIndex(idx), String)
        Return str
    End Function

    ''' <summary>
    ''' Each parameterless overload forwards the current language to its keyed form, so results
    ''' follow the latest CurrentLanguageCode or SetLanguageCodeByArg.
    ''' </summary>
    Public Function GetEncodingInt() As Integer
        Return GetEncodingInt(m_intCurrentLanguageCode)
    End Function

    Public Function GetEncodingString() As String
        Return GetEncodingString(m_intCurrentLanguageCode)
    End Function

    Public Function GetPJCodePage() As Integer
        Return GetPJCodePage(m_intCurrentLanguageCode)
    End Function

    Public Function GetStringTableOffset() As Integer
        Return GetStringTableOffset(m_intCurrentLanguageCode)
    End Function

    Public Function GetCultureString() As String
        Return GetCultureString(m_intCurrentLanguageCode)
    End Function

    ' set user specified encoding by CmdLine Args
    Public Function SetLanguageCodeByArg(ByVal CmdLineLanguage As String) As Boolean
        Dim bRet As Boolean = False
        Dim i As Integer

        ' IndexOfValue scans the values in key order and returns the first match or -1. The
        ' comparison is case-sensitive.
        i = m_colLanguageCodeArg.IndexOfValue(CmdLineLanguage)
        ' On no match (for example eng or GER), the current language is left unchanged and False
        ' is returned.
        If i >= 0 Then
            ' GetKey returns the boxed enum key, which CType unboxes to LANGUAGE_CODE.
            m_intCurrentLanguageCode = CType(m_colLanguageCodeArg.GetKey(i), LANGUAGE_CODE)
            bRet = True
        End If
        Return bRet
    End Function

    Public Sub SetCulture()
        Dim cstring As String

        ' This uses the same index-0 fallback, so LC_END yields en-US rather than failing.
        cstring = GetCultureString(m_intCurrentLanguageCode)

        ' Sets the UI culture, which ResourceManager lookups use by default, as well as the
        ' formatting culture. Both apply only to the calling thread, so other threads keep their
        ' own.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(cstring)
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(cstring)
    End Sub

    Public Function GetArgLanguageCodeString(ByVal code As LANGUAGE_CODE) As String
        Dim idx As Integer
        Dim str As String

        ' This is the reverse of SetLanguageCodeByArg: it returns the token for a language and
        ' falls back to ENG for an absent code.
        idx = m_colLanguageCodeArg.IndexOfKey(code)
        If idx < 0 Then
            idx = 0
        End If

        str = CType(m_colLanguageCodeArg.GetByIndex(idx), String)
        Return str
    End Function
End Class
