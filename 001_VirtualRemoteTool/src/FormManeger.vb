' FormManeger keeps at most one live instance of each of ten application forms, and pairs each
' instance with a Boolean status flag. Each Create method disposes any existing instance of its
' form, builds a new one and sets the flag. Each Delete method disposes the instance and clears
' the reference only when the flag is set, and resets the flag either way. AllFormDelete runs
' every Delete in turn, and GetShowForm returns the first flagged form in a fixed priority order.
' The flags, not the references, decide whether a form counts as present, because the public
' setters change a reference without touching its flag.
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

''' <summary>
''' Each slot is a reference field plus an Sts flag. Only the constructor and that slot's Create and
''' Delete methods write the flag, so outside code can replace a form but cannot mark it present or
''' absent.
''' </summary>
Public Class FormManeger

#Region " Constructor "
    ''' <summary>
    ''' Starts with every slot empty. A new manager reports every Is property as False, and
    ''' GetShowForm returns Nothing until some Create method has run.
    ''' </summary>
    Public Sub New()
        m_WizardFrm = Nothing
        m_RemoteFrm = Nothing
        m_AboutFrm = Nothing
        m_ToolbarFrm = Nothing
        m_CommSetSerialFrm = Nothing
        m_CommSetLanFrm = Nothing
        m_OptionFrm = Nothing
        m_EditToolbarFrm = Nothing
        m_LogoFrm = Nothing
        m_LogoPasswordSetFrm = Nothing

        ' These False values make every Delete method skip its Dispose call until the matching
        ' Create has run, so calling AllFormDelete on a fresh manager only rewrites the flags.
        m_WizardFrmSts = False
        m_RemoteFrmSts = False
        m_AboutFrmSts = False
        m_ToolbarFrmSts = False
        m_CommSetSerialFrmSts = False
        m_CommSetLanFrmSts = False
        m_OptionFrmSts = False
        m_EditToolbarFrmSts = False
        m_LogoFrmSts = False
        m_LogoPasswordSetSts = False
    End Sub
#End Region

#Region " Declare (WizardForm) "
    '// WizardForm -------------------------------------------
    Private m_WizardFrm As WizardForm
    ''' <summary>
    ''' True only between WizardFormCreate and WizardFormDelete. While it is True, m_WizardFrm must
    ''' stay non-Nothing, because WizardFormDelete calls Dispose on it without checking for Nothing.
    ''' </summary>
    Private m_WizardFrmSts As Boolean
    ''' <summary>
    ''' The setter swaps the reference without disposing the previous form and without changing
    ''' m_WizardFrmSts. A form assigned here is therefore invisible to GetShowForm and to
    ''' WizardFormDelete unless the flag is already True.
    ''' </summary>
    Public Property WizardFrm() As WizardForm
        Get
            Return m_WizardFrm
        End Get
        Set(ByVal Value As WizardForm)
            m_WizardFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsWizardForm() As Boolean
        Get
            ' Reports the flag rather than testing the reference. After WizardFrm is set directly
            ' to a form, this still returns False until WizardFormCreate runs.
            Return m_WizardFrmSts
        End Get
    End Property
#End Region

#Region " Declare (RemoteForm) "
    '// RemoteForm ------------------------------------------
    Private m_RemoteFrm As RemoteForm
    ''' <summary>
    ''' Same pairing as the wizard slot: RemoteFormCreate sets this flag, RemoteFormDelete clears
    ''' it, and GetShowForm checks it second.
    ''' </summary>
    Private m_RemoteFrmSts As Boolean
    Public Property RemoteFrm() As RemoteForm
        Get
            Return m_RemoteFrm
        End Get
        Set(ByVal Value As RemoteForm)
            m_RemoteFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsRemoteForm() As Boolean
        Get
            Return m_RemoteFrmSts
        End Get
    End Property
#End Region

#Region " Declare (AboutForm) "
    '// AboutForm -------------------------------------------
    Private m_AboutFrm As AboutForm
    ''' <summary>
    ''' Flag for the About slot. GetShowForm checks it last, so the About form is returned only when
    ''' no other flag is set.
    ''' </summary>
    Private m_AboutFrmSts As Boolean
    Public Property AboutFrm() As AboutForm
        Get
            Return m_AboutFrm
        End Get
        Set(ByVal Value As AboutForm)
            m_AboutFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsAboutForm() As Boolean
        Get
            Return m_AboutFrmSts
        End Get
    End Property
#End Region

#Region " Declare (ToolbarForm) "
    '// ToolbarForm -----------------------------------------
    Private m_ToolbarFrm As ToolbarForm
    ''' <summary>
    ''' Flag for the toolbar slot, checked third by GetShowForm, ahead of both communication
    ''' settings forms.
    ''' </summary>
    Private m_ToolbarFrmSts As Boolean
    Public Property ToolbarFrm() As ToolbarForm
        Get
            Return m_ToolbarFrm
        End Get
        Set(ByVal Value As ToolbarForm)
            m_ToolbarFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsToolbarForm() As Boolean
        Get
            Return m_ToolbarFrmSts
        End Get
    End Property
#End Region

#Region " Declare (CommSetSerialForm) "
    '// CommSetSerialForm -----------------------------------
    Private m_CommSetSerialFrm As CommSetSerialForm
    ''' <summary>
    ''' Flag for the serial settings slot. GetShowForm tests it after the LAN flag, even though it
    ''' is declared first here.
    ''' </summary>
    Private m_CommSetSerialFrmSts As Boolean
    Public Property CommSetSerialFrm() As CommSetSerialForm
        Get
            Return m_CommSetSerialFrm
        End Get
        Set(ByVal Value As CommSetSerialForm)
            m_CommSetSerialFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsCommSetSerialForm() As Boolean
        Get
            Return m_CommSetSerialFrmSts
        End Get
    End Property
#End Region

#Region " Declare (CommSetLanForm) "
    '// CommSetLanForm --------------------------------------
    Private m_CommSetLanFrm As CommSetLanForm
    ''' <summary>
    ''' Flag for the LAN settings slot. It takes priority over the serial slot in GetShowForm when
    ''' both are set.
    ''' </summary>
    Private m_CommSetLanFrmSts As Boolean
    Public Property CommSetLanFrm() As CommSetLanForm
        Get
            Return m_CommSetLanFrm
        End Get
        Set(ByVal Value As CommSetLanForm)
            m_CommSetLanFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsCommSetLanForm() As Boolean
        Get
            Return m_CommSetLanFrmSts
        End Get
    End Property
#End Region

#Region " Declare (OptionForm) "
    '// OptionForm ------------------------------------------
    Private m_OptionFrm As OptionForm
    ''' <summary>
    ''' Flag for the option slot. Only OptionFormCreate and OptionFormDelete write it.
    ''' </summary>
    Private m_OptionFrmSts As Boolean
    Public Property OptionFrm() As OptionForm
        Get
            Return m_OptionFrm
        End Get
        Set(ByVal Value As OptionForm)
            m_OptionFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsOptionForm() As Boolean
        Get
            Return m_OptionFrmSts
        End Get
    End Property
#End Region

#Region " Declare (EditToolbarForm) "
    '// EditToolbarForm -------------------------------------
    Private m_EditToolbarFrm As EditToolbarForm
    ''' <summary>
    ''' Flag for the toolbar editing slot. It is independent of the toolbar flag, so both forms can
    ''' be held at once.
    ''' </summary>
    Private m_EditToolbarFrmSts As Boolean
    Public Property EditToolbarFrm() As EditToolbarForm
        Get
            Return m_EditToolbarFrm
        End Get
        Set(ByVal Value As EditToolbarForm)
            m_EditToolbarFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsEditToolbarForm() As Boolean
        Get
            Return m_EditToolbarFrmSts
        End Get
    End Property
#End Region

#Region " Declare (LogoForm) "
    '// LogoForm --------------------------------------------
    Private m_LogoFrm As LogoForm
    ''' <summary>
    ''' Flag for the logo slot. GetShowForm checks it after the password settings flag, so the
    ''' password form wins when both are set.
    ''' </summary>
    Private m_LogoFrmSts As Boolean
    Public Property LogoFrm() As LogoForm
        Get
            Return m_LogoFrm
        End Get
        Set(ByVal Value As LogoForm)
            m_LogoFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsLogoForm() As Boolean
        Get
            Return m_LogoFrmSts
        End Get
    End Property
#End Region

#Region " Declare (LogoPasswordSettings) "
    '// LogoPasswordSettingsForm ----------------------------
    Private m_LogoPasswordSetFrm As LogoPasswordSettingsForm
    ''' <summary>
    ''' The name drops the Frm part used by the other flags, but it plays the same role and is read
    ''' through IsLogoPasswordSetForm.
    ''' </summary>
    Private m_LogoPasswordSetSts As Boolean
    Public Property LogoPasswordSetFrm() As LogoPasswordSettingsForm
        Get
            Return m_LogoPasswordSetFrm
        End Get
        Set(ByVal Value As LogoPasswordSettingsForm)
            m_LogoPasswordSetFrm = Value
        End Set
    End Property
    '// -----------------------------------------------------
    Public ReadOnly Property IsLogoPasswordSetForm() As Boolean
        Get
            Return m_LogoPasswordSetSts
        End Get
    End Property
#End Region

#Region " Form Deleter "
    '////////////////////////////////////////////////////////
    '//
    '// [AllFormDelete] - All Form Delete
    '//
    '////////////////////////////////////////////////////////

    Public Sub AllFormDelete()
        ' Order here does not matter for correctness, because each Delete checks only its own
        ' flag. Afterwards all ten Is properties return False, and every reference that had a set
        ' flag is Nothing.
        WizardFormDelete()                  ' // WizardForm
        RemoteFormDelete()                  ' // RemoteForm
        AboutFormDelete()                   ' // AboutForm
        ToolbarFormDelete()                 ' // ToolbarForm
        CommSetSerialFormDelete()           ' // CommSetSerialForm
        CommSetLanFormDelete()              ' // CommSetLanForm
        OptionFormDelete()                  ' // OptionForm
        EditToolbarFormDelete()             ' // EditToolbarForm
        LogoFormDelete()                    ' // LogoForm
        LogoPasswordSettingsFormDelete()    ' // LogoPasswordSettingsForm
    End Sub
#End Region

#Region " Show Form Return "
    '////////////////////////////////////////////////////////
    '//
    '// [GetShowForm] - Show Form Return
    '//
    '////////////////////////////////////////////////////////

    Public Function GetShowForm() As System.Windows.Forms.Form
        ' Starts as Nothing so that the final Return yields Nothing when no flag is set.
        Dim frmwk As System.Windows.Forms.Form = Nothing

        '//------------------------------------------------
        If (IsWizardForm = True) Then
            ' Returns whatever reference the slot holds. If WizardFrm was set to Nothing through
            ' the property while the flag stayed True, the result is Nothing even though a later
            ' form may be flagged.
            frmwk = WizardFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsRemoteForm = True) Then
            frmwk = RemoteFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsToolbarForm = True) Then
            frmwk = ToolbarFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsCommSetLanForm = True) Then
            frmwk = CommSetLanFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsCommSetSerialForm = True) Then
            frmwk = CommSetSerialFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsOptionForm = True) Then
            frmwk = OptionFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsEditToolbarForm = True) Then
            frmwk = EditToolbarFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsLogoPasswordSetForm = True) Then
            frmwk = LogoPasswordSetFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsLogoForm = True) Then
            frmwk = LogoFrm
            Return frmwk
        End If
        '//------------------------------------------------
        If (IsAboutForm = True) Then
            frmwk = AboutFrm
            Return frmwk
        End If
        '//------------------------------------------------

        Return frmwk        ' Nothing
    End Function
#End Region

#Region " WizardForm "
    '////////////////////////////////////////////////////////
    '//
    '// [WizardFormCreate()] - WizardForm 作成
    '// [WizardFormDelete()] - WizardForm 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub WizardFormCreate()

        ' Any existing instance is disposed before replacement, so calling WizardFormCreate twice
        ' leaves one new form and the first one released.
        If (IsWizardForm = True) Then
            WizardFormDelete()
        End If
        ' The flag is set only after construction succeeds. If the WizardForm constructor throws
        ' during a re-creation, the old form is already disposed and the flag is already False, so
        ' the slot ends empty.
        WizardFrm = New WizardForm

        m_WizardFrmSts = True

    End Sub
    ''' <summary>
    ''' Can be called whether or not the form exists. With the flag False it only rewrites the flag
    ''' and leaves the reference untouched.
    ''' </summary>
    Public Sub WizardFormDelete()

        If (IsWizardForm = True) Then
            ' Dispose releases the form's window and resources, so any caller still holding this
            ' reference must not show or use it afterwards.
            WizardFrm.Dispose()
            WizardFrm = Nothing
        End If

        ' Reset outside the If so the slot always ends marked absent, even when there was nothing
        ' to dispose.
        m_WizardFrmSts = False

    End Sub
#End Region

#Region " RemoteForm "
    '////////////////////////////////////////////////////////
    '//
    '// [RemoteFormCreate()] - RemoteForm 作成
    '// [RemoteFormDelete()] - RemoteForm 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub RemoteFormCreate()

        ' Same replace-then-create pattern: the existing RemoteForm is disposed before a new one
        ' is built, so at most one is held at a time.
        If (IsRemoteForm = True) Then
            RemoteFormDelete()
        End If
        RemoteFrm = New RemoteForm

        ' Setting this flag makes RemoteFrm the answer from GetShowForm whenever the wizard flag
        ' is False.
        m_RemoteFrmSts = True

    End Sub
    Public Sub RemoteFormDelete()

        If (IsRemoteForm = True) Then
            ' The reference is cleared right after Dispose so the property no longer hands out a
            ' disposed form.
            RemoteFrm.Dispose()
            RemoteFrm = Nothing
        End If

        m_RemoteFrmSts = False

    End Sub
#End Region

#Region " AboutForm "
    '////////////////////////////////////////////////////////
    '//
    '// [AboutFormCreate()] - AboutForm (バージョン情報窓) 作成
    '// [AboutFormDelete()] - AboutForm (バージョン情報窓) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub AboutFormCreate()

        ' Re-creating the About form discards the current instance and its state, rather than
        ' reusing it.
        If (IsAboutForm = True) Then
            AboutFormDelete()
        End If
        AboutFrm = New AboutForm

        m_AboutFrmSts = True

    End Sub
    Public Sub AboutFormDelete()

        ' Dispose runs only while the flag is True, so a second AboutFormDelete call does nothing
        ' beyond resetting the flag.
        If (IsAboutForm = True) Then
            AboutFrm.Dispose()
            AboutFrm = Nothing
        End If

        m_AboutFrmSts = False

    End Sub
#End Region

#Region " ToolbarForm "
    '////////////////////////////////////////////////////////
    '//
    '// [ToolbarFormCreate()] - ToolbarForm (ツールバー) 作成
    '// [ToolbarFormDelete()] - ToolbarForm (ツールバー) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub ToolbarFormCreate()

        ' Replacing the toolbar form first disposes the old instance, so every previous ToolbarFrm
        ' reference becomes unusable.
        If (IsToolbarForm = True) Then
            ToolbarFormDelete()
        End If
        ToolbarFrm = New ToolbarForm

        m_ToolbarFrmSts = True

    End Sub
    Public Sub ToolbarFormDelete()

        If (IsToolbarForm = True) Then
            ToolbarFrm.Dispose()
            ToolbarFrm = Nothing
        End If

        ' Cleared unconditionally, matching every other Delete method, so ToolbarFormDelete is
        ' idempotent.
        m_ToolbarFrmSts = False

    End Sub
#End Region

#Region " CommSetSerialForm "
    '////////////////////////////////////////////////////////
    '//
    '// [CommSetSerialFormCreate()] - CommSetSerialForm (シリアル通信設定) 作成
    '// [CommSetSerialFormDelete()] - CommSetSerialForm (シリアル通信設定) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub CommSetSerialFormCreate()

        ' The existing serial settings form is disposed before the new one is constructed.
        If (IsCommSetSerialForm = True) Then
            CommSetSerialFormDelete()
        End If
        CommSetSerialFrm = New CommSetSerialForm

        m_CommSetSerialFrmSts = True

    End Sub
    Public Sub CommSetSerialFormDelete()

        If (IsCommSetSerialForm = True) Then
            ' The serial settings form is released here. AllFormDelete reaches this point through
            ' CommSetSerialFormDelete.
            CommSetSerialFrm.Dispose()
            CommSetSerialFrm = Nothing
        End If

        m_CommSetSerialFrmSts = False

    End Sub
#End Region

#Region " CommSetLanForm "
    '////////////////////////////////////////////////////////
    '//
    '// [CommSetLanFormCreate()] - CommSetLanForm (LAN通信設定) 作成
    '// [CommSetLanFormDelete()] - CommSetLanForm (LAN通信設定) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub CommSetLanFormCreate()

        ' The LAN settings form follows the same dispose-before-recreate rule as the serial form.
        ' The two slots are managed separately, so both can be held at once.
        If (IsCommSetLanForm = True) Then
            CommSetLanFormDelete()
        End If
        CommSetLanFrm = New CommSetLanForm

        m_CommSetLanFrmSts = True

    End Sub
    Public Sub CommSetLanFormDelete()

        If (IsCommSetLanForm = True) Then
            CommSetLanFrm.Dispose()
            CommSetLanFrm = Nothing
        End If

        ' After this, the LAN slot no longer outranks the serial slot in GetShowForm.
        m_CommSetLanFrmSts = False

    End Sub
#End Region

#Region " OptionForm "
    '////////////////////////////////////////////////////////
    '//
    '// [OptionFormCreate()] - OptionForm (環境設定) 作成
    '// [OptionFormDelete()] - OptionForm (環境設定) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub OptionFormCreate()

        ' An existing OptionForm is disposed and replaced, not shown again, so its unsaved state
        ' is lost.
        If (IsOptionForm = True) Then
            OptionFormDelete()
        End If
        OptionFrm = New OptionForm

        m_OptionFrmSts = True

    End Sub
    Public Sub OptionFormDelete()

        If (IsOptionForm = True) Then
            OptionFrm.Dispose()
            OptionFrm = Nothing
        End If

        ' Reset even if OptionFormCreate never ran.
        m_OptionFrmSts = False

    End Sub
#End Region

#Region " EditToolbarForm "
    '////////////////////////////////////////////////////////
    '//
    '// [EditToolbarFormCreate()] - EditToolbarForm (ツールバー編集) 作成
    '// [EditToolbarFormDelete()] - EditToolbarForm (ツールバー編集) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub EditToolbarFormCreate()

        ' Creating a new toolbar editing form leaves ToolbarFrm untouched, because only this
        ' slot's own flag is tested.
        If (IsEditToolbarForm = True) Then
            EditToolbarFormDelete()
        End If
        EditToolbarFrm = New EditToolbarForm

        m_EditToolbarFrmSts = True

    End Sub
    Public Sub EditToolbarFormDelete()

        If (IsEditToolbarForm = True) Then
            EditToolbarFrm.Dispose()
            EditToolbarFrm = Nothing
        End If

        ' Clearing this flag returns GetShowForm to checking the password settings, logo and About
        ' flags.
        m_EditToolbarFrmSts = False

    End Sub
#End Region

#Region " LogoForm "
    '////////////////////////////////////////////////////////
    '//
    '// [LogoFormCreate()] - LogoForm (イメージロゴ設定) 作成
    '// [LogoFormDelete()] - LogoForm (イメージロゴ設定) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub LogoFormCreate()

        ' The existing LogoForm is disposed first, so only one logo settings form is held at a
        ' time.
        If (IsLogoForm = True) Then
            LogoFormDelete()
        End If
        LogoFrm = New LogoForm

        m_LogoFrmSts = True

    End Sub
    Public Sub LogoFormDelete()

        If (IsLogoForm = True) Then
            LogoFrm.Dispose()
            LogoFrm = Nothing
        End If

        ' Resetting only this flag leaves the password settings slot unchanged, even though
        ' GetShowForm checks that slot just before this one.
        m_LogoFrmSts = False

    End Sub
#End Region

#Region " LogoPasswordSettingsForm "
    '////////////////////////////////////////////////////////
    '//
    '// [LogoPasswordSettingsFormCreate()] - LogoPasswordSettingsForm (パスワード設定) 作成
    '// [LogoPasswordSettingsFormDelete()] - LogoPasswordSettingsForm (パスワード設定) 破棄
    '//
    '////////////////////////////////////////////////////////

    Public Sub LogoPasswordSettingsFormCreate()

        ' This tests IsLogoPasswordSetForm, which reads m_LogoPasswordSetSts, the flag this method
        ' sets at the end.
        If (IsLogoPasswordSetForm = True) Then
            LogoPasswordSettingsFormDelete()
        End If
        LogoPasswordSetFrm = New LogoPasswordSettingsForm

        m_LogoPasswordSetSts = True

    End Sub
    Public Sub LogoPasswordSettingsFormDelete()

        If (IsLogoPasswordSetForm = True) Then
            ' The form is disposed before the reference is cleared, the same order as every other
            ' Delete, so the property never refers to a disposed form once this method returns.
            LogoPasswordSetFrm.Dispose()
            LogoPasswordSetFrm = Nothing
        End If

        ' This is the last flag AllFormDelete resets, so after this call every slot reports
        ' absent.
        m_LogoPasswordSetSts = False

    End Sub
#End Region

End Class
