''' <summary>
''' Project-wide result codes and constants that the control code uses unqualified.
''' Any result of 0 or more is success, as PelviNexCtlIf reports it.
''' </summary>
Public Module GlobalDefine

    Public Const PJCOM_SUCCESS As Integer = 0
    Public Const PJCOM_ERR_OPEN_CANCEL As Integer = -20
    Public Const PJCOM_ERR_UNSELECTABLE_MODE As Integer = -21
    Public Const PJCOM_ERR_ABORT_RESTRICTION As Integer = -22

    Public Const OK As Integer = 1
    Public Const OK_NO As Integer = 0
    Public Const NG As Integer = -1
    Public Const INVALID_DATA As Integer = -1

    'PJCommDevSetAckTimeoutAndReSendCount の対象
    Public Const PJCOMM_DEV_FOR_PJCOMM As Integer = 0
    Public Const PJCOMM_DEV_FOR_DATA_LINK As Integer = 1
    Public Const COMM_DEV_ACK_TIMEOUT_MS_MAX As Integer = 30000

    Public Const PJCC_OPT__LOGO_PASSWORD As Integer = 1

    'ロゴ制御タイプ (LogoForm.LogoControlTypeVal と同じ並び)
    Public Const PJCC_GL_KIND_GDT As Integer = 0
    Public Const PJCC_GL_KIND_TM16 As Integer = 1
    Public Const PJCC_GL_KIND_TM32 As Integer = 2
    Public Const PJCC_GL_KIND_STD As Integer = 3
    Public Const PJCC_GL_KIND_IMG As Integer = 4
    Public Const PJCC_GL_KIND_HRU As Integer = 5
    Public Const PJCC_GL_KIND_IMG_GAMMA As Integer = 6
    Public Const PJCC_GL_KIND_OTHER As Integer = 7

End Module

Public NotInheritable Class ErrorCodeTable
    Public Const Success As Integer = 0

    Public NotInheritable Class Execute
        Public Const WIthoutExecute As Integer = -200
        Public Const DoNotSupport As Integer = -201
        Public Const Unfunctional As Integer = -202
        Public Const Invalid As Integer = -203
    End Class

    Public NotInheritable Class Param
        Public Const Func As Integer = -300
    End Class

    Public NotInheritable Class Logo
        Public Const NotAgreement As Integer = -400
    End Class
End Class

Public Enum PowerStatus
    Off = 0
    [On] = 1
End Enum

Public Enum FreezeStatus
    Off = 0
    [On] = 1
End Enum

''' <summary>
''' The PJ_PROC_STAT codes that the demo writes.
''' </summary>
Public Enum ProcessingStatus
    Standby = 0
    WarmingUpPower = 3
End Enum

Public Enum SignalStatus
    Unknown = 255
End Enum

Public Enum ModelId
    NV9 = 9
End Enum

Public Enum CommStateCode
    Busy = &H7FFFFFFF
End Enum

''' <summary>
''' 0:File名 1:Dir名 2:ルート 3:拡張子名 (CommonLib.ParsePath)
''' </summary>
Public Enum ParseType As Short
    NAME = 0
    DIR = 1
    ROOT = 2
    EXT = 3
End Enum

''' <summary>
''' File format codes of the imaging control.
''' </summary>
Public Enum LEAD_FORMAT As Short
    FORMAT_GIF = 2
    FORMAT_BMP = 6
    FORMAT_JPEG = 10
    FORMAT_PNG = 75
End Enum

''' <summary>
''' ProfileFunctions.LogoRestrict values of the resolution checks.
''' </summary>
Public Enum LogoRestrictType
    Include = ProfileFunctions.LogoRestrictVal.OnlyPanelSize
    ExcludeRange = ProfileFunctions.LogoRestrictVal.ResolutionLimit
    ExcludeRangeExceptResolution = ProfileFunctions.LogoRestrictVal.QuarterResolutionLimit
End Enum
