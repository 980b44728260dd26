Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class NotUseVirtualRemoteTool

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VirtualRemoteTool.NotUseVirtualRemoteTool", GetType(NotUseVirtualRemoteTool).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property COMM_ERR1() As String
            Get
                Return ResourceManager.GetString("COMM_ERR1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR10() As String
            Get
                Return ResourceManager.GetString("COMM_ERR10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR11() As String
            Get
                Return ResourceManager.GetString("COMM_ERR11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR12() As String
            Get
                Return ResourceManager.GetString("COMM_ERR12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR13() As String
            Get
                Return ResourceManager.GetString("COMM_ERR13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR14() As String
            Get
                Return ResourceManager.GetString("COMM_ERR14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR15() As String
            Get
                Return ResourceManager.GetString("COMM_ERR15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR16() As String
            Get
                Return ResourceManager.GetString("COMM_ERR16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR17() As String
            Get
                Return ResourceManager.GetString("COMM_ERR17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR18() As String
            Get
                Return ResourceManager.GetString("COMM_ERR18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR19() As String
            Get
                Return ResourceManager.GetString("COMM_ERR19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR2() As String
            Get
                Return ResourceManager.GetString("COMM_ERR2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR20() As String
            Get
                Return ResourceManager.GetString("COMM_ERR20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR27() As String
            Get
                Return ResourceManager.GetString("COMM_ERR27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR28() As String
            Get
                Return ResourceManager.GetString("COMM_ERR28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR29() As String
            Get
                Return ResourceManager.GetString("COMM_ERR29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR3() As String
            Get
                Return ResourceManager.GetString("COMM_ERR3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR30() As String
            Get
                Return ResourceManager.GetString("COMM_ERR30", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR32() As String
            Get
                Return ResourceManager.GetString("COMM_ERR32", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR33() As String
            Get
                Return ResourceManager.GetString("COMM_ERR33", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR34() As String
            Get
                Return ResourceManager.GetString("COMM_ERR34", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR35() As String
            Get
                Return ResourceManager.GetString("COMM_ERR35", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR36() As String
            Get
                Return ResourceManager.GetString("COMM_ERR36", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR37() As String
            Get
                Return ResourceManager.GetString("COMM_ERR37", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR38() As String
            Get
                Return ResourceManager.GetString("COMM_ERR38", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR4() As String
            Get
                Return ResourceManager.GetString("COMM_ERR4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR7() As String
            Get
                Return ResourceManager.GetString("COMM_ERR7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR8() As String
            Get
                Return ResourceManager.GetString("COMM_ERR8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property COMM_ERR9() As String
            Get
                Return ResourceManager.GetString("COMM_ERR9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CommonAppExecuteErr() As String
            Get
                Return ResourceManager.GetString("CommonAppExecuteErr", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CommonAppExitConfirmation() As String
            Get
                Return ResourceManager.GetString("CommonAppExitConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CommonErrCode2() As String
            Get
                Return ResourceManager.GetString("CommonErrCode2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CommonVRTExecuting() As String
            Get
                Return ResourceManager.GetString("CommonVRTExecuting", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN1() As String
            Get
                Return ResourceManager.GetString("DEV_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN10() As String
            Get
                Return ResourceManager.GetString("DEV_WIN10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN11() As String
            Get
                Return ResourceManager.GetString("DEV_WIN11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN12() As String
            Get
                Return ResourceManager.GetString("DEV_WIN12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN13() As String
            Get
                Return ResourceManager.GetString("DEV_WIN13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN14() As String
            Get
                Return ResourceManager.GetString("DEV_WIN14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN15() As String
            Get
                Return ResourceManager.GetString("DEV_WIN15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN16() As String
            Get
                Return ResourceManager.GetString("DEV_WIN16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN17() As String
            Get
                Return ResourceManager.GetString("DEV_WIN17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN18() As String
            Get
                Return ResourceManager.GetString("DEV_WIN18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN19() As String
            Get
                Return ResourceManager.GetString("DEV_WIN19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN2() As String
            Get
                Return ResourceManager.GetString("DEV_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN20() As String
            Get
                Return ResourceManager.GetString("DEV_WIN20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN21() As String
            Get
                Return ResourceManager.GetString("DEV_WIN21", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN22() As String
            Get
                Return ResourceManager.GetString("DEV_WIN22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN23() As String
            Get
                Return ResourceManager.GetString("DEV_WIN23", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN24() As String
            Get
                Return ResourceManager.GetString("DEV_WIN24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN25() As String
            Get
                Return ResourceManager.GetString("DEV_WIN25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN26() As String
            Get
                Return ResourceManager.GetString("DEV_WIN26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN27() As String
            Get
                Return ResourceManager.GetString("DEV_WIN27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN28() As String
            Get
                Return ResourceManager.GetString("DEV_WIN28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN29() As String
            Get
                Return ResourceManager.GetString("DEV_WIN29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN3() As String
            Get
                Return ResourceManager.GetString("DEV_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN30() As String
            Get
                Return ResourceManager.GetString("DEV_WIN30", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN31() As String
            Get
                Return ResourceManager.GetString("DEV_WIN31", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN32() As String
            Get
                Return ResourceManager.GetString("DEV_WIN32", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN33() As String
            Get
                Return ResourceManager.GetString("DEV_WIN33", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN34() As String
            Get
                Return ResourceManager.GetString("DEV_WIN34", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN35() As String
            Get
                Return ResourceManager.GetString("DEV_WIN35", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN36() As String
            Get
                Return ResourceManager.GetString("DEV_WIN36", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN37() As String
            Get
                Return ResourceManager.GetString("DEV_WIN37", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN38() As String
            Get
                Return ResourceManager.GetString("DEV_WIN38", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN4() As String
            Get
                Return ResourceManager.GetString("DEV_WIN4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN5() As String
            Get
                Return ResourceManager.GetString("DEV_WIN5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN8() As String
            Get
                Return ResourceManager.GetString("DEV_WIN8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DEV_WIN9() As String
            Get
                Return ResourceManager.GetString("DEV_WIN9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DOPN_WIN1() As String
            Get
                Return ResourceManager.GetString("DOPN_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DOPN_WIN2() As String
            Get
                Return ResourceManager.GetString("DOPN_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EDIT_TOOLBAR_TITLE() As String
            Get
                Return ResourceManager.GetString("EDIT_TOOLBAR_TITLE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FONT_NAME() As String
            Get
                Return ResourceManager.GetString("FONT_NAME", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FONT_SIZE() As String
            Get
                Return ResourceManager.GetString("FONT_SIZE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HELP_WIN1() As String
            Get
                Return ResourceManager.GetString("HELP_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HELP_WIN2() As String
            Get
                Return ResourceManager.GetString("HELP_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HELP_WIN3() As String
            Get
                Return ResourceManager.GetString("HELP_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LANG_TYPE() As String
            Get
                Return ResourceManager.GetString("LANG_TYPE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_ERR10() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_ERR11() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_ERR14() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_ERR5() As String
            Get
                Return ResourceManager.GetString("LOGO_ERR5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN1() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN10() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN11() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN12() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN2() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN3() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN4() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN5() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN6() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN7() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN8() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_OPT_WIN9() As String
            Get
                Return ResourceManager.GetString("LOGO_OPT_WIN9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN1() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN10() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN11() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN12() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN13() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN14() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN15() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN16() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN18() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN19() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN2() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN20() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN21() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN21", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN22() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN23() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN23", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN25() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN26() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN27() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN29() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN3() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN4() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN5() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN65() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN65", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN7() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN8() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOGO_WIN9() As String
            Get
                Return ResourceManager.GetString("LOGO_WIN9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_FREEZE1() As String
            Get
                Return ResourceManager.GetString("MNU_FREEZE1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_FREEZE2() As String
            Get
                Return ResourceManager.GetString("MNU_FREEZE2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_FREEZE3() As String
            Get
                Return ResourceManager.GetString("MNU_FREEZE3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_FREEZE4() As String
            Get
                Return ResourceManager.GetString("MNU_FREEZE4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_HELP1() As String
            Get
                Return ResourceManager.GetString("MNU_HELP1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_HELP2() As String
            Get
                Return ResourceManager.GetString("MNU_HELP2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_HELP3() As String
            Get
                Return ResourceManager.GetString("MNU_HELP3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX1() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX10() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX11() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX12() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX13() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX14() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX2() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX3() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX4() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX5() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX6() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX7() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX8() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG_EX9() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG_EX9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG1() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG10() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG11() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG12() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG13() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG14() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG15() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG16() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG17() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG18() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG19() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG2() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG20() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG21() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG21", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG22() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG23() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG23", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG24() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG25() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG26() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG27() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG28() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG29() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG3() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG30() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG30", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG31() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG31", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG32() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG32", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG33() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG33", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG34() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG34", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG35() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG35", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG36() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG36", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG4() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG5() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG6() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG7() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG8() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_INPCHG9() As String
            Get
                Return ResourceManager.GetString("MNU_INPCHG9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_LOGO1() As String
            Get
                Return ResourceManager.GetString("MNU_LOGO1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_LOGO2() As String
            Get
                Return ResourceManager.GetString("MNU_LOGO2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE1() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE2() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE3() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE4() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE5() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE6() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_MUTE7() As String
            Get
                Return ResourceManager.GetString("MNU_MUTE7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION1() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION10() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION11() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION12() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION2() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION3() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION4() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION5() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION6() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION7() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION8() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_OPTION9() As String
            Get
                Return ResourceManager.GetString("MNU_OPTION9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_POWER1() As String
            Get
                Return ResourceManager.GetString("MNU_POWER1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_POWER2() As String
            Get
                Return ResourceManager.GetString("MNU_POWER2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_POWER3() As String
            Get
                Return ResourceManager.GetString("MNU_POWER3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_ACK_RCV() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_ACK_RCV", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_CANCEL() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_CANCEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_END() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_END", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_HELP() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_HELP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_HIDE() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_HIDE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_OPTION() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_OPTION", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_RECONNECT() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_RECONNECT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_REMO_VIRSION() As String
            Get
                Return ResourceManager.GetString("MNU_REMO_VIRSION", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TBAR_CANCEL() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TBAR_CANCEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TBAR_EDIT() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TBAR_EDIT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TBAR_END() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TBAR_END", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TBAR_HIDE() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TBAR_HIDE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TBAR_RECONNECT() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TBAR_RECONNECT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_ASSIST_EXECUTE() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_ASSIST_EXECUTE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_CANCEL() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_CANCEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_DISP() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_DISP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_EDIT() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_EDIT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_END() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_END", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_RECONNECT() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_RECONNECT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_REMOTE_DISP() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_REMOTE_DISP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MNU_SYSTEM_TRAY_REMOTE_HIDE() As String
            Get
                Return ResourceManager.GetString("MNU_SYSTEM_TRAY_REMOTE_HIDE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN_CANCEL() As String
            Get
                Return ResourceManager.GetString("OPT_WIN_CANCEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN_OK() As String
            Get
                Return ResourceManager.GetString("OPT_WIN_OK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN1() As String
            Get
                Return ResourceManager.GetString("OPT_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN10() As String
            Get
                Return ResourceManager.GetString("OPT_WIN10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN11() As String
            Get
                Return ResourceManager.GetString("OPT_WIN11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN12() As String
            Get
                Return ResourceManager.GetString("OPT_WIN12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN13() As String
            Get
                Return ResourceManager.GetString("OPT_WIN13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN14() As String
            Get
                Return ResourceManager.GetString("OPT_WIN14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN2() As String
            Get
                Return ResourceManager.GetString("OPT_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN3() As String
            Get
                Return ResourceManager.GetString("OPT_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN4() As String
            Get
                Return ResourceManager.GetString("OPT_WIN4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN5() As String
            Get
                Return ResourceManager.GetString("OPT_WIN5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN6() As String
            Get
                Return ResourceManager.GetString("OPT_WIN6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OPT_WIN9() As String
            Get
                Return ResourceManager.GetString("OPT_WIN9", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_APP_DLL_ERR() As String
            Get
                Return ResourceManager.GetString("OTHER_APP_DLL_ERR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_DDCCI_DEV_INI_ERR() As String
            Get
                Return ResourceManager.GetString("OTHER_DDCCI_DEV_INI_ERR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR1() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR11() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR12() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR13() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR14() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR2() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR3() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR4() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR5() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR6() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR7() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_ERR8() As String
            Get
                Return ResourceManager.GetString("OTHER_ERR8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_PROFILE_ERR() As String
            Get
                Return ResourceManager.GetString("OTHER_PROFILE_ERR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_PROFILE_ERR2() As String
            Get
                Return ResourceManager.GetString("OTHER_PROFILE_ERR2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_SHELL_EXECUTING_ERR() As String
            Get
                Return ResourceManager.GetString("OTHER_SHELL_EXECUTING_ERR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OTHER_VRTASSIST_EXECUTING_ERR() As String
            Get
                Return ResourceManager.GetString("OTHER_VRTASSIST_EXECUTING_ERR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PREV_WIN1() As String
            Get
                Return ResourceManager.GetString("PREV_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PREV_WIN2() As String
            Get
                Return ResourceManager.GetString("PREV_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PREV_WIN3() As String
            Get
                Return ResourceManager.GetString("PREV_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property REMOTE_TOOLTIP_LAMP_MODE() As String
            Get
                Return ResourceManager.GetString("REMOTE_TOOLTIP_LAMP_MODE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12113() As String
            Get
                Return ResourceManager.GetString("RES_12113", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12117() As String
            Get
                Return ResourceManager.GetString("RES_12117", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12118() As String
            Get
                Return ResourceManager.GetString("RES_12118", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12119() As String
            Get
                Return ResourceManager.GetString("RES_12119", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12120() As String
            Get
                Return ResourceManager.GetString("RES_12120", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12121() As String
            Get
                Return ResourceManager.GetString("RES_12121", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_12122() As String
            Get
                Return ResourceManager.GetString("RES_12122", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_DEV_COM_PORT() As String
            Get
                Return ResourceManager.GetString("RES_DEV_COM_PORT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_DEV_PROJECTOR_TYPE() As String
            Get
                Return ResourceManager.GetString("RES_DEV_PROJECTOR_TYPE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_DEV_PROJECTOR_TYPE_A() As String
            Get
                Return ResourceManager.GetString("RES_DEV_PROJECTOR_TYPE_A", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_DEV_PROJECTOR_TYPE_B() As String
            Get
                Return ResourceManager.GetString("RES_DEV_PROJECTOR_TYPE_B", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RES_DEV_STATUS() As String
            Get
                Return ResourceManager.GetString("RES_DEV_STATUS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPL_WIN1() As String
            Get
                Return ResourceManager.GetString("SPL_WIN1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPL_WIN2() As String
            Get
                Return ResourceManager.GetString("SPL_WIN2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPL_WIN3() As String
            Get
                Return ResourceManager.GetString("SPL_WIN3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StepMsgVRTSupportACSwitchOn() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportACSwitchOn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StepMsgVRTSupportACSwitchOnDetailed() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportACSwitchOnDetailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StepMsgVRTSupportInpTermDetailed() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportInpTermDetailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StepMsgVRTSupportPJDetailed() As String
            Get
                Return ResourceManager.GetString("StepMsgVRTSupportPJDetailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4001() As String
            Get
                Return ResourceManager.GetString("VER_WIN4001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4002() As String
            Get
                Return ResourceManager.GetString("VER_WIN4002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4003() As String
            Get
                Return ResourceManager.GetString("VER_WIN4003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4004() As String
            Get
                Return ResourceManager.GetString("VER_WIN4004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4005() As String
            Get
                Return ResourceManager.GetString("VER_WIN4005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4006() As String
            Get
                Return ResourceManager.GetString("VER_WIN4006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4007() As String
            Get
                Return ResourceManager.GetString("VER_WIN4007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4008() As String
            Get
                Return ResourceManager.GetString("VER_WIN4008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4009() As String
            Get
                Return ResourceManager.GetString("VER_WIN4009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property VER_WIN4010() As String
            Get
                Return ResourceManager.GetString("VER_WIN4010", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
