' Declares one part of a Windows Forms form: menu items and an image list held as WithEvents
' fields, constants for timeouts, retry counts, bit masks and option codes, the events the form
' exposes to listeners, and the private fields that hold its collaborators and run-time flags. Two
' Winsock entry points are imported through P/Invoke so the class can start up and shut down the
' socket library itself. The Dispose override releases the designer's component container first
' and then hands off to the base Form.
Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these items through Handles clauses. Assigning a new item to
    ''' one of these fields detaches those handlers from the old item and attaches them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents mnuInput3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgCheckedIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuOptDevSelWinUSB As System.Windows.Forms.ToolStripMenuItem

    Private Const RETRY_WAIT_DDCCI As Integer = 1000       '1s No-Awnser
    Private Const RESEND_COUNT As Integer = 0
    Private Const RESEND_COUNT_DDCCI As Integer = 4

    ''' <summary>
    ''' &amp;H32 is 50, and the REMOTE_ value below, &amp;H190, is 400, so the remote case waits
    ''' eight times as long as the default.
    ''' </summary>
    Private Const DEF_DDCCI_WRITE_AFTER_WAIT As Integer = &H32 'DDC/CIウェイト時間デフォルト
    Private Const REMOTE_DDCCI_WRITE_AFTER_WAIT As Integer = &H190
    Private Const LOGO_TRANSPORT_POLLING_TIMEOUT = 30000
    Private Const LOGO_TRANSPORT_TIMEOUT As Integer = 20000
    Private Const LOGO_TRANSPORT_TIMEOUT_SIO As Integer = 30000


    'State
    Private Const STATE_RESET_ALL As Byte = &H0
    ''' <summary>
    ''' Each SET/RESET pair is a mask and its complement. OR with &amp;H1 turns on bit 0, and AND
    ''' with &amp;HFE turns off only bit 0, so &amp;H3 becomes &amp;H2. &amp;H2 and &amp;HFD do the
    ''' same for bit 1, STATE_RESET_ALL clears every bit at once, and all of these masks fit a Byte
    ''' such as the state field further down.
    ''' </summary>
    Private Const STATE_OPTION_SET As Byte = &H1
    Private Const STATE_OPTION_RESET As Byte = &HFE
    Private Const STATE_COMM_LAN_SET As Byte = &H2
    Private Const STATE_COMM_LAN_RESET As Byte = &HFD

    'Power State
    Private Const CD_POWERON As Int16 = &H2

    'OptionCd
    Private Const OPT_COMMLOGIC As Integer = &H0
    Private Const OPT_I2CFREQ As Integer = &H1
    Private Const OPT_I2CTOUT As Integer = &H2
    Private Const OPT_PREFER_VISTAAPI As Integer = &H4

    'Option Val
    Private Const I2CTOUT_7000 As Integer = 7000
    Private Const COMMLOGIC_MODE4 As Integer = &H4
    Private Const DEF_DDCCI_COMMLOGPATH As String = "ExampleCorp\Virtual Remote Tool"

    Private Const REMOTEKEYPROC_MODELCHECK_CYCLE As Integer = &H1

    'チェックALL
    Private Const ResolutionXMin As Integer = 16
    Private Const ResolutionYMin As Integer = 16

    'Chopin
    Private Const LOGO_BINDATA_HEADER_SIZE As Integer = 80
    Private Const LOGO_BINDATA_WRITE_TIMEOUT As Integer = 30000
    Private Const LOGO_UPDATEMODE_END_TIMEOUT As Integer = 10000

    ''' <summary>
    ''' Handlers must match the signature of each event's own delegate type. RaiseEvent on an event
    ''' with no handlers attached does nothing.
    ''' </summary>
    Public Event BeginsToExecuteStep As BeginsToExecuteStepDelegate
    Public Event WizardFrmImageFileRefresh As WizardFrmImageFileRefreshDelegate
    Public Event ChangeLogoTransProcess As ChangeLogoTransProcessDelegate
    Public Event ChangeProjectorStatus As ChangeProjectorStatusDelegate
    Public Event ChangeTaskTrayMenuStatus As ChangeTaskTrayMenuStatusDelegate
    Public Event ChangeLogoPasswordStatus As ChangeLogoPasswordStatusDelegate
    Public Event LogoTransErrorEndReq As LogoTransErrorEndReqDelegate

    Private m_FormManeger As FormManeger

    Private m_AppCtlInf As AppControlInfo  '作業アプリケーションの情報を収めた構造体（スキン・コメント・言語）
    Private m_CommSdk As PelviNexCtlIf        '通信クラス
    Private m_CommDevId As Integer         'PJ制御に使用するディバイスID
    Private m_LanguageCode As LanguageCodeTable '言語コード
    Private m_Resources As ResourceAccess  '資源アクセスクラス
    Private m_Profile As ProfileManeger    'プロファイルマネージャクラス
    Private m_WizardControlInfo As WizardControlInfo '設定ウィザードにて設定するパラメータ群

    Private m_Demo As Boolean        'デモモード
    Private m_Process As Boolean     '処理中フラグ
    Private m_LogoTrans As Boolean   'ロゴ転送中

    ''' <summary>
    ''' WSAStartup writes a WSADATA structure through the pointer it is given. This must point at
    ''' unmanaged memory large enough for that structure before the call is made.
    ''' </summary>
    Private m_wsaData As IntPtr

    Private m_PjSearch As PelviNexSearch

    Private m_InvExecuteStepProc As ExecuteStepProcDelegate
    Private m_InvWizardShow As WizardForm.WizardShowDelegate
    Private m_InvWizardSelActionProc As WizardSelActionProcDelegate
    Private m_InvVRTActionProcProc As VRTActionProcDelegate
    Private m_InvPjSearchEventProc As PjSearchEventProcDelegate

    Private m_WorkAppOption As OptionData
    Private m_StateTransition As Byte '多重起動状態遷移
    Private m_I2CFreq As Integer
    Private m_I2CTOut As Integer

    Private m_CommLogic As Integer 'DDC/CIロジック（-1=自動、起動時にコマンドラインから）
    Private m_CommLog As Boolean  '通信ログを取るか（横着）
    Private m_PasswordStatus As Boolean   'ロゴ転送用パスワードステータス
    Private m_RequestCode As String       '認証コード（暗号化前パスワード）

    Private m_ChopinMaxLogoSize As Integer

    Private m_RemoteKeySendLastTime As Date

    ''' <summary>
    ''' The requested version packs the major number in the low byte and the minor number in the
    ''' high byte, so version 2.2 is &amp;H202. A return of zero means success, and each successful
    ''' WSAStartup needs a matching WSACleanup.
    ''' </summary>
    Private Declare Auto Function WSAStartup Lib "Ws2_32.DLL" (ByVal wVersionRequested As Short, ByVal lpWSAData As IntPtr) As Integer
    Private Declare Auto Function WSACleanup Lib "Ws2_32.DLL" () As Integer

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The components field stays Nothing if the designer created no
            ' components, which is why it is checked.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
