' Holds the application's shared control state: the option data, one ProjectorInfo per connection
' type indexed by DeviceSetting.DeviceType, the selected input terminal and language, and
' per-language tables of input terminal names and six procedure-step image file names.
' AssistSettingInit fills those tables with English defaults, replaces the current language's
' images with any language-coded files found on disk, and then copies the current language's row
' into ImageProcedure and InputTerminalName. Copy transfers all of this state from another
' instance into the objects and arrays this instance already owns. The Get/Init helpers route
' through AppOption.Device.Device so callers act on the currently selected connection, and
' GetConnectionMethod turns one entry's connection state into a display string built from resource
' strings.
Imports System.Runtime.InteropServices
Imports VirtualRemoteTool.GlobalDefine

Public Class AppControlInfo

    ''' <summary>
    ''' PROCEDURE_MAX is an upper bound, not a count: arrays declared with it hold 6 entries, 0 to
    ''' 5, one for each ProcedureStep value Step1 to Step6.
    ''' </summary>
    Public Const PROCEDURE_MAX As Integer = 5

    Public Enum ProcedureStep
        Step1 = 0
        Step2
        Step3
        Step4
        Step5
        Step6
    End Enum
    ' ------------------------------------------------------------------------------------------
    '  パワーオン完了待ち最大時間(秒単位)
    ' ------------------------------------------------------------------------------------------
    Public Const ASSIST_POWERON_PROC_TIMEOUT As Integer = 180
    ' ------------------------------------------------------------------------------------------
    '  パワーオン完了待ちチェック間隔時間(秒単位)
    ' ------------------------------------------------------------------------------------------
    Public Const ASSIST_POWERON_END_CHECKCYCLE As Integer = 2
    ' ------------------------------------------------------------------------------------------
    '  入力切替反映待ち最大時間(秒単位)
    ' ------------------------------------------------------------------------------------------
    Public Const ASSIST_INPUTSWITCH_CHANGE_PROC_TIMEOUT As Integer = 5

    ' ステップ内リトライ回数
    Public Const ASSIST_STEP_LOOP_MAX As Integer = 1
    ' ステップ内リトライ間のウェイト時間
    Public Const ASSIST_STEP_LOOP_WAITTIME As Integer = 1

    ' PictureMuteチェックリトライ回数
    Public Const ASSIST_PICTURE_MUTE_LOOP_MAX As Integer = 2

    ' ------------------------------------------------------------------------------------------
    '  現在の機器設定情報についてのデータ構造を保持するクラス
    ' ------------------------------------------------------------------------------------------

    Private Const DEF_INPUTTERMINALNAME As String = "COMPUTER1"
    ''' <summary>
    ''' Used only for the Japanese row of InputTerminalNameList; every other language row gets
    ''' DEF_INPUTTERMINALNAME.
    ''' </summary>
    Private Const DEF_INPUTTERMINALNAME_JPN As String = "コンピューター１"
    ''' <summary>
    ''' These English-suffixed names are the defaults for every language row; AssistSettingInit
    ''' replaces only the current language's entries, and only with files that exist.
    ''' </summary>
    Private Const DEF_IMAGEPROCEDURE1 As String = "VRT_Step1_E.png"
    Private Const DEF_IMAGEPROCEDURE2 As String = "VRT_Step2_E.png"
    Private Const DEF_IMAGEPROCEDURE3 As String = "VRT_Step3_E.png"
    Private Const DEF_IMAGEPROCEDURE4 As String = "VRT_Step4_E.png"
    Private Const DEF_IMAGEPROCEDURE5 As String = "VRT_Step5_E.png"
    Private Const DEF_IMAGEPROCEDURE6 As String = "VRT_Step6_E.png"

    Private m_AppOption As OptionData
    Private m_PJInf() As ProjectorInfo  ' 0:None 1:Serial 2:Lan 3:DDC/CI
    Private m_Resources As ResourceAccess = Nothing

    Public Property AppOption() As OptionData
        Get
            Return (m_AppOption)
        End Get
        Set(ByVal value As OptionData)
            m_AppOption = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the array itself, so a caller that changes its elements changes this instance's
    ''' state.
    ''' </summary>
    Public ReadOnly Property PJInf() As ProjectorInfo()
        Get
            Return (m_PJInf)
        End Get
    End Property

    ' 入力切替のアシストのときのみ選択しているコンピュータ入力端子、
    ' それ以外は常にCOMPUTER1: Constant ----------------------
    Private m_InputTerminal As Integer
    Public Property InputTerminal() As Integer
        Get
            Return (m_InputTerminal)
        End Get
        Set(ByVal value As Integer)
            m_InputTerminal = value
        End Set
    End Property
    Private m_InputTerminalName As String
    Public Property InputTerminalName() As String
        Get
            Return (m_InputTerminalName)
        End Get
        Set(ByVal value As String)
            m_InputTerminalName = value
        End Set
    End Property

    ' 言語別デフォルト設定 --------------------------------------
    Private m_Language As LanguageCodeTable.LANGUAGE_CODE
    Public Property CurrentLanguage() As LanguageCodeTable.LANGUAGE_CODE
        Get
            Return (m_Language)
        End Get
        Set(ByVal value As LanguageCodeTable.LANGUAGE_CODE)
            m_Language = value
        End Set
    End Property

    ' 表示画像の付替え記録保持用 ---------------------------------
    Private m_ImageProcedure(PROCEDURE_MAX) As String
    ''' <summary>
    ''' One entry per language code 0 to 10, read with CurrentLanguage as the index.
    ''' </summary>
    Private m_InputTerminalNameList(10) As String
    ''' <summary>
    ''' Rows are language codes 0 to 10 and columns are the six procedure steps; for example,
    ''' (CurrentLanguage, 2) is the image for Step3.
    ''' </summary>
    Private m_ImageProcedureList(10, PROCEDURE_MAX) As String

    ''' <summary>
    ''' The setters replace whole arrays, while Copy and AssistSettingInit write fixed indices, so a
    ''' replacement array must keep at least the declared dimensions.
    ''' </summary>
    Public Property ImageProcedure() As String()
        Get
            Return (m_ImageProcedure)
        End Get
        Set(ByVal value As String())
            m_ImageProcedure = value
        End Set
    End Property

    Public Property InputTerminalNameList() As String()
        Get
            Return (m_InputTerminalNameList)
        End Get
        Set(ByVal value As String())
            m_InputTerminalNameList = value
        End Set
    End Property

    Public Property ImageProcedureList() As String(,)
        Get
            Return (m_ImageProcedureList)
        End Get
        Set(ByVal value As String(,))
            m_ImageProcedureList = value
        End Set
    End Property

    ''' <summary>
    ''' Every PJInf slot is created here, so GetPjInfo, InitPjInfo and Copy can call members on
    ''' PJInf(0) to PJInf(5) without null checks; the ResourceAccess supplies the strings used by
    ''' GetConnectionMethod.
    ''' </summary>
    Public Sub New()

        m_Resources = New ResourceAccess("VirtualRemoteTool")
        m_AppOption = New OptionData
        ReDim m_PJInf(5)
        m_PJInf(0) = New ProjectorInfo
        m_PJInf(1) = New ProjectorInfo
        m_PJInf(2) = New ProjectorInfo
        m_PJInf(3) = New ProjectorInfo
        m_PJInf(4) = New ProjectorInfo
        m_PJInf(5) = New ProjectorInfo
    End Sub

    ''' <summary>
    ''' Calls Copy on this instance's own AppOption and ProjectorInfo objects and copies array
    ''' elements one by one, so Me keeps its own object and array references instead of taking
    ''' Original's.
    ''' </summary>
    Public Sub Copy(ByVal Original As AppControlInfo)
        AppOption.Copy(Original.AppOption)
        PJInf(0).Copy(Original.PJInf(0))
        PJInf(1).Copy(Original.PJInf(1))
        PJInf(2).Copy(Original.PJInf(2))
        PJInf(3).Copy(Original.PJInf(3))
        PJInf(4).Copy(Original.PJInf(4))
        PJInf(5).Copy(Original.PJInf(5))
        Me.InputTerminal = Original.InputTerminal
        Me.InputTerminalName = Original.InputTerminalName
        Me.CurrentLanguage = Original.CurrentLanguage
        ' The bounds 10 and 5 match the array declarations; the arrays of both instances must have
        ' at least 11 rows and 6 columns.
        For i As Integer = 0 To 10
            Me.InputTerminalNameList(i) = Original.InputTerminalNameList(i)
            Me.ImageProcedureList(i, 0) = Original.ImageProcedureList(i, 0)
            Me.ImageProcedureList(i, 1) = Original.ImageProcedureList(i, 1)
            Me.ImageProcedureList(i, 2) = Original.ImageProcedureList(i, 2)
            Me.ImageProcedureList(i, 3) = Original.ImageProcedureList(i, 3)
            Me.ImageProcedureList(i, 4) = Original.ImageProcedureList(i, 4)
            Me.ImageProcedureList(i, 5) = Original.ImageProcedureList(i, 5)
        Next i
        Me.ImageProcedure(0) = Original.ImageProcedure(0)
        Me.ImageProcedure(1) = Original.ImageProcedure(1)
        Me.ImageProcedure(2) = Original.ImageProcedure(2)
        Me.ImageProcedure(3) = Original.ImageProcedure(3)
        Me.ImageProcedure(4) = Original.ImageProcedure(4)
        Me.ImageProcedure(5) = Original.ImageProcedure(5)
    End Sub

    ''' <summary>
    ''' Order matters: defaults are set first, then on-disk overrides for the current language, then
    ''' the current row is copied into ImageProcedure and InputTerminalName; copying the row before
    ''' the override would leave the defaults showing.
    ''' </summary>
    Public Sub AssistSettingInit(ByVal LangCodeTbl As LanguageCodeTable)
        Dim ImageFile() As String

        ' 入力端子名全てを初期化 ----------------------------------
        For i As Integer = 0 To 10
            Me.InputTerminalNameList(i) = DEF_INPUTTERMINALNAME
            Me.ImageProcedureList(i, 0) = DEF_IMAGEPROCEDURE1
            Me.ImageProcedureList(i, 1) = DEF_IMAGEPROCEDURE2
            Me.ImageProcedureList(i, 2) = DEF_IMAGEPROCEDURE3
            Me.ImageProcedureList(i, 3) = DEF_IMAGEPROCEDURE4
            Me.ImageProcedureList(i, 4) = DEF_IMAGEPROCEDURE5
            Me.ImageProcedureList(i, 5) = DEF_IMAGEPROCEDURE6
        Next i
        ' LC_JAPANESE is used as an array index here, so its value must lie within 0 to 10.
        Me.InputTerminalNameList(LanguageCodeTable.LANGUAGE_CODE.LC_JAPANESE) = DEF_INPUTTERMINALNAME_JPN

        ' イメージファイル名を直接セットした場合 -------------------
        ImageFile = Me.GetImageProcedureNameList(LangCodeTbl)
        For i As Integer = 0 To PROCEDURE_MAX
            If System.IO.File.Exists(ImageFile(i)) Then
                ' The row is chosen by Me.CurrentLanguage, while the file names come from
                ' LangCodeTbl.CurrentLanguageCode, so both should name the same language before
                ' this method is called.
                Me.ImageProcedureList(Me.CurrentLanguage, i) = ImageFile(i)
            End If
        Next i

        ' 手順画像セットを現在の言語のデフォルトに変更 --------------
        Me.ImageProcedure(0) = Me.ImageProcedureList(Me.CurrentLanguage, 0)
        Me.ImageProcedure(1) = Me.ImageProcedureList(Me.CurrentLanguage, 1)
        Me.ImageProcedure(2) = Me.ImageProcedureList(Me.CurrentLanguage, 2)
        Me.ImageProcedure(3) = Me.ImageProcedureList(Me.CurrentLanguage, 3)
        Me.ImageProcedure(4) = Me.ImageProcedureList(Me.CurrentLanguage, 4)
        Me.ImageProcedure(5) = Me.ImageProcedureList(Me.CurrentLanguage, 5)

        ' 入力端子名を、現在の言語のデフォルトに変更 ----------------
        Me.InputTerminal = DeviceSetting.InputTerminal.Computer1
        Me.InputTerminalName = Me.InputTerminalNameList(Me.CurrentLanguage)
    End Sub


    ''' <summary>
    ''' Builds the six names VRT_Step1_x.PNG to VRT_Step6_x.PNG, where x is "J" for Japanese, "E"
    ''' for English, and otherwise whatever GetArgLanguageCodeString returns for the current
    ''' language code.
    ''' </summary>
    Private Function GetImageProcedureNameList( _
        ByVal LangCodeTbl As LanguageCodeTable) As String()
        Dim CodeStr As String
        Dim ImageFile(PROCEDURE_MAX) As String

        CodeStr = LangCodeTbl.GetArgLanguageCodeString _
            (LangCodeTbl.CurrentLanguageCode)
        If (LangCodeTbl.CurrentLanguageCode = LanguageCodeTable.LANGUAGE_CODE.LC_JAPANESE) Then
            CodeStr = "J"
        ElseIf (LangCodeTbl.CurrentLanguageCode = LanguageCodeTable.LANGUAGE_CODE.LC_ENGLISH) Then
            CodeStr = "E"
        End If

        ImageFile(0) = String.Format("VRT_Step{0}_{1}.PNG", 1, CodeStr)
        ImageFile(1) = String.Format("VRT_Step{0}_{1}.PNG", 2, CodeStr)
        ImageFile(2) = String.Format("VRT_Step{0}_{1}.PNG", 3, CodeStr)
        ImageFile(3) = String.Format("VRT_Step{0}_{1}.PNG", 4, CodeStr)
        ImageFile(4) = String.Format("VRT_Step{0}_{1}.PNG", 5, CodeStr)
        ImageFile(5) = String.Format("VRT_Step{0}_{1}.PNG", 6, CodeStr)

        GetImageProcedureNameList = ImageFile
    End Function

    Public Function GetCurrentDeviceType() As DeviceSetting.DeviceType
        ' Reads the selected connection type from the option data; the other Current* helpers pass
        ' this same value on.
        GetCurrentDeviceType = AppOption.Device.Device
    End Function

    Public Function GetCurrentPjInfo() As ProjectorInfo
        GetCurrentPjInfo = GetPjInfo(AppOption.Device.Device)
    End Function
    ''' <summary>
    ''' The device type is used directly as the PJInf index, so a value outside 0 to 5 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function GetPjInfo(ByVal dev As DeviceSetting.DeviceType) As ProjectorInfo
        GetPjInfo = PJInf(dev)
    End Function

    ''' <summary>
    ''' Only these four device types are reset; any other PJInf slot keeps its state.
    ''' </summary>
    Public Sub InitAllPjInfo()
        InitPjInfo(DeviceSetting.DeviceType.Serial)
        InitPjInfo(DeviceSetting.DeviceType.Lan)
        InitPjInfo(DeviceSetting.DeviceType.DdcCi)
        InitPjInfo(DeviceSetting.DeviceType.WinUSB)
    End Sub

    Public Sub InitCurrentPjInfo()
        InitPjInfo(AppOption.Device.Device)
    End Sub
    Public Sub InitPjInfo(ByVal dev As DeviceSetting.DeviceType)
        PJInf(dev).Initialize()
    End Sub


    Public Function GetCurrentConnectionMethod() As String
        Return (GetConnectionMethod(AppOption.Device.Device))
    End Function
    ''' <summary>
    ''' Builds "&lt;ConnectPjName&gt;&lt;Colon&gt;&lt;detail&gt;", where detail is the serial text
    ''' plus the COM port, the VGA cable text, the LAN connection string or the USB text. When the
    ''' device is not connected, the result is the UnConnected text alone, without the projector
    ''' name. Any other device type returns Nothing.
    ''' </summary>
    Public Function GetConnectionMethod(ByVal dev As DeviceSetting.DeviceType) As String
        Dim Str As String

        ' The prefix is built before the connection check and is discarded in the not-connected
        ' branches.
        Str = PJInf(dev).ConnectPjName & m_Resources.GetString("Colon") ' ":" 
        If dev = DeviceSetting.DeviceType.Serial Then
            If PJInf(dev).IsConnected Then
                Str = Str & m_Resources.GetString("SerialComm") & PJInf(dev).CommPort.ToString

            Else
                Str = m_Resources.GetString("UnConnected")
            End If
        ElseIf dev = DeviceSetting.DeviceType.DdcCi Then
            If PJInf(dev).IsConnected Then
                Str = Str & m_Resources.GetString("VGASignalCable")
            Else
                Str = m_Resources.GetString("UnConnected")
            End If
        ElseIf dev = DeviceSetting.DeviceType.Lan Then
            If PJInf(dev).IsConnected Then
                Str = Str & PJInf(dev).LanConnect
            Else
                Str = m_Resources.GetString("UnConnected")
            End If
        ElseIf dev = DeviceSetting.DeviceType.WinUSB Then
            If PJInf(dev).IsConnected Then
                Str = Str & m_Resources.GetString("USB")
            Else
                Str = m_Resources.GetString("UnConnected")
            End If
        Else
            Str = Nothing
        End If

        GetConnectionMethod = Str
    End Function
End Class
