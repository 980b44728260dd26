Option Explicit On 

''' <summary>
''' Per-model capability profile: which requests and set commands a projector accepts, plus logo
''' upload limits. A new instance already holds the Initialize defaults, so a profile reader only
''' has to overwrite what differs for a model.
''' </summary>
Public Class ProfileFunctions

    ''' <summary>
    ''' Each Boolean field backs the property of the same name, with no logic in between. Their
    ''' field-level default of False never shows, because New calls Initialize, and Initialize
    ''' assigns every property before any caller can read it.
    ''' </summary>
    Private m_ReqProjectorName As Boolean
    Private m_SetProjectorName As Boolean
    Private m_ReqInputTerminal As Boolean
    Private m_SetInputTerminal As Boolean
    Private m_ReqRemark As Boolean
    Private m_ReqPowerSts As Boolean
    Private m_SetPowerOn As Boolean
    Private m_SetPowerOff As Boolean
    Private m_ReqPicMuteSts As Boolean
    Private m_SetPicMuteOn As Boolean
    Private m_SetPicMuteOff As Boolean
    Private m_ReqSndMuteSts As Boolean
    Private m_SetSndMuteOn As Boolean
    Private m_SetSndMuteOff As Boolean
    Private m_ReqOsdMuteSts As Boolean
    Private m_SetOsdMuteOn As Boolean
    Private m_SetOsdMuteOff As Boolean
    Private m_SetLogo As Boolean
    Private m_ReqFreezeSts As Boolean
    Private m_ReqLongModelName As Boolean
    Private m_KeyRepeat As Boolean
    Private m_SetFreezeSupported As Boolean
    ''' <summary>
    ''' PictureImage and SubFunctions are stored exactly as given. Nothing here trims, parses or
    ''' checks the text, and both hold Nothing after Initialize.
    ''' </summary>
    Private m_PictureImage As String
    Private m_SubFunctions As String
    Private m_ChkLogoResolution As Boolean
    Private m_ChkLogoPasscodeSts As Boolean
    Private m_RemotePowerOff2ndCode As Boolean
    Private m_SetRemoteComputer1 As Boolean
    Private m_UseLogoRunLengthEncoding As Boolean
    Private m_ChkLensCoverSts As Boolean
    Private m_Step4Recovery As Boolean
    Private m_LogoPasswordSettings As Boolean
    ''' <summary>
    ''' Stores a LogoSupportImageTypeVal member as its Integer value. Nothing checks the range, so
    ''' any Integer can be stored here.
    ''' </summary>
    Private m_LogoSupportImageType As Integer
    Private m_SetLogoOnlyPowerOn As Boolean
    ''' <summary>
    ''' LogoRestrict, RunLengthEncodingType and LogoExtensionLimit likewise store members of
    ''' LogoRestrictVal, RunLengthEncodingTypeVal and LogoExtensionLimitVal as plain, unchecked
    ''' Integers.
    ''' </summary>
    Private m_LogoRestrict As Integer
    ''' <summary>
    ''' LogoMaxPanelSizeH and LogoMaxPanelSizeV are independent of each other. Nothing in this class
    ''' checks them against each other, against LogoMaxFileSize or against LogoRestrict.
    ''' </summary>
    Private m_LogoMaxPanelSizeH As Integer
    Private m_LogoMaxPanelSizeV As Integer
    ''' <summary>
    ''' LogoMaxFileSize starts at 65536 from Initialize. Being an Integer, it can hold limits only
    ''' up to 2147483647.
    ''' </summary>
    Private m_LogoMaxFileSize As Integer
    Private m_RunLengthEncodingType As Integer
    Private m_LogoExtensionLimit As Integer
    ''' <summary>
    ''' Long, unlike the other Integer size limits.
    ''' </summary>
    Private m_LogoMaxDataSize As Long
    ''' <summary>
    ''' UseRestrict is a separate flag from LogoRestrict, and nothing here keeps the two consistent.
    ''' A profile could set LogoRestrict to 1 (OnlyPanelSize) while UseRestrict stays False, so a
    ''' reader must decide which one to check.
    ''' </summary>
    Private m_UseRestrict As Boolean

    ''' <summary>
    ''' Every property follows this pattern: the getter returns the field and the setter stores the
    ''' value unchanged. There is no validation, no change notification and no side effect, so a
    ''' reader always sees the last value written.
    ''' </summary>
    Public Property ReqProjectorName() As Boolean
        Get
            Return m_ReqProjectorName
        End Get
        Set(ByVal value As Boolean)
            m_ReqProjectorName = value
        End Set
    End Property

    Public Property SetProjectorName() As Boolean
        Get
            Return m_SetProjectorName
        End Get
        Set(ByVal value As Boolean)
            m_SetProjectorName = value
        End Set
    End Property

    Public Property ReqInputTerminal() As Boolean
        Get
            Return m_ReqInputTerminal
        End Get
        Set(ByVal value As Boolean)
            m_ReqInputTerminal = value
        End Set
    End Property

    Public Property SetInputTerminal() As Boolean
        Get
            Return m_SetInputTerminal
        End Get
        Set(ByVal value As Boolean)
            m_SetInputTerminal = value
        End Set
    End Property

    Public Property ReqRemark() As Boolean
        Get
            Return m_ReqRemark
        End Get
        Set(ByVal value As Boolean)
            m_ReqRemark = value
        End Set
    End Property

    Public Property ReqPowerSts() As Boolean
        Get
            Return m_ReqPowerSts
        End Get
        Set(ByVal value As Boolean)
            m_ReqPowerSts = value
        End Set
    End Property

    Public Property SetPowerOn() As Boolean
        Get
            Return m_SetPowerOn
        End Get
        Set(ByVal value As Boolean)
            m_SetPowerOn = value
        End Set
    End Property

    Public Property SetPowerOff() As Boolean
        Get
            Return m_SetPowerOff
        End Get
        Set(ByVal value As Boolean)
            m_SetPowerOff = value
        End Set
    End Property

    Public Property ReqPicMuteSts() As Boolean
        Get
            Return m_ReqPicMuteSts
        End Get
        Set(ByVal value As Boolean)
            m_ReqPicMuteSts = value
        End Set
    End Property

    Public Property SetPicMuteOn() As Boolean
        Get
            Return m_SetPicMuteOn
        End Get
        Set(ByVal value As Boolean)
            m_SetPicMuteOn = value
        End Set
    End Property

    Public Property SetPicMuteOff() As Boolean
        Get
            Return m_SetPicMuteOff
        End Get
        Set(ByVal value As Boolean)
            m_SetPicMuteOff = value
        End Set
    End Property

    Public Property ReqSndMuteSts() As Boolean
        Get
            Return m_ReqSndMuteSts
        End Get
        Set(ByVal value As Boolean)
            m_ReqSndMuteSts = value
        End Set
    End Property

    Public Property SetSndMuteOn() As Boolean
        Get
            Return m_SetSndMuteOn
        End Get
        Set(ByVal value As Boolean)
            m_SetSndMuteOn = value
        End Set
    End Property

    Public Property SetSndMuteOff() As Boolean
        Get
            Return m_SetSndMuteOff
        End Get
        Set(ByVal value As Boolean)
            m_SetSndMuteOff = value
        End Set
    End Property

    Public Property ReqOsdMuteSts() As Boolean
        Get
            Return m_ReqOsdMuteSts
        End Get
        Set(ByVal value As Boolean)
            m_ReqOsdMuteSts = value
        End Set
    End Property

    Public Property SetOsdMuteOn() As Boolean
        Get
            Return m_SetOsdMuteOn
        End Get
        Set(ByVal value As Boolean)
            m_SetOsdMuteOn = value
        End Set
    End Property

    Public Property SetOsdMuteOff() As Boolean
        Get
            Return m_SetOsdMuteOff
        End Get
        Set(ByVal value As Boolean)
            m_SetOsdMuteOff = value
        End Set
    End Property

    ''' <summary>
    ''' SetLogo starts False, but the logo limits still get defaults. This class does not gate any
    ''' logo property on SetLogo.
    ''' </summary>
    Public Property SetLogo() As Boolean
        Get
            Return m_SetLogo
        End Get
        Set(ByVal value As Boolean)
            m_SetLogo = value
        End Set
    End Property

    Public Property ReqFreezeSts() As Boolean
        Get
            Return m_ReqFreezeSts
        End Get
        Set(ByVal value As Boolean)
            m_ReqFreezeSts = value
        End Set
    End Property

    Public Property ReqLongModelName() As Boolean
        Get
            Return m_ReqLongModelName
        End Get
        Set(ByVal value As Boolean)
            m_ReqLongModelName = value
        End Set
    End Property

    Public Property KeyRepeat() As Boolean
        Get
            Return m_KeyRepeat
        End Get
        Set(ByVal value As Boolean)
            m_KeyRepeat = value
        End Set
    End Property

    Public Property SetFreezeSupported() As Boolean
        Get
            Return m_SetFreezeSupported
        End Get
        Set(ByVal value As Boolean)
            m_SetFreezeSupported = value
        End Set
    End Property

    ''' <summary>
    ''' PictureImage may return Nothing, so calling an instance member such as Length on the result
    ''' without a check throws a NullReferenceException.
    ''' </summary>
    Public Property PictureImage() As String
        Get
            Return m_PictureImage
        End Get
        Set(ByVal value As String)
            m_PictureImage = value
        End Set
    End Property

    Public Property SubFunctions() As String
        Get
            Return m_SubFunctions
        End Get
        Set(ByVal value As String)
            m_SubFunctions = value
        End Set
    End Property

    Public Property ChkLogoResolution() As Boolean
        Get
            Return m_ChkLogoResolution
        End Get
        Set(ByVal value As Boolean)
            m_ChkLogoResolution = value
        End Set
    End Property

    Public Property ChkLogoPasscodeSts() As Boolean
        Get
            Return m_ChkLogoPasscodeSts
        End Get
        Set(ByVal value As Boolean)
            m_ChkLogoPasscodeSts = value
        End Set
    End Property

    ''' <summary>
    ''' RemotePowerOff2ndCode starts False and is independent of SetPowerOff, which starts True.
    ''' </summary>
    Public Property RemotePowerOff2ndCode() As Boolean
        Get
            Return m_RemotePowerOff2ndCode
        End Get
        Set(ByVal value As Boolean)
            m_RemotePowerOff2ndCode = value
        End Set
    End Property

    Public Property SetRemoteComputer1() As Boolean
        Get
            Return m_SetRemoteComputer1
        End Get
        Set(ByVal value As Boolean)
            m_SetRemoteComputer1 = value
        End Set
    End Property

    Public Property UseLogoRunLengthEncoding() As Boolean
        Get
            Return m_UseLogoRunLengthEncoding
        End Get
        Set(ByVal value As Boolean)
            m_UseLogoRunLengthEncoding = value
        End Set
    End Property

    Public Property ChkLensCoverSts() As Boolean
        Get
            Return m_ChkLensCoverSts
        End Get
        Set(ByVal value As Boolean)
            m_ChkLensCoverSts = value
        End Set
    End Property

    Public Property Step4Recovery() As Boolean
        Get
            Return m_Step4Recovery
        End Get
        Set(ByVal value As Boolean)
            m_Step4Recovery = value
        End Set
    End Property

    Public Property LogoPasswordSettings() As Boolean
        Get
            Return m_LogoPasswordSettings
        End Get
        Set(ByVal value As Boolean)
            m_LogoPasswordSettings = value
        End Set
    End Property

    ''' <summary>
    ''' LogoSupportImageType accepts any Integer. To test it, cast to the enum: after Initialize,
    ''' CType(LogoSupportImageType, LogoSupportImageTypeVal) equals ALL (2). A stored 9 casts
    ''' without error but matches no member.
    ''' </summary>
    Public Property LogoSupportImageType() As Integer
        Get
            Return m_LogoSupportImageType
        End Get
        Set(ByVal value As Integer)
            m_LogoSupportImageType = value
        End Set
    End Property

    Public Property SetLogoOnlyPowerOn() As Boolean
        Get
            Return m_SetLogoOnlyPowerOn
        End Get
        Set(ByVal value As Boolean)
            m_SetLogoOnlyPowerOn = value
        End Set
    End Property

    ''' <summary>
    ''' LogoRestrict reads 0 (None) after Initialize. Only 0 through 6 correspond to LogoRestrictVal
    ''' members, and the setter rejects nothing outside that range.
    ''' </summary>
    Public Property LogoRestrict() As Integer
        Get
            Return m_LogoRestrict
        End Get
        Set(ByVal value As Integer)
            m_LogoRestrict = value
        End Set
    End Property

    ''' <summary>
    ''' Zero or negative panel sizes are stored without complaint, so any range check belongs to the
    ''' code that reads the profile.
    ''' </summary>
    Public Property LogoMaxPanelSizeH() As Integer
        Get
            Return m_LogoMaxPanelSizeH
        End Get
        Set(ByVal value As Integer)
            m_LogoMaxPanelSizeH = value
        End Set
    End Property

    Public Property LogoMaxPanelSizeV() As Integer
        Get
            Return m_LogoMaxPanelSizeV
        End Get
        Set(ByVal value As Integer)
            m_LogoMaxPanelSizeV = value
        End Set
    End Property

    Public Property LogoMaxFileSize() As Integer
        Get
            Return m_LogoMaxFileSize
        End Get
        Set(ByVal value As Integer)
            m_LogoMaxFileSize = value
        End Set
    End Property

    ''' <summary>
    ''' RunLengthEncodingType and the Boolean UseLogoRunLengthEncoding are set independently;
    ''' Initialize makes them 0 and False. A profile can turn on the Boolean while leaving the type
    ''' at None, and nothing here objects.
    ''' </summary>
    Public Property RunLengthEncodingType() As Integer
        Get
            Return m_RunLengthEncodingType
        End Get
        Set(ByVal value As Integer)
            m_RunLengthEncodingType = value
        End Set
    End Property

    Public Property LogoExtensionLimit() As Integer
        Get
            Return m_LogoExtensionLimit
        End Get
        Set(ByVal value As Integer)
            m_LogoExtensionLimit = value
        End Set
    End Property

    ''' <summary>
    ''' LogoMaxDataSize is a Long, and VB widens Integer to Long implicitly. A caller can therefore
    ''' compare it with LogoMaxFileSize or a product of the panel sizes without a cast. For example,
    ''' 699 * 499 = 348801 fits in either type.
    ''' </summary>
    Public Property LogoMaxDataSize() As Long
        Get
            Return m_LogoMaxDataSize
        End Get
        Set(ByVal value As Long)
            m_LogoMaxDataSize = value
        End Set
    End Property

    Public Property UseRestrict() As Boolean
        Get
            Return m_UseRestrict
        End Get
        Set(ByVal value As Boolean)
            m_UseRestrict = value
        End Set
    End Property

    ''' <summary>
    ''' New runs Initialize so a fresh profile starts from the same defaults as a reset one.
    ''' </summary>
    Public Sub New()

        ' Without this call every Boolean would read False, every Integer 0 and both strings
        ' Nothing. For example, ReqPowerSts would be False and LogoSupportImageType would read 0
        ' (OnlyBitmap) instead of 2.
        Initialize()

    End Sub

    ''' <summary>
    ''' Public so an existing profile can be reset before another model is loaded into it. It
    ''' assigns every property, so a new property needs its default added here. Otherwise it keeps
    ''' the previous model's value across a reset.
    ''' </summary>
    Public Sub Initialize()

        ' Projector-name get/set, logo upload, long model name and key repeat start off. Power,
        ' mute, input and status commands start on.
        ReqProjectorName = False
        SetProjectorName = False
        ReqInputTerminal = True
        SetInputTerminal = True
        ReqRemark = True
        ReqPowerSts = True
        SetPowerOn = True
        SetPowerOff = True
        ReqPicMuteSts = True
        SetPicMuteOn = True
        SetPicMuteOff = True
        ReqSndMuteSts = True
        SetSndMuteOn = True
        SetSndMuteOff = True
        ReqOsdMuteSts = True
        SetOsdMuteOn = True
        SetOsdMuteOff = True
        ' SetLogo is off by default, yet the logo limits below are still given working values. A
        ' profile that turns SetLogo on only has to override the limits that differ for its model.
        SetLogo = False
        ReqFreezeSts = True
        ReqLongModelName = False
        KeyRepeat = False
        SetFreezeSupported = True
        ' PictureImage and SubFunctions stay Nothing until a profile sets them, so readers must
        ' handle Nothing.
        PictureImage = Nothing
        SubFunctions = Nothing
        ChkLogoResolution = False
        ' ChkLogoPasscodeSts, SetRemoteComputer1 and Step4Recovery start True, while the
        ' neighbouring logo and check flags start False. A profile reader has to write False
        ' explicitly to clear them.
        ChkLogoPasscodeSts = True
        RemotePowerOff2ndCode = False
        SetRemoteComputer1 = True
        UseLogoRunLengthEncoding = False
        ChkLensCoverSts = False
        Step4Recovery = True
        LogoPasswordSettings = False
        ' 2 is LogoSupportImageTypeVal.ALL.
        LogoSupportImageType = 2
        ' SetLogoOnlyPowerOn starts False, and nothing here links it to SetLogo. A profile that
        ' needs both must set each one.
        SetLogoOnlyPowerOn = False
        ' 0 is the None member of the matching enum, here and for RunLengthEncodingType and
        ' LogoExtensionLimit below.
        LogoRestrict = 0
        ' With these defaults the panel limits are 699 by 499. The two are assigned separately, so
        ' a profile for another panel must overwrite both, or one keeps its default.
        LogoMaxPanelSizeH = 699
        LogoMaxPanelSizeV = 499
        ' 1024 * 64 = 65536.
        LogoMaxFileSize = 1024 * 64
        RunLengthEncodingType = 0
        LogoExtensionLimit = 0
        ' &H3FFFC = 262140, four less than &H40000 (262144).
        LogoMaxDataSize = &H3FFFC
        ' Each assignment goes through a setter with no side effects, so the order of these lines
        ' does not matter; only completeness does.
        UseRestrict = False

    End Sub

    ''' <summary>
    ''' Members take implicit values from 0 in declaration order, OnlyBitmap = 0 through JpegAndPng
    ''' = 5. The Integer property stores these numbers, so reordering or inserting members changes
    ''' what a stored value means. New members belong at the end.
    ''' </summary>
    Public Enum LogoSupportImageTypeVal
        ''' <summary>
        ''' OnlyBitmap (0) is what an unassigned field would read as. It is not the Initialize
        ''' default, since after New the property reads 2 (ALL).
        ''' </summary>
        OnlyBitmap
        BitmapAndJpeg
        ALL
        OnlyJpeg
        OnlyFullColorPng
        JpegAndPng
        'LogoForm の呼び名
        JpegSupport = OnlyBitmap
        ''' <summary>
        ''' Each alias shares a value with the member it names. Enum.ToString on 2 may therefore
        ''' return either ALL or PngAndGifSupport, so code should compare values, not names.
        ''' JpegAndPng (5) has no alias.
        ''' </summary>
        PngAndGifSupport = ALL
        Sf_f3Standard = OnlyJpeg
        PNGImage = OnlyFullColorPng
    End Enum

    ''' <summary>
    ''' Implicit values from 0 in declaration order, None = 0 through QuarterResolutionLimit = 6.
    ''' The same ordering rule applies as for LogoSupportImageTypeVal.
    ''' </summary>
    Public Enum LogoRestrictVal
        None
        OnlyPanelSize
        MultipleLimit
        MultipleLimit2
        ResolutionLimit
        ExternalDefine
        QuarterResolutionLimit
        ''' <summary>
        ''' Resolution32multiples is 2 and FontResolution32multiples is 3, the values of
        ''' MultipleLimit and MultipleLimit2. Because they come after every plain member, they do
        ''' not shift any implicit value.
        ''' </summary>
        Resolution32multiples = MultipleLimit
        FontResolution32multiples = MultipleLimit2
    End Enum

    ''' <summary>
    ''' None = 0 is the value Initialize sets.
    ''' </summary>
    Public Enum RunLengthEncodingTypeVal
        None
        Chopin
        ''' <summary>
        ''' Take1 equals Chopin, which is 1. A plain member added after Take1 would get 2, because
        ''' an implicit value is one more than the member directly above it.
        ''' </summary>
        Take1 = Chopin
    End Enum

    ''' <summary>
    ''' None = 0 is the value Initialize sets.
    ''' </summary>
    Public Enum LogoExtensionLimitVal
        None
        ''' <summary>
        ''' OnlyJSerialAndStandby is 1. Since LogoExtensionLimit stores a plain Integer, any value
        ''' other than 0 or 1 matches no member, and callers comparing against the enum will treat
        ''' it as neither.
        ''' </summary>
        OnlyJSerialAndStandby
    End Enum

End Class
