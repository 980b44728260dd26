' Gathers the five settings objects (external control, application options, device, window
' positions and logo history) behind one object. Both constructors create fresh default
' sub-objects. The copy constructor then calls Copy, which moves every value field by field from
' Original into those sub-objects. Copy reads Original and each of its sub-objects without null
' checks, so all of them must be set. A field added to any settings class is carried over only if
' a matching line is added to Copy.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* OptionData
'* OptionData とは    ：Virtual Remote Toolの ｵﾌﾟｼｮﾝ情報を管理する クラス
'*                      外部オートメーションクラスを含む
'*
'****************************************************************************************************************

Public Class OptionData

#Region "宣言 - 変数"
    '外部オートメーション
    Private m_Assist As AssistSetting

    'アプリケーションオプション
    Private m_Option As OptionSetting

    'デバイス(通信設定)等オプション
    Private m_Device As DeviceSetting

    '位置情報
    Private m_Position As PositionSetting

    'ロゴ選択履歴
    Private m_Hist As HistSetting
#End Region

#Region "プロパティ"

    '外部オートメーション
    Public Property Assist() As AssistSetting
        Get
            Assist = m_Assist
        End Get
        Set(ByVal value As AssistSetting)
            ' Accepts any object, including Nothing. Copy later reads through this property with
            ' no check.
            m_Assist = value
        End Set
    End Property

    'アプリケーションオプション
    Public Property AppOption() As OptionSetting
        Get
            AppOption = m_Option
        End Get
        Set(ByVal value As OptionSetting)
            m_Option = value
        End Set
    End Property

    'デバイス(通信設定)等オプション
    Public Property Device() As DeviceSetting
        Get
            Device = m_Device
        End Get
        Set(ByVal value As DeviceSetting)
            m_Device = value
        End Set
    End Property

    '位置情報
    Public Property Position() As PositionSetting
        Get
            Position = m_Position
        End Get
        Set(ByVal value As PositionSetting)
            m_Position = value
        End Set
    End Property

    'ロゴ選択履歴
    Public Property Hist() As HistSetting
        Get
            Hist = m_Hist
        End Get
        Set(ByVal value As HistSetting)
            m_Hist = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Each sub-object starts with its own constructor defaults.
    ''' </summary>
    Public Sub New()
        m_Assist = New AssistSetting()
        m_Option = New OptionSetting()
        m_Device = New DeviceSetting()
        m_Position = New PositionSetting
        m_Hist = New HistSetting()
    End Sub

    ''' <summary>
    ''' Builds default sub-objects first so that Copy has separate target objects to write into
    ''' rather than sharing Original's.
    ''' </summary>
    Public Sub New(ByVal Original As OptionData)

        m_Assist = New AssistSetting()
        m_Option = New OptionSetting()
        m_Device = New DeviceSetting()
        m_Position = New PositionSetting
        m_Hist = New HistSetting()

        Me.Copy(Original)

    End Sub

    ''' <summary>
    ''' Overwrites every field of Me's existing sub-objects with Original's values. The sub-object
    ''' references themselves are kept, and only Hist.LogoSel gets a new array.
    ''' </summary>
    Public Sub Copy(ByVal Original As OptionData)
        Dim loop1 As Integer

        '外部オートメーション
        Me.Assist.ControlNo = Original.Assist.ControlNo
        Me.Assist.PowerOnAfterWait = Original.Assist.PowerOnAfterWait
        Me.Assist.InputSwitchChangeAfterWait = Original.Assist.InputSwitchChangeAfterWait
        Me.Assist.OutputSwitchKey = Original.Assist.OutputSwitchKey
        Me.Assist.LeftPosition = Original.Assist.LeftPosition
        Me.Assist.TopPosition = Original.Assist.TopPosition

        'オプション
        Me.AppOption.ZOder = Original.AppOption.ZOder
        Me.AppOption.Button = Original.AppOption.Button
        Me.AppOption.Skin = Original.AppOption.Skin
        Me.AppOption.UseAssist = Original.AppOption.UseAssist
        'Toolbar
        Me.AppOption.ToolbarItemOff = Original.AppOption.ToolbarItemOff

        '通信設定
        Me.Device.Device = Original.Device.Device
        Me.Device.CommPort = Original.Device.CommPort
        Me.Device.LanType = Original.Device.LanType
        Me.Device.LanIpAddress = Original.Device.LanIpAddress
        Me.Device.LanHost = Original.Device.LanHost
        Me.Device.LanPort = Original.Device.LanPort
        Me.Device.DdcCi = Original.Device.DdcCi
        Me.Device.DdcCiCommLogic = Original.Device.DdcCiCommLogic
        Me.Device.WinUSB = Original.Device.WinUSB

        '位置情報
        Me.Position.ToolBarLeft = Original.Position.ToolBarLeft
        Me.Position.ToolBarTop = Original.Position.ToolBarTop
        Me.Position.RemoteLeft = Original.Position.RemoteLeft
        Me.Position.RemoteTop = Original.Position.RemoteTop
        Me.Position.MainLeft = Original.Position.MainLeft
        Me.Position.MainTop = Original.Position.MainTop

        'ロゴ選択履歴
        Me.Hist.LogoSelCnt = Original.Hist.LogoSelCnt

        ' A new array, so changing a slot in this copy does not change Original's slots.
        ' Original's array must have at least ten elements.
        Me.Hist.LogoSel = New String(HistSetting.LOGO_SEL_HIST_MAX - 1) {}
        For loop1 = 0 To (HistSetting.LOGO_SEL_HIST_MAX - 1)
            Me.Hist.LogoSel(loop1) = Original.Hist.LogoSel(loop1)
        Next loop1
        Me.Hist.LogoFileOpenPath = Original.Hist.LogoFileOpenPath

    End Sub

End Class
