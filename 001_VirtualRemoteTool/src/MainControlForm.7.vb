Imports VirtualRemoteTool.ComFunc
Imports System.Net.Sockets
Imports System.Drawing.Printing
Imports VirtualRemoteTool.PjLibCtrl
Imports VirtualRemoteTool.CommonConst
Imports VirtualRemoteTool.MP2SerialCommand
Imports VirtualRemoteTool.StartWizardForm
Imports System.Drawing.Imaging

Partial Public Class MainControlForm
    Inherits System.Windows.Forms.Form

#Region "列挙体・デリゲード定義"
    'PJ処理状態
    Private Enum PJ_PROC_STAT As Integer
        ''' <summary>
        ''' Values run 0 to 6, then jump to 15 and 16. A code from 7 to 14 converted to this type
        ''' gets no named member.
        ''' </summary>
        STANDBY = 0
        PON_PROTECT = 1
        IGNITION = 2
        PON_RUNNING = 3
        RUNNING = 4
        COOLING = 5
        ERR_STANDBY = 6
        POWER_SAVING = 15
        NETWORK_STANDBY = 16
    End Enum

    '表示画面の種別
    Private Enum ViewFromValue As Integer
        ''' <summary>
        ''' Values run 0 to 8 with no gaps, one for each screen the form can show.
        ''' </summary>
        Remote = 0
        Toolbar = 1
        About = 2
        CommSetSerial = 3
        CommSetLan = 4
        Options = 5
        EditToolbar = 6
        Logo = 7
        LogoPasswordSettings = 8
    End Enum

    'Delegate定義
    'CatchVRTAction Delegate定義
    Delegate Sub VRTActionProcDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    'ChangeProjectorCondition Delegate定義
    Delegate Sub ChangeProjectorStatusDelegate(ByRef AppInf As AppControlInfo, ByRef pProfile As ProfileModel, ByRef e As UpdatePJStsReqEventArgs)
    'LinkageExecuteStep Delegate定義
    Delegate Sub ExecuteStepProcDelegate(ByVal e As ExecuteStepEventArgs)

    'BootupEffect実行要求のDelegate定義
    Delegate Sub LogoTransErrorEndReqDelegate()
    'TrayArea Menu更新処理要求のDelegate定義
    Delegate Sub ChangeTaskTrayMenuStatusDelegate(ByVal ActiveF As Boolean)

    ''' <summary>
    ''' Delegate for logo password status changes. The handler gets the state, a request code and an
    ''' update flag.
    ''' </summary>
    Delegate Sub ChangeLogoPasswordStatusDelegate(ByVal PasswordSts As Boolean, ByVal RequestCd As String, ByVal Update As Boolean)

    ''' <summary>
    ''' Delegate for switching the logo transfer state. LogoProcess is the new state passed to the
    ''' handler.
    ''' </summary>
    Delegate Sub ChangeLogoTransProcessDelegate(ByVal LogoProcess As Boolean)
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    '起動Wizard表示用Delegate定義
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－

    'WizardFormイメージファイル一覧の再表示要求のDelegate定義
    Delegate Sub WizardFrmImageFileRefreshDelegate(ByVal e As AppControlInfo)

    'Wizardページ遷移イベント処理要求のDelegate定義
    Delegate Sub WizardSelActionProcDelegate(ByVal e As WizardActionEventArgs)

    'Wizardページ表示要求のDelegate定義
    Delegate Sub ShowWizardDelegate(ByVal e As WizardControlInfo)

    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    '起動Wizard表示用Delegate宣言定義
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－

    '起動Wizard（全体制御用Delegate)の要求(LEADTransのｱｸｼｮﾝ発生から上記関数への処理ｹﾞｰﾄ)
    Delegate Sub PjSearchEventProcDelegate(ByVal IsConnect As Boolean)


#End Region

    Private Sub ShowWizardForm()
    End Sub

End Class
