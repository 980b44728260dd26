''' <summary>
''' State of the projector on one link, as PJGetPjStatus and PJGetBaseModelType report it.
''' ProcessingStatus holds MainControlForm.PJ_PROC_STAT codes: 1 to 4 are the power-on phases
''' (protect, ignition, warm-up, running), 5 is cooling and 15 is power saving.
''' </summary>
Public Class ProjectorInfo

    Public Connect As Boolean
    Public ProcessingStatus As Byte
    Public SignalStatus As Byte
    Public InputSlot As Byte
    Public InputSource As Byte
    Public PictureMuteStatus As Byte
    Public SoundMuteStatus As Byte
    Public OSDMuteStatus As Byte
    Public FreezeStatus As Byte
    Public MdlBase As Byte
    Public MdlId As Byte
    Public MdlType As Byte
    Public MdlYear As Byte
    Public ConnectPjName As String
    Public LanConnect As String
    Public LanPort As String
    Public CommPort As Integer
    Public CommBaudRate As Integer   '{"115200","4800","9600","19200","38400"} の番号

    Public Sub New()
        Initialize()
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return Connect
        End Get
    End Property

    Public ReadOnly Property IsPowerOn() As Boolean
        Get
            ' Only the four power-on phases count: a status of 0 after Initialize, 5 (cooling) or
            ' 15 (power saving) gives False.
            Return ProcessingStatus >= 1 AndAlso ProcessingStatus <= 4
        End Get
    End Property

    Public ReadOnly Property IsLampCooling() As Boolean
        Get
            Return ProcessingStatus = 5
        End Get
    End Property

    Public ReadOnly Property IsPowerSaving() As Boolean
        Get
            Return ProcessingStatus = 15
        End Get
    End Property

    Public Function GetModelCode() As UInteger
        ' Same packing as ProfileManeger uses for ModelCode, so the result can be passed to
        ' GetProfileIndex; for example MdlBase 1, MdlId 2, MdlType 3 gives &H10203 = 66051.
        ' MdlYear is left out, and only GetProfileIndex2 compares it.
        Return (CUInt(MdlBase) << 16) + (CUInt(MdlId) << 8) + CUInt(MdlType)
    End Function

    ''' <summary>
    ''' Used by New and by Dispose, so a fresh object and a disposed one hold the same values.
    ''' </summary>
    Public Sub Initialize()
        Connect = False
        ProcessingStatus = 0
        SignalStatus = 255
        InputSlot = 0
        InputSource = 0
        PictureMuteStatus = 0
        SoundMuteStatus = 0
        OSDMuteStatus = 0
        FreezeStatus = 0
        MdlBase = 0
        MdlId = 0
        MdlType = 0
        MdlYear = 0
        ConnectPjName = Nothing
        LanConnect = Nothing
        LanPort = Nothing
        CommPort = 0
        CommBaudRate = 0
    End Sub

    ''' <summary>
    ''' Copies every field one by one; a new field must be added here and in Initialize, or Copy
    ''' leaves it at its old value.
    ''' </summary>
    Public Sub Copy(ByVal src As ProjectorInfo)
        Connect = src.Connect
        ProcessingStatus = src.ProcessingStatus
        SignalStatus = src.SignalStatus
        InputSlot = src.InputSlot
        InputSource = src.InputSource
        PictureMuteStatus = src.PictureMuteStatus
        SoundMuteStatus = src.SoundMuteStatus
        OSDMuteStatus = src.OSDMuteStatus
        FreezeStatus = src.FreezeStatus
        MdlBase = src.MdlBase
        MdlId = src.MdlId
        MdlType = src.MdlType
        MdlYear = src.MdlYear
        ConnectPjName = src.ConnectPjName
        LanConnect = src.LanConnect
        LanPort = src.LanPort
        CommPort = src.CommPort
        CommBaudRate = src.CommBaudRate
    End Sub

    ''' <summary>
    ''' Only resets the fields through Initialize; nothing else is released, and the object stays
    ''' usable afterwards.
    ''' </summary>
    Public Sub Dispose()
        Initialize()
    End Sub

End Class
