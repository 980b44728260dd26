Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class VirtualRemoteTool
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VirtualRemoteTool.VirtualRemoteTool", GetType(VirtualRemoteTool).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property ChangeImageFormatAndTrans() As String
            Get
                Return ResourceManager.GetString("ChangeImageFormatAndTrans", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Colon() As String
            Get
                Return ResourceManager.GetString("Colon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR2() As String
            Get
                Return ResourceManager.GetString("COMM_ERR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR21() As String
            Get
                Return ResourceManager.GetString("COMM_ERR21", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR22() As String
            Get
                Return ResourceManager.GetString("COMM_ERR22", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR23() As String
            Get
                Return ResourceManager.GetString("COMM_ERR23", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR24() As String
            Get
                Return ResourceManager.GetString("COMM_ERR24", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR25() As String
            Get
                Return ResourceManager.GetString("COMM_ERR25", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR26() As String
            Get
                Return ResourceManager.GetString("COMM_ERR26", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR3() As String
            Get
                Return ResourceManager.GetString("COMM_ERR3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR31() As String
            Get
                Return ResourceManager.GetString("COMM_ERR31", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR38() As String
            Get
                Return ResourceManager.GetString("COMM_ERR38", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR5() As String
            Get
                Return ResourceManager.GetString("COMM_ERR5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property COMM_ERR6() As String
            Get
                Return ResourceManager.GetString("COMM_ERR6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommErrReceive() As String
            Get
                Return ResourceManager.GetString("CommErrReceive", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommErrTrans() As String
            Get
                Return ResourceManager.GetString("CommErrTrans", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonAppName() As String
            Get
                Return ResourceManager.GetString("CommonAppName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonCommErr() As String
            Get
                Return ResourceManager.GetString("CommonCommErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonErrCode() As String
            Get
                Return ResourceManager.GetString("CommonErrCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonErrCodeDetails() As String
            Get
                Return ResourceManager.GetString("CommonErrCodeDetails", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonFontName() As String
            Get
                Return ResourceManager.GetString("CommonFontName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonFontSize() As String
            Get
                Return ResourceManager.GetString("CommonFontSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonFontSizeBig() As String
            Get
                Return ResourceManager.GetString("CommonFontSizeBig", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CommonProfileErr() As String
            Get
                Return ResourceManager.GetString("CommonProfileErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CopyrightYear() As String
            Get
                Return ResourceManager.GetString("CopyrightYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal01H() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal01H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal02H() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal02H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal06H() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal06H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal0BH() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal0BH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal12H() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal12H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal1AH() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal1AH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal1FH() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal1FH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DefaultInputTerminal20H() As String
            Get
                Return ResourceManager.GetString("DefaultInputTerminal20H", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DEV_WIN7() As String
            Get
                Return ResourceManager.GetString("DEV_WIN7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingMsgErrorHostNameMessage() As String
            Get
                Return ResourceManager.GetString("EditSettingMsgErrorHostNameMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingMsgErrorInputMessage() As String
            Get
                Return ResourceManager.GetString("EditSettingMsgErrorInputMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingMsgErrorIPAddressMessage() As String
            Get
                Return ResourceManager.GetString("EditSettingMsgErrorIPAddressMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingMsgErrorPortMessage() As String
            Get
                Return ResourceManager.GetString("EditSettingMsgErrorPortMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingMsgErrorSerialPortMessage() As String
            Get
                Return ResourceManager.GetString("EditSettingMsgErrorSerialPortMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingPortListStatusAvailable() As String
            Get
                Return ResourceManager.GetString("EditSettingPortListStatusAvailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingPortListStatusNotInstalled() As String
            Get
                Return ResourceManager.GetString("EditSettingPortListStatusNotInstalled", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EditSettingPortListStatusUsed() As String
            Get
                Return ResourceManager.GetString("EditSettingPortListStatusUsed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgCapacityShortage() As String
            Get
                Return ResourceManager.GetString("ErrMsgCapacityShortage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgDisplaySwitchError() As String
            Get
                Return ResourceManager.GetString("ErrMsgDisplaySwitchError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgFailedConnection() As String
            Get
                Return ResourceManager.GetString("ErrMsgFailedConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgFunctionIsNotAvailable() As String
            Get
                Return ResourceManager.GetString("ErrMsgFunctionIsNotAvailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgLanAutoSerach() As String
            Get
                Return ResourceManager.GetString("ErrMsgLanAutoSerach", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgProjectorPowerOn() As String
            Get
                Return ResourceManager.GetString("ErrMsgProjectorPowerOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgResolutionMatch() As String
            Get
                Return ResourceManager.GetString("ErrMsgResolutionMatch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrMsgResolutionOutOfRange() As String
            Get
                Return ResourceManager.GetString("ErrMsgResolutionOutOfRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ACPowerOnMsg() As String
            Get
                Return ResourceManager.GetString("LOGO_ACPowerOnMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR1() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR12() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR12", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR13() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR13", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR15() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR15", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR16() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR16", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR17() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR17", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR2() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR3() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR4() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR6() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR7() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR8() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ERR9() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR9", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ErrorMaxSizeChgMsg() As String
            Get
                Return ResourceManager.GetString("LOGO_ErrorMaxSizeChgMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ErrorRetryMsg() As String
            Get
                Return ResourceManager.GetString("LOGO_ErrorRetryMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_JPG_PNG_FILTER() As String
            Get
                Return ResourceManager.GetString("LOGO_JPG_PNG_FILTER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_ONLY_PNG_FILTER() As String
            Get
                Return ResourceManager.GetString("LOGO_ONLY_PNG_FILTER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_OnlyFullcolorPNGImageMsg() As String
            Get
                Return ResourceManager.GetString("LOGO_OnlyFullcolorPNGImageMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_TurnOffMsg() As String
            Get
                Return ResourceManager.GetString("LOGO_TurnOffMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN17() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN17", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN28() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN28", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN30() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN30", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN31() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN31", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN32() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN32", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN33() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN33", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN34() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN34", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN35() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN35", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN36() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN36", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN37() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN37", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN38() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN38", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN39() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN39", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN4() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN40() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN40", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN41() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN41", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN42() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN42", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN43() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN43", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN44() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN44", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN45() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN45", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN46() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN46", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN47() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN47", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN48() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN48", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN49() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN49", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN5() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN50() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN50", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN51() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN51", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN52() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN52", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN53() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN53", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN54() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN54", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN55() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN55", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN56() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN56", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN57() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN57", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN58() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN58", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN59() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN59", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN6() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN60() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN60", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN61() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN61", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN62() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN62", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN63() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN63", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN64() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN64", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LOGO_WIN66() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN66", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgErrorAppExceptionError() As String
            Get
                Return ResourceManager.GetString("MsgErrorAppExceptionError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgErrorNoConnection() As String
            Get
                Return ResourceManager.GetString("MsgErrorNoConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgErrorNotSupportSelectDevice() As String
            Get
                Return ResourceManager.GetString("MsgErrorNotSupportSelectDevice", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgLogoBmpFormatNotSupport() As String
            Get
                Return ResourceManager.GetString("MsgLogoBmpFormatNotSupport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgPasswordDelete() As String
            Get
                Return ResourceManager.GetString("MsgPasswordDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgPasswordRegistered() As String
            Get
                Return ResourceManager.GetString("MsgPasswordRegistered", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgSelectLanguage() As String
            Get
                Return ResourceManager.GetString("MsgSelectLanguage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NotSupportTransferFormatLogoImage() As String
            Get
                Return ResourceManager.GetString("NotSupportTransferFormatLogoImage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_9015() As String
            Get
                Return ResourceManager.GetString("OTHER_9015", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_9016() As String
            Get
                Return ResourceManager.GetString("OTHER_9016", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_9017() As String
            Get
                Return ResourceManager.GetString("OTHER_9017", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_DEF_MODE() As String
            Get
                Return ResourceManager.GetString("OTHER_DEF_MODE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_ERR10() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OTHER_ERR9() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR9", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PleaseWaitMsg() As String
            Get
                Return ResourceManager.GetString("PleaseWaitMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_ASPECT() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_ASPECT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_AUTOADJ() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_AUTOADJ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_AVMUTE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_AVMUTE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_COMPUTER1() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_COMPUTER1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_COMPUTER2() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_COMPUTER2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_DOWN() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_DOWN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_ECO_MODE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_ECO_MODE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_ENTER() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_ENTER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_EXIT() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_EXIT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_FORM() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_FORM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_FREEZE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_FREEZE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_HELP() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_HELP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_LEFT() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_LEFT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_MAGNIFY_DOWN() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_MAGNIFY_DOWN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_MAGNIFY_UP() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_MAGNIFY_UP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_MENU() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_MENU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_PICTURE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_PICTURE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_POWER_OFF() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_POWER_OFF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_POWER_ON() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_POWER_ON", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_RIGHT() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_RIGHT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_SOURCE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_SOURCE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_SVIDEO() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_SVIDEO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_UP() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_UP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_VIDEO() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_VIDEO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_VOLUME_DOWN() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_VOLUME_DOWN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property REMOTE_TOOLTIP_VOLUME_UP() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_VOLUME_UP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12103() As String
            Get
                Return ResourceManager.GetString("RES_12103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12104() As String
            Get
                Return ResourceManager.GetString("RES_12104", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12105() As String
            Get
                Return ResourceManager.GetString("RES_12105", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12106() As String
            Get
                Return ResourceManager.GetString("RES_12106", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12107() As String
            Get
                Return ResourceManager.GetString("RES_12107", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12108() As String
            Get
                Return ResourceManager.GetString("RES_12108", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12109() As String
            Get
                Return ResourceManager.GetString("RES_12109", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12110() As String
            Get
                Return ResourceManager.GetString("RES_12110", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12111() As String
            Get
                Return ResourceManager.GetString("RES_12111", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12112() As String
            Get
                Return ResourceManager.GetString("RES_12112", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12114() As String
            Get
                Return ResourceManager.GetString("RES_12114", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12115() As String
            Get
                Return ResourceManager.GetString("RES_12115", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12116() As String
            Get
                Return ResourceManager.GetString("RES_12116", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12123() As String
            Get
                Return ResourceManager.GetString("RES_12123", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12124() As String
            Get
                Return ResourceManager.GetString("RES_12124", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RES_12125() As String
            Get
                Return ResourceManager.GetString("RES_12125", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SerialComm() As String
            Get
                Return ResourceManager.GetString("SerialComm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SPL_WIN4() As String
            Get
                Return ResourceManager.GetString("SPL_WIN4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SPL_WIN5() As String
            Get
                Return ResourceManager.GetString("SPL_WIN5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgACSwitchOn() As String
            Get
                Return ResourceManager.GetString("StepMsgACSwitchOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgAgainConfirmCable() As String
            Get
                Return ResourceManager.GetString("StepMsgAgainConfirmCable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgAutoInpTermChg() As String
            Get
                Return ResourceManager.GetString("StepMsgAutoInpTermChg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgAutoPowerOn() As String
            Get
                Return ResourceManager.GetString("StepMsgAutoPowerOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgChkPjStatus() As String
            Get
                Return ResourceManager.GetString("StepMsgChkPjStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickExit() As String
            Get
                Return ResourceManager.GetString("StepMsgClickExit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickNext() As String
            Get
                Return ResourceManager.GetString("StepMsgClickNext", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickNextDisplaySwitch() As String
            Get
                Return ResourceManager.GetString("StepMsgClickNextDisplaySwitch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickNextPowerOn() As String
            Get
                Return ResourceManager.GetString("StepMsgClickNextPowerOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickNextSupportDDCCI() As String
            Get
                Return ResourceManager.GetString("StepMsgClickNextSupportDDCCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgClickRestart() As String
            Get
                Return ResourceManager.GetString("StepMsgClickRestart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgComputerManual() As String
            Get
                Return ResourceManager.GetString("StepMsgComputerManual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConfirm() As String
            Get
                Return ResourceManager.GetString("StepMsgConfirm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConfirmPJStatus() As String
            Get
                Return ResourceManager.GetString("StepMsgConfirmPJStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConfirmtExternalOutput() As String
            Get
                Return ResourceManager.GetString("StepMsgConfirmtExternalOutput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConfirmtExternalOutput2() As String
            Get
                Return ResourceManager.GetString("StepMsgConfirmtExternalOutput2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConnectACCable() As String
            Get
                Return ResourceManager.GetString("StepMsgConnectACCable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConnectComputerCable() As String
            Get
                Return ResourceManager.GetString("StepMsgConnectComputerCable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgConnection() As String
            Get
                Return ResourceManager.GetString("StepMsgConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgCooling() As String
            Get
                Return ResourceManager.GetString("StepMsgCooling", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgCoolingWait() As String
            Get
                Return ResourceManager.GetString("StepMsgCoolingWait", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgDisplaySwitch() As String
            Get
                Return ResourceManager.GetString("StepMsgDisplaySwitch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgExitAndExecuteVRT() As String
            Get
                Return ResourceManager.GetString("StepMsgExitAndExecuteVRT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgInpTermChg() As String
            Get
                Return ResourceManager.GetString("StepMsgInpTermChg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgItemMark() As String
            Get
                Return ResourceManager.GetString("StepMsgItemMark", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgLensCoverClose() As String
            Get
                Return ResourceManager.GetString("StepMsgLensCoverClose", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgLensCoverOpenAnnounce() As String
            Get
                Return ResourceManager.GetString("StepMsgLensCoverOpenAnnounce", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgNotConnection() As String
            Get
                Return ResourceManager.GetString("StepMsgNotConnection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgNotConnection2() As String
            Get
                Return ResourceManager.GetString("StepMsgNotConnection2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgNotExternalOutput() As String
            Get
                Return ResourceManager.GetString("StepMsgNotExternalOutput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgNotInpTerm() As String
            Get
                Return ResourceManager.GetString("StepMsgNotInpTerm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgNotPowerSupply() As String
            Get
                Return ResourceManager.GetString("StepMsgNotPowerSupply", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgPowerOnErr() As String
            Get
                Return ResourceManager.GetString("StepMsgPowerOnErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgRestart() As String
            Get
                Return ResourceManager.GetString("StepMsgRestart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgSetExternalOutput() As String
            Get
                Return ResourceManager.GetString("StepMsgSetExternalOutput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgSetupComplete() As String
            Get
                Return ResourceManager.GetString("StepMsgSetupComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgSetupStart() As String
            Get
                Return ResourceManager.GetString("StepMsgSetupStart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgSetupStartAppend() As String
            Get
                Return ResourceManager.GetString("StepMsgSetupStartAppend", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgSharingViolation() As String
            Get
                Return ResourceManager.GetString("StepMsgSharingViolation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgStandbyMode() As String
            Get
                Return ResourceManager.GetString("StepMsgStandbyMode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgTurnedOn() As String
            Get
                Return ResourceManager.GetString("StepMsgTurnedOn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgVRTSupportInpTerm() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportInpTerm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgVRTSupportPJ() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportPJ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property StepMsgWelcome() As String
            Get
                Return ResourceManager.GetString("StepMsgWelcome", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_FREEZE() As String
            Get
                Return ResourceManager.GetString("TIP_FREEZE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_HELP() As String
            Get
                Return ResourceManager.GetString("TIP_HELP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_INPUT() As String
            Get
                Return ResourceManager.GetString("TIP_INPUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_LOGO() As String
            Get
                Return ResourceManager.GetString("TIP_LOGO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_MUTE() As String
            Get
                Return ResourceManager.GetString("TIP_MUTE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_OPTION() As String
            Get
                Return ResourceManager.GetString("TIP_OPTION", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_POWER() As String
            Get
                Return ResourceManager.GetString("TIP_POWER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TIP_SYSTEM() As String
            Get
                Return ResourceManager.GetString("TIP_SYSTEM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UnConnected() As String
            Get
                Return ResourceManager.GetString("UnConnected", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property USB() As String
            Get
                Return ResourceManager.GetString("USB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VER_WIN4011() As String
            Get
                Return ResourceManager.GetString("VER_WIN4011", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VER_WIN4012() As String
            Get
                Return ResourceManager.GetString("VER_WIN4012", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VGASignalCable() As String
            Get
                Return ResourceManager.GetString("VGASignalCable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ViewHelpLogo() As String
            Get
                Return ResourceManager.GetString("ViewHelpLogo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ViewHelpOption() As String
            Get
                Return ResourceManager.GetString("ViewHelpOption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ViewHelpPjSearch() As String
            Get
                Return ResourceManager.GetString("ViewHelpPjSearch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ViewHelpToolbarEdit() As String
            Get
                Return ResourceManager.GetString("ViewHelpToolbarEdit", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
