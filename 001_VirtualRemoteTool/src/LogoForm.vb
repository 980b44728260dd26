' Implements the dialog that picks a logo image, converts it to a file type and size the projector
' profile accepts, and hands the result to the owner for transfer. Each image change goes through
' ImageFileView, which loads the file into LdView and fills m_SelPicInfo. TransOptionInit then
' decides between as-is and converted output, MakeTempImageFile writes the temporary file,
' GetLogoFName picks which file counts, and DispTransImageFileSize shows its size against the
' limit. The owner is reached only through events: ProcessingStatus and LogoTransProcessingStatus
' are polled for busy state, and VRTUserAction carries the transfer, help and password requests.
' Every UI handler sets LocalProc as a reentrancy guard and must clear it on each exit path, or
' the dialog stops reacting.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports VirtualRemoteTool.ProfileFunctions
Imports VirtualRemoteTool.ProfileSubFunctions

''' <summary>
''' Expects Owner and Profile to be set before the form is shown, because Load reads both without
''' checks; AppCtlInf must also be set for the history load and save.
''' </summary>
Public Class LogoForm

    ''' <summary>
    ''' The native encoders all take an RGBA buffer of 4 bytes per pixel, write their encoded output
    ''' back into that same buffer, and return the output length in bytes; MakeTempImageFile sizes
    ''' the buffer with room to spare for this.
    ''' </summary>
    Public Declare Function makelogo Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer, ByVal location As Integer, ByVal protect As Integer) As Integer
    ''' <summary>
    ''' makelogo2 is chosen by MakeTempImageFile only when countcolor reports exactly 2 colors and
    ''' the profile's maximum file size is at most MAX_RUNlENGTHENCODING_LOGO_SIZE.
    ''' </summary>
    Public Declare Function makelogo2 Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer, ByVal location As Integer, ByVal protect As Integer) As Integer
    ''' <summary>
    ''' Returns the number of distinct colors in the RGBA buffer; the result only matters when it
    ''' equals 2, which selects makelogo2.
    ''' </summary>
    Public Declare Function countcolor Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer) As Integer

    '1MB作成用プロトタイプ宣言
    Public Declare Function makelogo_1MB Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer, ByVal location As Integer, ByVal protect As Integer) As Integer
    ''' <summary>
    ''' Declared alongside makelogo_1MB, but MakeTempImageFile calls only makelogo_1MB for the
    ''' large-size case, whatever the color count.
    ''' </summary>
    Public Declare Function makelogo2_1MB Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer, ByVal location As Integer, ByVal protect As Integer) As Integer

    'メーカー定義モデル名、OEMコードを記録
    Public Declare Function setHeader Lib "logo.dll" (ByVal model As String, ByVal oem As String, ByVal der As String, ByVal add As UInt32, ByVal sz As Integer) As Integer

    'DDP4421ロゴ作成用プロトタイプ宣言
    Public Declare Function makelogoDDP4421 Lib "logo.dll" (ByVal data As IntPtr, ByVal w As Integer, ByVal h As Integer) As Integer

    ''' <summary>
    ''' Error codes compared against Err.Number after image-control failures; the values run upward
    ''' from 20000, so LERR_NO_MEMORY is 20001, LERR_FILE_READ is 20007 and LERR_FILE_NOT_FOUND is
    ''' 20010.
    ''' </summary>
    Public Enum LEAD_ERROR
        LERR_FAILURE = 20000
        LERR_NO_MEMORY
        LERR_NO_BITMAP
        LERR_MEMORY_TOO_LOW
        LERR_FILE_LSEEK
        LERR_FILE_WRITE
        LERR_FILE_GONE
        LERR_FILE_READ
        LERR_INV_FILENAME
        LERR_FILE_FORMAT
        LERR_FILE_NOT_FOUND
        LERR_INV_RANGE
        LERR_IMAGE_TYPE
        LERR_INV_PARAMETER
        LERR_FILE_OPEN
        LERR_UNKNOWN_COMP
        LERR_NOT_SUPPORTED
        LERR_NOT_256_COLOR
        LERR_PRINTER
        LERR_CRC_CHECK
        LERR_QFACTOR
        LERR_TARGAINSTALL
        LERR_OutputType
        LERR_XORIGIN
        LERR_YORIGIN
        LERR_VIDEOTYPE
        LERR_BITPERPIXEL
        LERR_WINDOWSIZE
        LERR_NORMAL_ABORT
    End Enum
    ''' <summary>
    ''' Bits-per-pixel values: 1, 4, 8 and 24.
    ''' </summary>
    Public Const PALETTE_2COLOR As Short = 1
    Public Const PALETTE_16COLOR As Short = 4
    Public Const PALETTE_256COLOR As Short = 8
    Public Const PALETTE_FULLCOLOR As Short = 24

    ''' <summary>
    ''' Save parameters that SaveImageFile passes for the three JPEG choices; BMP, GIF and PNG saves
    ''' pass -1 instead.
    ''' </summary>
    Public Const COMMP_QUALITY_PRIORITY As Short = 2
    Public Const COMMP_STANDARD As Short = 10
    Public Const COMMP_RATE_PRIORITY As Short = 45


    ''' <summary>
    ''' These are the ComboItem.FormatType codes.
    ''' </summary>
    Public Const GIF_256COLORS As Short = 1
    ''' <summary>
    ''' Each code maps in SaveImageFile to a format, a bit depth and a parameter, and in
    ''' GetLogoFName and MakeTempImageFile to the temp-file extension: GIF gives .gif, both PNG
    ''' codes give .png, the three JPG codes give .jpg and the four BMP codes give .bmp.
    ''' </summary>
    Public Const PNG_256COLORS As Short = 2
    Public Const PNG_FULLCOLORS As Short = 3
    Public Const JPG_QUALITY_PRIORITY As Short = 4
    Public Const JPG_COMMP_STANDARD As Short = 5
    Public Const JPG_COMMP_RATE_PRIORITY As Short = 6
    Public Const BMP_2COLORS As Short = 7
    Public Const BMP_16COLORS As Short = 8
    Public Const BMP_256COLORS As Short = 9
    Public Const BMP_FULLCOLORS As Short = 10

    ''' <summary>
    ''' Preview rectangle for LdView: the image is scaled to fit 262 by 212 at offset (8, 44) and
    ''' centred on the shorter axis.
    ''' </summary>
    Const IMAGEOFFSETX As Integer = 8
    Const IMAGEOFFSETY As Integer = 44
    Const IMAGEVIEWX As Integer = 262
    Const IMAGEVIEWY As Integer = 212

    'ランレングスイメージ時画像容量上限サイズ(64KB)
    Public Const MAX_RUNlENGTHENCODING_LOGO_SIZE As Integer = 65536
    '1MB作成時の最大圧縮サイズ
    Public Const MAX_RUNlENGTHENCODING_LOGO_SIZE_1M As Integer = 1024000

    ''' <summary>
    ''' Width and height must be multiples of this value when the profile sets a resolution-multiple
    ''' restriction; SaveImageFile pads odd sizes up to the next multiple.
    ''' </summary>
    Const RESOLUTION_MULTIPLES_SIZE As Integer = 2

    ''' <summary>
    ''' Combined as &amp;H320 for the Combine call that places the source image onto the padded
    ''' black canvas.
    ''' </summary>
    Private Const CB_DST_0 As Short = &H20
    Private Const CB_OP_ADD As Short = &H300

    ''' <summary>
    ''' Values stored in LogoControlType and forwarded unchanged in the transfer request; a new form
    ''' starts at Unknown (7).
    ''' </summary>
    Public Enum LogoControlTypeVal As Integer
        Einstein = 0
        Bach
        Pnoenix
        Plato
        Plato2
        Chopin
        Sting
        Unknown
    End Enum

    ''' <summary>
    ''' The owner handles these events; the two status delegates return their answer through the
    ''' ByRef argument, so with no handler attached the status stays False.
    ''' </summary>
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    Public Delegate Sub ProcessingStatusDelegate(ByRef Status As Boolean)
    Public Delegate Sub LogoTransProcessingStatusDelegate(ByRef Status As Boolean)

    Public Event VRTUserAction As VRTUserActionDelegate
    Public Event ProcessingStatus As ProcessingStatusDelegate
    Public Event LogoTransProcessingStatus As LogoTransProcessingStatusDelegate
    ''' <summary>
    ''' Filled by ImageFileView from the image control's file info for the current selection;
    ''' TransOptionInit reads nFormat, nBits, nCompress and blAnimation to decide whether the file
    ''' can go out unchanged.
    ''' </summary>
    Public Structure SELECT_PICFILE_INFO
        Dim nFormat As Short              '' Image Format
        Dim nLeadWidth As Short           '' Image width
        Dim nLeadHeight As Short          '' Image height
        Dim nBits As Short                '' Bits per pixel
        Dim nXRes As Short                '' Resolution in pixels per inch horizontally
        Dim nYRes As Short                '' Resolution in pixels per inch vertically
        Dim nPage As Short                '' number of pages
        Dim nSizeDisk As Integer          '' Size on disk
        Dim nSizeMem As Integer           '' Size in memory
        Dim nCompress As String           '' Compression Type
        Dim sFileName As String           '' File name
        Dim blAnimation As Boolean        '' Animation
    End Structure

    ''' <summary>
    ''' Bound to LogoTransErrorEndReqProcSub in the constructor so that LogoTransErrorEndReqProc can
    ''' post it to the UI thread.
    ''' </summary>
    Private m_LogoEnd As LogoEndDelegate

    ''' <summary>
    ''' True while cmdOpen_Click is inserting a new history entry, so that
    ''' cboSelFile_SelectedIndexChanged skips reloading a file that was just loaded.
    ''' </summary>
    Private m_cmdOpenProc As Boolean
    Private m_SelPicInfo As SELECT_PICFILE_INFO
    Private m_LogoTempFName As String
    Private m_LogoFileOpenPath As String

    Private m_PreviewForm As LogoPreviewForm = Nothing        '' Preview Form
    Private m_AppCtlInf As AppControlInfo = Nothing
    Private m_Profile As ProfileModel = Nothing

    Private m_Resources As ResourceAccess = Nothing

    ''' <summary>
    ''' Reentrancy guard shared by all handlers: set on entry, cleared on every exit, and checked
    ''' first so that control events raised by the form's own changes return at once.
    ''' </summary>
    Private m_LocalProc As Boolean
    Private m_LogoControlType As Integer
    ''' <summary>
    ''' Size limit used only for the Take1 run-length type; it is set from outside through
    ''' ChangeMaxLogoSizeProc and shown in TransMaxSizeD.
    ''' </summary>
    Private m_ChopinMaxLogoSize As Integer

    ''' <summary>
    ''' ResourceAccess is created before InitializeComponent so that later steps can read strings;
    ''' the remaining fields are reset to their idle values.
    ''' </summary>
    Public Sub New()

        m_Resources = New ResourceAccess("VirtualRemoteTool")
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        m_cmdOpenProc = False
        m_SelPicInfo = New SELECT_PICFILE_INFO
        m_LogoTempFName = Nothing
        m_LogoFileOpenPath = Nothing
        m_PreviewForm = Nothing
        m_LocalProc = False
        m_LogoControlType = LogoControlTypeVal.Unknown
        m_ChopinMaxLogoSize = 0

        m_LogoEnd = New LogoEndDelegate(AddressOf LogoTransErrorEndReqProcSub)

    End Sub

    ''' <summary>
    ''' Plain accessors over the private fields; only ChopinMaxLogoSize has a side effect.
    ''' </summary>
    Public Property cmdOpenProc() As Boolean
        Get
            Return m_cmdOpenProc
        End Get
        Set(ByVal Value As Boolean)
            m_cmdOpenProc = Value
        End Set
    End Property

    Public Property SelPicInfo() As SELECT_PICFILE_INFO
        Get
            Return m_SelPicInfo
        End Get
        Set(ByVal Value As SELECT_PICFILE_INFO)
            m_SelPicInfo = Value
        End Set
    End Property

    Public Property LogoTempFName() As String
        Get
            Return m_LogoTempFName
        End Get
        Set(ByVal Value As String)
            m_LogoTempFName = Value
        End Set
    End Property

    Public Property LogoFileOpenPath() As String
        Get
            Return m_LogoFileOpenPath
        End Get
        Set(ByVal Value As String)
            m_LogoFileOpenPath = Value
        End Set
    End Property

    Public Property PreviewForm() As LogoPreviewForm
        Get
            Return m_PreviewForm
        End Get
        Set(ByVal Value As LogoPreviewForm)
            m_PreviewForm = Value
        End Set
    End Property

    Public Property AppCtlInf() As AppControlInfo
        Get
            Return Me.m_AppCtlInf
        End Get
        Set(ByVal Value As AppControlInfo)
            Me.m_AppCtlInf = Value
        End Set
    End Property

    Public Property Profile() As ProfileModel
        Get
            Return Me.m_Profile
        End Get
        Set(ByVal Value As ProfileModel)
            Me.m_Profile = Value
        End Set
    End Property

    ''' <summary>
    ''' Asks the owner whether another operation is running by raising ProcessingStatus and
    ''' returning whatever the handler wrote into the ByRef flag.
    ''' </summary>
    Private ReadOnly Property IsProcessing() As Boolean
        Get
            Dim Status As Boolean
            RaiseEvent ProcessingStatus(Status)
            Return Status
        End Get
    End Property

    ''' <summary>
    ''' Same polling pattern as IsProcessing, but for a logo transfer in progress; nearly every
    ''' handler returns early when this is True.
    ''' </summary>
    Private ReadOnly Property IsLogoTransProcessing() As Boolean
        Get
            Dim Status As Boolean
            RaiseEvent LogoTransProcessingStatus(Status)
            Return Status
        End Get
    End Property

    Public Property LocalProc() As Boolean
        Get
            Return m_LocalProc
        End Get
        Set(ByVal Value As Boolean)
            m_LocalProc = Value
        End Set
    End Property

    Public Property LogoControlType() As Integer
        Get
            Return m_LogoControlType
        End Get
        Set(ByVal Value As Integer)
            m_LogoControlType = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the value also refreshes the TransMaxSizeD label, so the label always shows the
    ''' current limit.
    ''' </summary>
    Public Property ChopinMaxLogoSize() As Integer
        Get
            Return m_ChopinMaxLogoSize
        End Get
        Set(ByVal Value As Integer)
            m_ChopinMaxLogoSize = Value
            ' Shows the limit followed by the unit string LOGO_WIN6, for example "65536 " plus
            ' that string.
            TransMaxSizeD.Text = m_ChopinMaxLogoSize.ToString() & " " & m_Resources.GetString("LOGO_WIN6")
        End Set
    End Property

    ' フォームのロード終了時の処理 
    Private Sub LogoForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Sets up fonts, position, the format list, the history, and the initial disabled state of
        ' the controls; nothing is enabled until an image is loaded.
        Dim font As System.Drawing.Font

        ' Font name and size come from resources; Single.Parse throws if the size string is not a
        ' number.
        font = New System.Drawing.Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)
        Call FormFontInit(Me, font)
        Me.StartPosition = FormStartPosition.Manual
        ' Centres on the owner's location, so the form must be shown with an owner.
        Call FormCenteringPoint(Me, Owner.Location)
        fraLogoProc.Text = ""
        lblTransSizeD.Text = ""
        TransMaxSizeD.Text = ""
        TransMaxSizeF.Visible = False
        TransMaxSizeD.Visible = False
        ' サポートフォーマット 
        If Not m_Profile.Func.UseLogoRunLengthEncoding AndAlso m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.Sf_f3Standard Then
            ' The format list depends on the profile: JPEG-only choices without run-length
            ' encoding on Sf_f3Standard, full-color BMP for Take1 run-length, full-color PNG for
            ' PNG-only models, otherwise all ten choices; the plain run-length case (not Take1)
            ' falls into the full list.
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12107"), JPG_COMMP_STANDARD))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12108"), JPG_QUALITY_PRIORITY))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12109"), JPG_COMMP_RATE_PRIORITY))
        ElseIf m_Profile.Func.UseLogoRunLengthEncoding AndAlso m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
            ' Take1 run-length encoding feeds the native encoder from a 24-bit BMP, so that is the
            ' only choice offered.
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12106"), BMP_FULLCOLORS))
        ElseIf Me.IsOnlyFullColorPNGImageModel() Then
            ' PNG-only models can only take full-color PNG, so the list has just that one entry.
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12111"), PNG_FULLCOLORS))
        Else
            ' Full list for profiles with no special restriction; TransOptionInit later preselects
            ' the standard JPEG entry.
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12103"), BMP_2COLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12104"), BMP_16COLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12105"), BMP_256COLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12106"), BMP_FULLCOLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12107"), JPG_COMMP_STANDARD))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12108"), JPG_QUALITY_PRIORITY))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12109"), JPG_COMMP_RATE_PRIORITY))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12110"), PNG_256COLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12111"), PNG_FULLCOLORS))
            cmbFormat.Items.Add(New ComboItem(m_Resources.GetString("RES_12112"), GIF_256COLORS))
        End If

        '　LEADコンポーネントのロック解除
        LdView.UnlockSupport(1, "YOUR_LEAD_UNLOCK_KEY")

        '　一次ファイル名設定
        LogoTempFName = CommonLib.TempPathFname("logo.tmp")

        ' メニューMRU読み込み 
        LogoParamLoad()

        ' Run-length models always convert, so the convert option is checked and the combo is
        ' moved to the BMP entry the encoder needs.
        Dim findCode As Short


        ' Selection is made by searching the combo for a FormatType and not by a fixed index,
        ' because the list contents depend on the branch taken above.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            _optType_1.Checked = True

            ' Take1 uses full-color BMP; the other run-length types use 256-color BMP, which comes
            ' from the full list.
            If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                findCode = BMP_FULLCOLORS
            Else
                findCode = BMP_256COLORS
            End If

            Dim idx As Integer
            Dim item As ComboItem
            ' Stops at the first item whose FormatType matches findCode; idx is then that item's
            ' index.
            For idx = 0 To cmbFormat.Items.Count


                item = CType(cmbFormat.Items(idx), ComboItem)

                If item.FormatType = findCode Then
                    Exit For
                End If
            Next idx

            cmbFormat.SelectedIndex = idx

        ElseIf Me.IsOnlyFullColorPNGImageModel() Then
            ' PNG-only models keep the as-is option checked, yet still select the full-color PNG
            ' item so GetLogoFName and MakeTempImageFile have a valid SelectedItem.
            _optType_0.Checked = True

            Dim idx As Integer
            Dim item As ComboItem
            For idx = 0 To cmbFormat.Items.Count


                item = CType(cmbFormat.Items(idx), ComboItem)

                If item.FormatType = PNG_FULLCOLORS Then
                    Exit For
                End If
            Next idx

            cmbFormat.SelectedIndex = idx

        Else
            ' For other profiles the combo keeps no selection here; TransOptionInit sets one when
            ' an image is loaded.
            _optType_0.Checked = True
        End If

 
        ' プレート番号パスワード 
        '------------------------

        If m_Profile.Func.LogoPasswordSettings = True Then
            ' The password button is shown only when the profile enables logo password settings.
            btnPasswordSettings.Visible = True
        Else
            btnPasswordSettings.Visible = False
        End If

        ' コントロール初期化 
        _optType_0.Enabled = False
        ' These stay disabled until cboSelFile_SelectedIndexChanged finds a loaded bitmap.
        _optType_1.Enabled = False
        cmbFormat.Enabled = False
        cmdPreview.Enabled = False
        cmdTrans.Enabled = False

        ' Pixel scale mode, so the size and position values below are in pixels.
        LdView.ScaleMode = 3


        ' オリジナル窓 
        LdView.Left = IMAGEOFFSETX
        ' Starts the preview at the full rectangle; ImageFileView resizes it for each image's
        ' aspect ratio.
        LdView.Top = IMAGEOFFSETY
        LdView.Width = IMAGEVIEWX
        LdView.Height = IMAGEVIEWY
        ' Display settings for the visible preview control.
        LdView.PaintDither = 1
        LdView.PaintPalette = 0
        LdView.AutoRepaint = True
        LdView.CtlAutoSize = False
        LdView.AutoSetRects = True
        LdView.PaintSizeMode = 1
        LdView.Enabled = False
        ' LdWork1 and LdWork2 are hidden scratch controls used by SaveImageFile for padding and by
        ' cmdTrans_Click to measure the file that will be sent.
        LdWork1.ScaleMode = 3
        LdWork1.BorderStyle = 0
        LdWork1.Enabled = False
        LdWork1.Visible = False
        LdWork2.ScaleMode = 3
        LdWork2.BorderStyle = 0
        LdWork2.Enabled = False
        LdWork2.Visible = False

    End Sub

    ' フォームのクローズ終了時の処理 
    Private Sub LogoForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A user close is refused while a transfer or a local operation runs; closes for any other
        ' reason proceed to clean up.
        If (e.CloseReason = CloseReason.UserClosing AndAlso Me.IsLogoTransProcessing) OrElse _
           (e.CloseReason = CloseReason.UserClosing AndAlso Me.LocalProc) Then
            e.Cancel = True
            Exit Sub
        End If

        ' Holds the guard during cleanup so the combo changes caused by saving history do not
        ' start handlers.
        Me.LocalProc = True

        '　一次ファイル削除
        DeleteLogoTempFile(LogoTempFName & ".jpg")
        ' Removes every possible temp output, since MakeTempImageFile may have written any of
        ' these extensions during the session.
        DeleteLogoTempFile(LogoTempFName & ".bmp")
        DeleteLogoTempFile(LogoTempFName & ".png")
        DeleteLogoTempFile(LogoTempFName & ".gif")

        ' コントロール情報保存 
        LogoParamSave()

        ' History is saved after the temp files are gone; the combo order becomes the saved MRU
        ' order.
        Me.LocalProc = False
    End Sub

    Private Sub cboSelFile_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSelFile.SelectedIndexChanged
        ' Static so the chosen index survives calls; it is reset to -1 on every exit that changes
        ' the selection.
        Static OldIndex As Integer = -1
        Dim ImgFPath As String

        ' Handles selection of a history entry: loads the image, sets the conversion options,
        ' writes the temp file and shows its size, or removes the entry if the image cannot be
        ' used.
        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        If cboSelFile.SelectedIndex < 0 Then
            Exit Sub
        End If

        Me.LocalProc = True
        Me.Cursor = Cursors.WaitCursor

        ' Saved before any work because DeleteViewImage and list edits below change SelectedIndex.
        OldIndex = cboSelFile.SelectedIndex

        ' The combo items are file paths, as inserted by cmdOpen_Click or LogoParamLoad.
        ImgFPath = VB6.GetItemString(cboSelFile, OldIndex)

        ' When cmdOpen_Click triggered this change the image is already in LdView, so loading
        ' again is skipped.
        If Me.cmdOpenProc = False Then
            System.Windows.Forms.Application.DoEvents()
            ImageFileView(ImgFPath)
        End If

        '　画像読み込み初期処理
        If LdView.Bitmap > 0 Then
            ' Run-length and PNG-only models keep the option controls disabled because their
            ' output type is fixed.
            If m_Profile.Func.UseLogoRunLengthEncoding = False AndAlso IsOnlyFullColorPNGImageModel() = False Then
                _optType_0.Enabled = True
                _optType_1.Enabled = True
                cmbFormat.Enabled = True
            End If

            cmdPreview.Enabled = True
            cmdTrans.Enabled = True

            '　画像読み込み
            Call TransOptionInit()
            ' TransOptionInit must run before MakeTempImageFile, since it sets the option and
            ' format that the temp file is built from; if writing fails, the entry is dropped from
            ' history and the view is cleared.
            If MakeTempImageFile() = False Then
                cboSelFile.Items.RemoveAt(OldIndex)
                DeleteViewImage()
                OldIndex = -1
                Me.Cursor = Cursors.Default
                Me.LocalProc = False
                Exit Sub
            End If

            ' Only shown after the temp file exists, because the size is read from the file
            ' GetLogoFName returns.
            Call DispTransImageFileSize()

            ' The format combo is usable only when the convert option is checked.
            If m_Profile.Func.UseLogoRunLengthEncoding = False AndAlso IsOnlyFullColorPNGImageModel() = False Then
                If _optType_0.Checked = True Then
                    cmbFormat.Enabled = False
                Else
                    cmbFormat.Enabled = True
                End If
            End If

            ' Restores the saved selection if something during processing changed it, as long as
            ' that index still exists.
            If OldIndex <> cboSelFile.SelectedIndex Then
                If OldIndex <= (cboSelFile.Items.Count - 1) Then
                    cboSelFile.SelectedIndex = OldIndex
                End If
            End If
        Else
            '　ファイル選択(MRU)削除
            cboSelFile.Items.RemoveAt(OldIndex)
            ' No bitmap means the file could not be loaded, so it is removed from history.
            DeleteViewImage()
        End If

        ' Shared exit: resets the saved index, the cursor and the guard.
        OldIndex = -1
        Me.Cursor = Cursors.Default
        Me.LocalProc = False
    End Sub

    Private Sub cmbFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFormat.SelectedIndexChanged

        ' Rebuilds the temp file in the newly chosen format and refreshes the size display.
        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        ' Any runtime error jumps to CBO_FORMAT_ERR, which shows a save error and clears the view.
        On Error GoTo CBO_FORMAT_ERR
        Me.LocalProc = True
        '　画像読み込み
        If LdView.Bitmap > 0 Then
            ' Nothing is written when no image is loaded; only the guard is reset.
            Me.Cursor = Cursors.WaitCursor
            If MakeTempImageFile() = False Then
                DeleteViewImage()
                Me.Cursor = Cursors.Default
                Me.LocalProc = False
                Exit Sub
            End If

            '　ファイルサイズ表示
            Call DispTransImageFileSize()
            Me.Cursor = Cursors.Default
        End If

        ' Normal path: clears the guard before the Exit Sub that keeps control out of the error
        ' block.
        Me.LocalProc = False

        Exit Sub
        '　エラー処理ルーチン
CBO_FORMAT_ERR:
        ' After the message and cleanup, Resume Next continues at the statement after the one that
        ' failed.
        Dim sAppName As String
        sAppName = m_Resources.GetString("CommonAppName")
        MessageBox.Show(m_Resources.GetString("LOGO_ERR3"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' 画像解放
        DeleteViewImage()
        Me.LocalProc = False

        Resume Next

    End Sub

    Private Sub _optType_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optType_0.Click
        ' Chooses sending the image as it is; a temp file is still written when the size must be
        ' padded to the required multiple.
        System.Console.WriteLine("_optType_0_Click")

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If
        ' MakeTempImageFile(True) picks the output type from the profile instead of the combo,
        ' because the image cannot go out unchanged once it is padded.
        Me.LocalProc = True
        '　画像読み込み
        If IsMultipleResolutionLimit() Then
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' When no padding is needed no file is written, and GetLogoFName returns the original
            ' file.
            If MakeTempImageFile(True) = False Then
                Me.Cursor = Cursors.Default
                DeleteViewImage()
                Me.LocalProc = False
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        End If

        ' サイズ表示
        Call DispTransImageFileSize()

        ' As-is leaves no format choice, so the combo is disabled.
        If m_Profile.Func.UseLogoRunLengthEncoding = False AndAlso IsOnlyFullColorPNGImageModel() = False Then
            cmbFormat.Enabled = False
        End If

        Me.LocalProc = False

    End Sub

    Private Sub _optType_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optType_1.Click
        ' Chooses conversion through the format combo; the temp file is rebuilt only when padding
        ' is needed, otherwise the file from the last combo change is reused.
        System.Console.WriteLine("_optType_1_Click")

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If
        Me.LocalProc = True
        '　画像読み込み
        If IsMultipleResolutionLimit() Then

            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' Called without the flag, so the combo's selected format decides the output type.
            If MakeTempImageFile() = False Then
                Me.Cursor = Cursors.Default
                DeleteViewImage()
                Me.LocalProc = False
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        End If

        ' サイズ表示
        Call DispTransImageFileSize()

        ' Conversion needs the combo, so it is enabled for every profile that allows a choice.
        If m_Profile.Func.UseLogoRunLengthEncoding = False AndAlso IsOnlyFullColorPNGImageModel() = False Then
            cmbFormat.Enabled = True
        End If

        Me.LocalProc = False
    End Sub

    Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        ' Lets the user browse for an image, loads it, and puts it at the top of the history,
        ' which in turn triggers the full selection processing.
        Dim i As Short
        Dim FPath, sExt As String
        Dim sAppName As String

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        ' cmdOpenProc tells the selection handler that the image is already loaded.
        Me.LocalProc = True
        Me.cmdOpenProc = True

        '　ファイルオープン処理 
        FPath = Me.SelectImageFile(0)

        ' An empty path means the dialog was cancelled or failed; both flags are cleared before
        ' returning.
        If FPath = "" Then
            Me.cmdOpenProc = False
            Me.LocalProc = False
            Exit Sub
        End If

        '　イメージファイルのみ処理
        sExt = Me.ParsePath(FPath, ParseType.EXT)
        ' Extension check is case-insensitive: "PNG" and "png" are both accepted.
        sExt = sExt.ToLower()

        ' Only bmp, gif, jpe, jpeg, jpg and png pass; anything else gives the LOGO_ERR7 message.
        If (sExt = "bmp") Or (sExt = "gif") Or (sExt = "jpe") Or (sExt = "jpeg") Or (sExt = "jpg") Or (sExt = "png") Then
        Else
            sAppName = m_Resources.GetString("CommonAppName")
            MessageBox.Show(m_Resources.GetString("LOGO_ERR7"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.cmdOpenProc = False
            Me.LocalProc = False
            Exit Sub
        End If

        '　イメージ読み込み
        System.Windows.Forms.Application.DoEvents()
        ' ImageFileView reports its own errors; success is judged afterward by whether LdView
        ' holds a bitmap.
        ImageFileView(FPath)

        '　画像読み込み
        If LdView.Bitmap > 0 Then
            ' An existing entry for the same path is removed first, comparing without case, so the
            ' file appears only once.
            For i = 0 To cboSelFile.Items.Count - 1
                If (StrComp(VB6.GetItemString(cboSelFile, i), FPath, CompareMethod.Text) = 0) Then
                    cboSelFile.Items.RemoveAt(i)
                    Exit For
                End If
            Next

            ' When the list is full the last entry is dropped before inserting, keeping the count
            ' at LOGO_SEL_HIST_MAX.
            If (cboSelFile.Items.Count) = HistSetting.LOGO_SEL_HIST_MAX Then
                cboSelFile.Items.RemoveAt(HistSetting.LOGO_SEL_HIST_MAX - 1)
            End If

            '　ファイル選択(MRU)に追加
            cboSelFile.Items.Insert(0, FPath)

            ' The guard is cleared before changing the selection so the selection handler actually
            ' runs.
            Me.LocalProc = False
            ' Going through -1 makes sure a change event fires even if index 0 was already
            ' selected; the -1 event itself returns early in the handler.
            cboSelFile.SelectedIndex = -1
            cboSelFile.SelectedIndex = 0
        Else
            ' 画像解放
            DeleteViewImage()
        End If
        ' Both flags are cleared after the handler has run, also on the failed-load path.
        Me.cmdOpenProc = False
        Me.LocalProc = False

    End Sub

    ' イベント プロシージャ 
    Private Sub cmdPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPreview.Click
        ' Shows the file that would be sent in a modal preview window.
        Dim sMsg As String
        Dim sTemp As String
        Dim sLogoFile As String

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        Me.LocalProc = True

        ' For run-length models the original image is previewed, because the temp .bmp holds
        ' encoder output and not a regular image.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            sLogoFile = SelPicInfo.sFileName
        Else
            sLogoFile = GetLogoFName()
        End If

        ' Missing files are reported with the path appended to the LOGO_ERR13 text.
        If File.Exists(sLogoFile) = False Then
            sTemp = m_Resources.GetString("CommonAppName")
            sMsg = m_Resources.GetString("LOGO_ERR13")
            sMsg = AppendStringMsg(sMsg, sLogoFile)
            MessageBox.Show(sMsg, sTemp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.LocalProc = False
            Exit Sub
        End If

        ' The preview form lives only for the modal call; it is disposed and the property cleared
        ' afterward.
        Me.PreviewForm = New LogoPreviewForm
        Me.PreviewForm.ViewFileName = sLogoFile
        Me.PreviewForm.ShowDialog(Me)
        Me.PreviewForm.Dispose()
        Me.PreviewForm = Nothing

        Me.LocalProc = False
    End Sub

    Private Sub cmdTrans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrans.Click

        ' Checks that the file to send exists, fits the size limit and has a type the profile
        ' accepts, then raises a LogoTransExecute request carrying the file, its dimensions and
        ' the limits.
        Dim sAppName, sMsg As String
        Dim FSize, MaxSize As Long
        Dim LogoFile As String
        Dim Extension As String

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.IsProcessing Then
            Exit Sub
        End If

        ' Checks the owner's busy state and requires a loaded image before taking the guard.
        If LdView.Bitmap = 0 Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        Me.LocalProc = True

        sAppName = m_Resources.GetString("CommonAppName")
        sMsg = Nothing


        ' The same selection rule used for the size display decides which file is sent.
        LogoFile = GetLogoFName()

        If Not File.Exists(LogoFile) Then
            sMsg = m_Resources.GetString("LOGO_ERR13")
            sMsg = AppendStringMsg(sMsg, LogoFile)
            MessageBox.Show(sMsg, sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.LocalProc = False
            Exit Sub
        End If

        ' The limit below repeats the rule in DispTransImageFileSize, so the red size label and
        ' this check agree.
        FSize = GetImageFileSize(LogoFile)

        ' Run-length uses the Take1 limit or the profile file limit; the small-size profile uses
        ' 65533; restricted profiles use LogoMaxFileSize; others allow up to LogoMaxDataSize
        ' bytes.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                MaxSize = Me.ChopinMaxLogoSize
            Else
                MaxSize = m_Profile.Func.LogoMaxFileSize
            End If
        ElseIf m_Profile.SubFunc.LogoSupportImageSize = LogoSupportImageSizeVal.LimitUnder32768byte Then
            ' With the >= test below, files up to 65532 bytes pass.
            MaxSize = 65533
        ElseIf m_Profile.Func.UseRestrict Then
            MaxSize = m_Profile.Func.LogoMaxFileSize
        Else
            ' The +1 turns the >= test into "at most LogoMaxDataSize": with a data size of 1000,
            ' MaxSize is 1001, so a 1000-byte file passes and a 1001-byte file is refused.
            MaxSize = m_Profile.Func.LogoMaxDataSize + 1
        End If

        ' Size refusals append the limit to the LOGO_ERR17 text.
        If FSize >= MaxSize Then
            sMsg = m_Resources.GetString("LOGO_ERR17")
            sMsg = AppendStringMsg(sMsg, MaxSize.ToString())
            MessageBox.Show(sMsg, sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.LocalProc = False
            Exit Sub
        End If

        ' Type support is checked only without run-length encoding; the run-length path always
        ' produces the encoder's own output.
        If m_Profile.Func.UseLogoRunLengthEncoding = False Then
            ' Files named LogoBmp.tmp, LogoJpg.tmp, LogoPng.tmp or LogoGif.tmp are typed by their
            ' name; any other file is typed by its extension.
            Extension = ParsePath(LogoFile, ParseType.NAME)

            ' An extension outside the four handled types passes without a support check.
            Select Case Extension
                Case "LogoBmp.tmp"
                    Extension = "bmp"
                Case "LogoJpg.tmp"
                    Extension = "jpg"
                Case "LogoPng.tmp"
                    Extension = "png"
                Case "LogoGif.tmp"
                    Extension = "gif"
                Case Else
                    Extension = ParsePath(LogoFile, ParseType.EXT)
            End Select

            ' Each type is checked against the IsPjSupport functions, each with its own message; a
            ' failure clears the guard and stops.
            Extension = Extension.ToLower()
            Select Case Extension
                Case "bmp"
                    If Not IsPjSupportBMP() Then
                        MessageBox.Show(m_Resources.GetString("MsgLogoBmpFormatNotSupport"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.LocalProc = False
                        Exit Sub
                    End If
                Case "jpg", "jpeg"
                    If Not IsPjSupportJPEG() Then
                        MessageBox.Show(m_Resources.GetString("RES_12114"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.LocalProc = False
                        Exit Sub
                    End If
                Case "png"
                    If Not IsPjSupportPNG() Then
                        MessageBox.Show(m_Resources.GetString("RES_12115"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.LocalProc = False
                        Exit Sub
                    End If
                Case "gif"
                    If Not IsPjSupportGIF() Then
                        MessageBox.Show(m_Resources.GetString("RES_12116"), sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.LocalProc = False
                        Exit Sub
                    End If
            End Select

        End If

        ' Errors while measuring the file or raising the event are caught below and mapped to a
        ' message.
        Try
            Dim e As LogoActionEventArgs = New LogoActionEventArgs

            e.ImageFile = GetLogoFName()

            ' Run-length dimensions come from the loaded view; otherwise the file to send is
            ' loaded into LdWork1, so padded sizes from SaveImageFile are reported and not the
            ' original ones.
            If m_Profile.Func.UseLogoRunLengthEncoding = True Then
                e.BitmapWidth = CLng(LdView.BitmapWidth())
                e.BitmapHeight = CLng(LdView.BitmapHeight())
            Else
                ' LdWork1 is emptied before and after the measurement so no bitmap stays in the
                ' scratch control.
                If (LdWork1.Bitmap > 0) Then
                    LdWork1.Bitmap = 0
                End If

                ' Load and GetFileInfo throw on unreadable files, which sends control to the Catch
                ' block.
                LdWork1.Load(e.ImageFile, 0, 0, -1)
                LdWork1.GetFileInfo(e.ImageFile, -1)
                e.BitmapWidth = CLng(LdWork1.BitmapWidth())
                e.BitmapHeight = CLng(LdWork1.BitmapHeight())

                If (LdWork1.Bitmap > 0) Then
                    LdWork1.Bitmap = 0
                End If

            End If

            ' MaxLogoSize carries the same limit used in the check above, so the receiver can
            ' enforce it again.
            e.RunLengthEncoding = m_Profile.Func.UseLogoRunLengthEncoding
            e.RunLengthEncodingType = m_Profile.Func.RunLengthEncodingType
            e.LogoControlType = Me.LogoControlType
            e.MaxLogoSize = MaxSize
            ' Copies the profile's extended parameters into the request.
            e.LogoExtParams.Copy(m_Profile.LogoExtParams)

            ' The request goes to the owner through VRTUserAction; the owner performs the transfer
            ' and reports busy state through LogoTransProcessingStatus.
            Dim vrtEx As VRTActionEventArgs
            vrtEx = New VRTActionEventArgs
            vrtEx.UserAction = VRTActionEventArgs.Action.LogoTransExecute
            vrtEx.Param = e

            ' The guard is released once the event returns.
            RaiseEvent VRTUserAction(Me, vrtEx)

            Me.LocalProc = False
        Catch exx As Exception
            ' Frees LdWork1 before reporting, then maps Err.Number to a message; code 2 shows
            ' nothing, and unmatched codes keep the generic LOGO_ERR4 text.
            Console.WriteLine(exx.Message())

            If LdWork1.Bitmap > 0 Then
                LdWork1.Bitmap = 0
            End If

            Dim sMs As String
            ' File-not-found and open errors share one message, as do the two memory errors and
            ' the format and unsupported errors.
            If Not (Err.Number = 2) Then
                sMs = m_Resources.GetString("LOGO_ERR4")
                Select Case Err.Number
                    Case LEAD_ERROR.LERR_FILE_NOT_FOUND, LEAD_ERROR.LERR_FILE_OPEN
                        sMs = m_Resources.GetString("LOGO_ERR1")
                    Case LEAD_ERROR.LERR_FILE_READ
                        sMs = m_Resources.GetString("LOGO_ERR2")
                    Case LEAD_ERROR.LERR_FILE_WRITE
                        sMs = m_Resources.GetString("LOGO_ERR3")
                    Case LEAD_ERROR.LERR_NO_MEMORY, LEAD_ERROR.LERR_MEMORY_TOO_LOW
                        sMs = m_Resources.GetString("LOGO_ERR6")
                    Case LEAD_ERROR.LERR_FILE_FORMAT, LEAD_ERROR.LERR_NOT_SUPPORTED
                        sMs = m_Resources.GetString("LOGO_ERR7")
                    Case Else

                End Select
                MessageBox.Show(sMs, m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
            Me.LocalProc = False


        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Closes only when idle; while a transfer runs the button does nothing, and FormClosing
        ' blocks a user close for the same case.
        If Me.LocalProc Then
            Exit Sub
        End If

        ' LogoTransErrorEndReqProcSub uses this button, so a posted close request also honors both
        ' checks.
        If Me.IsLogoTransProcessing = False Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        Dim sParam As String

        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        Me.LocalProc = True

        ' The help topic string comes from resources and goes to the owner as the event's Param.
        sParam = New String(m_Resources.GetString("ViewHelpLogo"))
        Dim e As VRTActionEventArgs = New VRTActionEventArgs
        e.UserAction = VRTActionEventArgs.Action.ViewHelp
        e.Param = sParam
        RaiseEvent VRTUserAction(Me, e)

        Me.LocalProc = False
    End Sub

    Private Sub btnPasswordSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnPasswordSettings.Click
        If Me.IsLogoTransProcessing Then
            Exit Sub
        End If

        If Me.IsProcessing Then
            Exit Sub
        End If

        If Me.LocalProc Then
            Exit Sub
        End If

        Me.LocalProc = True

        ' Asks the owner to open the password settings; the button is only visible when the
        ' profile enables it.
        Dim ee As VRTActionEventArgs = New VRTActionEventArgs
        ee.UserAction = VRTActionEventArgs.Action.ViewLogoPasswordSettings
        RaiseEvent VRTUserAction(Me, ee)

        Me.LocalProc = False
    End Sub

    ''' <summary>
    ''' Refills the history combo from the application options; entries are numbered from 1 and
    ''' missing ones are skipped.
    ''' </summary>
    Private Sub LogoParamLoad()
        Dim FName As String
        Dim i As Integer


        ' An entry that is Nothing is skipped, so the combo can end up with fewer items than
        ' LogoSelCnt.
        For i = 1 To Me.m_AppCtlInf.AppOption.Hist.LogoSelCnt
            FName = Me.m_AppCtlInf.AppOption.Hist.GetLogoImgFile(i)
            If FName IsNot Nothing Then
                cboSelFile.Items.Add(FName)
            End If
        Next

        ' The last browse directory is kept, but SelectImageFile does not read it when choosing
        ' the initial directory.
        LogoFileOpenPath = Me.m_AppCtlInf.AppOption.Hist.LogoFileOpenPath

    End Sub

    ''' <summary>
    ''' Writes the combo contents back as the new history, mapping combo index i-1 to history slot
    ''' i.
    ''' </summary>
    Private Sub LogoParamSave()
        Dim FName As String
        Dim i As Integer

        ' The count is taken from the combo, so entries removed during the session shrink the
        ' saved history.
        Me.m_AppCtlInf.AppOption.Hist.LogoSelCnt = cboSelFile.Items.Count

        ' For example, a combo of three paths becomes slots 1, 2 and 3 in the same order.
        For i = 1 To Me.m_AppCtlInf.AppOption.Hist.LogoSelCnt
            FName = VB6.GetItemString(cboSelFile, i - 1)

            If FName IsNot Nothing Then
                Me.m_AppCtlInf.AppOption.Hist.SetLogoImgFile(i, FName)
            End If
        Next

        Me.m_AppCtlInf.AppOption.Hist.LogoFileOpenPath = Me.LogoFileOpenPath
    End Sub

    ' 変換イメージファイルサイズ表示
    Private Sub DispTransImageFileSize()
        ' Shows the size of the file GetLogoFName selects, and colors it red when it reaches the
        ' same limit cmdTrans_Click enforces.
        Dim FName As String
        Dim FSize, MaxSize As Long

        ' With no image the label is cleared and the default color restored.
        If LdView.Bitmap = 0 Then
            lblTransSizeD.Text = ""

            lblTransSizeD.ForeColor = SystemColors.WindowText

            Exit Sub
        End If

        ' A missing name gives size 0 and an empty label instead of "0".
        FName = GetLogoFName()
        If FName = "" Then
            FSize = 0
        Else
            FSize = GetImageFileSize(FName)
        End If
        ' Size 0 covers both an empty file and an empty name; both show nothing.
        If FSize = 0 Then
            lblTransSizeD.Text = ""
        Else
            lblTransSizeD.Text = CStr(FSize) & " " & m_Resources.GetString("LOGO_WIN6")
        End If

        '　ファイルサイズ制限色設定
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            ' Same four-way limit selection as in cmdTrans_Click; a change to one must be matched
            ' in the other.
            If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                MaxSize = Me.ChopinMaxLogoSize
            Else
                MaxSize = m_Profile.Func.LogoMaxFileSize
            End If
        ElseIf m_Profile.SubFunc.LogoSupportImageSize = LogoSupportImageSizeVal.LimitUnder32768byte Then
            ' Red starts at 65533 bytes in this case.
            MaxSize = 65533
        ElseIf m_Profile.Func.UseRestrict Then
            MaxSize = m_Profile.Func.LogoMaxFileSize
        Else
            ' For example, with LogoMaxDataSize 1000 a 1000-byte file stays black and a 1001-byte
            ' file turns red.
            MaxSize = m_Profile.Func.LogoMaxDataSize + 1
        End If

        ' FSize >= MaxSize matches the refusal test in cmdTrans_Click.
        If FSize >= MaxSize Then
            lblTransSizeD.ForeColor = Color.Red
        Else
            lblTransSizeD.ForeColor = SystemColors.WindowText
        End If
    End Sub

    ''' <summary>
    ''' Picks the file that is previewed, measured and sent: the temp .bmp for run-length, the
    ''' original or a temp PNG for PNG-only models, the original for as-is without padding, and
    ''' otherwise the temp file matching the combo's format.
    ''' </summary>
    Private Function GetLogoFName() As String
        Dim sImageFile As String = Nothing

        ' Run-length always reads the encoder output written by MakeTempImageFile.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            sImageFile = LogoTempFName & ".bmp"
        ElseIf Me.IsOnlyFullColorPNGImageModel() Then
            ' A PNG-only model can send the original only if IsSupportPNGImage accepts it;
            ' otherwise the converted temp PNG is used.
            If IsSupportPNGImage() Then
                sImageFile = Me.SelPicInfo.sFileName
            Else
                sImageFile = LogoTempFName & ".png"
            End If

        ElseIf _optType_0.Checked AndAlso Me.IsMultipleResolutionLimit() = False Then
            ' As-is is honored only when no padding is needed; a padded image always goes through
            ' a temp file.
            sImageFile = SelPicInfo.sFileName
        Else
            ' Requires a combo selection, which Load and TransOptionInit provide; a FormatType
            ' outside these cases returns Nothing.
            Select Case CType(cmbFormat.SelectedItem, ComboItem).FormatType
                Case GIF_256COLORS
                    sImageFile = LogoTempFName & ".gif"
                Case PNG_256COLORS, PNG_FULLCOLORS
                    sImageFile = LogoTempFName & ".png"
                Case JPG_COMMP_STANDARD, JPG_QUALITY_PRIORITY, JPG_COMMP_RATE_PRIORITY
                    sImageFile = LogoTempFName & ".jpg"
                Case BMP_2COLORS, BMP_16COLORS, BMP_256COLORS, BMP_FULLCOLORS
                    sImageFile = LogoTempFName & ".bmp"
            End Select


        End If


        Return sImageFile
    End Function

    ''' <summary>
    ''' Sets the as-is and convert options and the combo for a newly loaded image: fixed choices for
    ''' run-length and PNG-based models, otherwise as-is only when the source file already meets
    ''' every rule for its type.
    ''' </summary>
    Private Sub TransOptionInit()
        Dim ext As String, sMsg, sAppName As String
        Dim i As Short, Init As Short

        '　変換形式をサポートフォーマットに
        ext = ParsePath(SelPicInfo.sFileName, ParseType.EXT)
        ' The lower-case extension of the original file is compared below against the format the
        ' image control reported.
        ext = ext.ToLower()
        ' Run-length forces convert with the BMP type the encoder expects, and locks all option
        ' controls.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            _optType_0.Enabled = False
            _optType_1.Enabled = False
            _optType_1.Checked = True

            Dim Code As Short

            If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                Code = BMP_FULLCOLORS
            Else
                Code = BMP_256COLORS
            End If

            ' Same search as in Load: the index of the first item with the wanted FormatType.
            For i = 0 To cmbFormat.Items.Count
                If CType(cmbFormat.Items(i), ComboItem).FormatType = Code Then
                    Exit For
                End If
            Next i

            cmbFormat.SelectedIndex = i
            cmbFormat.Enabled = False
        ElseIf Me.IsOnlyFullColorPNGImageModel() OrElse Me.IsJpegAndPngImageModel() Then
            ' PNG-only and JPEG-and-PNG models lock the options on as-is and select full-color
            ' PNG, so a padded image is converted to PNG.
            _optType_0.Enabled = False
            _optType_1.Enabled = False
            _optType_0.Checked = True

            For i = 0 To cmbFormat.Items.Count
                If CType(cmbFormat.Items(i), ComboItem).FormatType = PNG_FULLCOLORS Then
                    Exit For
                End If
            Next i

            cmbFormat.SelectedIndex = i
            cmbFormat.Enabled = False
        Else
            ' General profiles start with both options available and standard JPEG preselected as
            ' the conversion target.
            _optType_0.Enabled = True
            _optType_1.Enabled = True

            For i = 0 To cmbFormat.Items.Count
                If CType(cmbFormat.Items(i), ComboItem).FormatType = JPG_COMMP_STANDARD Then
                    Exit For
                End If
            Next i

            cmbFormat.SelectedIndex = i
            cmbFormat.Enabled = True


            ' Init stays 0 only if the source may be sent as it is; any failed rule sets it to -1.
            Init = 0
            ' nFormat is the format code reported by the image control when the file was loaded.
            Select Case SelPicInfo.nFormat
                ' For this group of format codes the file passes only with a .bmp extension and a
                ' profile that supports BMP.
                Case 6, 14, 74
                    If ext <> "bmp" Then
                        Init = -1
                    End If
                    If Not IsPjSupportBMP() Then
                        Init = -1
                    End If
                ' This group starts refused and passes only if the file is 24-bit, not
                ' "Progressive JPEG", has a jpg or jpeg extension, and the profile supports JPEG.
                Case 10, 23, 21, 11, 24, 22, 82, 98
                    Init = -1
                    ' Uses non-short-circuit And, so every part is evaluated.
                    If SelPicInfo.nBits = 24 And Not (SelPicInfo.nCompress = "Progressive JPEG") And (ext = "jpg" Or ext = "jpeg") Then
                        Init = 0
                    End If
                    ' The support check runs last so it can override the acceptance above.
                    If Not IsPjSupportJPEG() Then
                        Init = -1
                    End If
                ' PNG passes only when not interlaced, named .png, and supported by the profile;
                ' CheckInterlacePng also reports True when it cannot read the file.
                Case LEAD_FORMAT.FORMAT_PNG
                    If CheckInterlacePng(SelPicInfo.sFileName) Then
                        Init = -1
                    End If
                    If ext <> "png" Then
                        Init = -1
                    End If
                    If Not IsPjSupportPNG() Then
                        Init = -1
                    End If
                Case LEAD_FORMAT.FORMAT_GIF
                    ' GIF passes only when not animated, not interlaced, named .gif, and the
                    ' profile supports GIF.
                    If SelPicInfo.blAnimation Or CheckInterlaceGif(SelPicInfo.sFileName) Then
                        Init = -1
                    End If
                    If ext <> "gif" Then
                        Init = -1
                    End If
                    If Not IsPjSupportGIF() Then
                        Init = -1
                    End If
                Case Else
                    Init = -1
            End Select

            ' As-is keeps the combo disabled; otherwise as-is is disabled, convert is forced, and
            ' the user is told the image will be converted.
            If Init = 0 Then
                _optType_0.Checked = True
                cmbFormat.Enabled = False
            Else
                ' The message joins RES_12124 and ChangeImageFormatAndTrans with a line break.
                _optType_0.Enabled = False
                _optType_1.Checked = True
                cmbFormat.Enabled = True

                sAppName = m_Resources.GetString("CommonAppName")
                sMsg = m_Resources.GetString("RES_12124") & vbCrLf & m_Resources.GetString("ChangeImageFormatAndTrans")

                MessageBox.Show(sMsg, sAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        End If

    End Sub

    '****************************************************
    '仮想リモレコ新機能　LOGO設定・削除処理の実装	追加
    '****************************************************
    ' strPath : フルパスの文字列を渡す
    ' nType   : 0:File名 1:Dir名 2:ルート 3:拡張子名
    Function ParsePath(ByVal strPath As String, ByVal nType As Short) As String
        ' Returns part of a path by ParseType: the file name, the directory, the first three
        ' characters of the directory, or the extension without its dot; any exception gives "".
        Dim FinfoB As System.IO.FileInfo
        Dim sName As String

        ParsePath = Nothing
        Try
            ' FileInfo only parses the path here; the file does not have to exist.
            FinfoB = New System.IO.FileInfo(strPath)


            Select Case nType
                Case ParseType.NAME
                    ParsePath = FinfoB.Name
                Case ParseType.DIR
                    ParsePath = FinfoB.DirectoryName
                Case ParseType.ROOT
                    ' For "C:\Logo\a.png" this gives "C:\"; directories shorter than three
                    ' characters throw and so return "".
                    ParsePath = FinfoB.DirectoryName.Substring(0, 3)
                Case ParseType.EXT
                    ' For "C:\Logo\a.PNG" Extension is ".PNG" and the result is "PNG"; with no
                    ' extension Substring(1, -1) throws, so the result is "".
                    sName = FinfoB.Extension
                    ParsePath = sName.Substring(1, sName.Length - 1)
                Case Else
                    ParsePath = ""
            End Select

        Catch ex As Exception
            ' Errors only go to the console; callers see "".
            Console.WriteLine(ex.Message)
            ParsePath = ""
        End Try
    End Function

    ' PNGインターレースチェック
    Function CheckInterlacePng(ByVal fname As String) As Boolean
        ' Reads the PNG header's interlace byte; returns False only when the read succeeds and the
        ' byte is 0.
        Dim fd As Byte

        ' The result starts True, so an unreadable file counts as interlaced and TransOptionInit
        ' refuses it as-is.
        On Error GoTo CHKPNG_ERR
        CheckInterlacePng = True '異常時、インターレース=有として処理する(初期値設定)
        'インター情報取得
        FileOpen(1, LCase(fname), OpenMode.Binary, OpenAccess.Read) 'データオープン
        ' FileGet positions are 1-based, so position 29 is file offset 28, the interlace method
        ' byte of the IHDR chunk in the PNG format.
        FileGet(1, fd, 29)
        FileClose(1)

        'PNGインターレース無
        If fd = 0 Then
            CheckInterlacePng = False
        End If
        Exit Function

' Closes file number 1 and returns the current result; file number 1 is shared by all the PNG and
' GIF checks, so they cannot overlap.
CHKPNG_ERR:
        FileClose(1)
    End Function

    ' フルカラーPNG判定
    Function CheckFullColorPng(ByVal fname As String) As Boolean
        ' Reads the PNG color type; returns True for 2 (RGB) and 6 (RGBA), and False otherwise or
        ' on any error.
        Dim fd As Byte

        On Error GoTo CHKFPNG_ERR
        CheckFullColorPng = False
        'カラータイプ取得
        FileOpen(1, LCase(fname), OpenMode.Binary, OpenAccess.Read) 'データオープン
        ' Position 26 is file offset 25, the color type byte of the IHDR chunk.
        FileGet(1, fd, 26)
        FileClose(1)

        'フルカラー(RGB)
        If fd = 2 Then
            CheckFullColorPng = True
        End If

        'フルカラー(RGBA)
        If fd = 6 Then
            CheckFullColorPng = True
        End If
        Exit Function

CHKFPNG_ERR:
        FileClose(1)
    End Function

    ''' <summary>
    ''' Gives the byte length of a GIF color table from its packed flags byte: 0 when the top bit is
    ''' clear, otherwise 3 * 2^(n+1) where n is the low three bits.
    ''' </summary>
    Function SkipClutLength(ByVal data As Byte) As Integer
        Dim i As Short
        Dim rt As Integer

        SkipClutLength = 0

        ' Example: flags &H87 has the top bit set and n = 7, so rt goes 2, doubled 7 times to 256,
        ' times 3, giving 768.
        If (data And 128) Then  '最上位ビットチェック（ローカルカラーテーブルフラグ）
            rt = 2
            For i = 1 To (data And 7)
                rt = rt * 2
            Next
            ' Three bytes per table entry.
            rt = rt * 3
        End If

        SkipClutLength = rt

    End Function
    ''' <summary>
    ''' Walks a chain of GIF data sub-blocks in the already open file number 1 and returns the
    ''' position just past the zero-length terminator.
    ''' </summary>
    Function SkipSblkLength(ByVal point As Integer) As Integer
        Dim fd As Byte

        ' Each step reads a length byte and skips it plus that many bytes; for lengths 3 then 0
        ' starting at p, the result is p + 5.
        Do
            FileGet(1, fd, point)
            point = point + 1S
            If fd = 0 Then
                Exit Do
            Else
                point = point + fd
            End If
        Loop
        SkipSblkLength = point

    End Function
    ''' <summary>
    ''' Walks the GIF blocks up to the first image descriptor and reports its interlace flag; False
    ''' is returned when no descriptor is found or a block is not recognized.
    ''' </summary>
    Function CheckInterlaceGif(ByVal fname As String) As Boolean
        Dim fd, id As Byte
        Dim point As Integer

        On Error GoTo CHKGIF_ERR
        CheckInterlaceGif = False
        ' Positions are 1-based for FileGet; point tracks the next block to read.
        point = 1

        'インター情報取得
        FileOpen(1, LCase(fname), OpenMode.Binary, OpenAccess.Read) 'データオープン

        ' Position 11 is file offset 10, the packed flags of the logical screen descriptor, which
        ' says whether a global color table follows.
        FileGet(1, fd, 11)
        ' Skips the 6-byte signature and 7-byte screen descriptor, so point becomes 14.
        point = point + 13
        ' Then skips the global color table, if any.
        point = point + SkipClutLength(fd)

        Do
            ' The first byte of each block names its kind: image descriptor, trailer, or
            ' extension.
            FileGet(1, fd, point)
            Select Case fd
                Case &H2C
                    ' The packed byte is 9 bytes after the separator; bit value 64 is the
                    ' interlace flag.
                    FileGet(1, fd, point + 9)
                    If (fd And 64) Then     'インターレースフラグ
                        CheckInterlaceGif = True
                    End If
                    Exit Do
                ' The trailer ends the file with no image found, so the result stays False.
                Case &H3B
                    Exit Do
                Case &H21
                    ' The extension label chooses how far to skip.
                    FileGet(1, id, point + 1)
                    Select Case id
                        ' A graphic control extension is a fixed 8 bytes including its terminator.
                        Case &HF9
                            point = point + 8
                        Case &HFE
                            ' A comment extension is sub-blocks right after the 2-byte introducer.
                            point = SkipSblkLength(point + 2)
                        Case &HFF
                            ' An application extension has a 12-byte fixed part after the
                            ' introducer, so its sub-blocks begin 14 bytes in.
                            point = SkipSblkLength(point + 14)
                        Case &H1
                            ' A plain text extension has a 13-byte fixed part, so its sub-blocks
                            ' begin 15 bytes in.
                            point = SkipSblkLength(point + 15)
                        ' Unknown labels stop the walk and leave the result False.
                        Case Else
                            Exit Do
                    End Select
                Case Else
                    Exit Do
            End Select

        Loop
        ' On the normal path the file is closed here; on error the handler closes it and the
        ' result keeps its last value.
        FileClose(1)
        Exit Function

CHKGIF_ERR:
        FileClose(1)
    End Function

    ''' <summary>
    ''' BMP is refused for the Sf_f3Standard, PNGImage and JpegAndPNG types and allowed for all
    ''' others.
    ''' </summary>
    Public Function IsPjSupportBMP() As Boolean
        If m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.Sf_f3Standard _
           OrElse m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PNGImage _
           OrElse m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.JpegAndPNG Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' JPEG is refused only for the JpegSupport and PNGImage types.
    ''' </summary>
    Public Function IsPjSupportJPEG() As Boolean
        If m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.JpegSupport OrElse _
           m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PNGImage Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' PNG is allowed only for the PngAndGifSupport, PNGImage and JpegAndPNG types.
    ''' </summary>
    Public Function IsPjSupportPNG() As Boolean
        If m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PngAndGifSupport _
            OrElse m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PNGImage _
            OrElse m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.JpegAndPNG Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' GIF is allowed only for the PngAndGifSupport type.
    ''' </summary>
    Public Function IsPjSupportGIF() As Boolean
        If m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PngAndGifSupport Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the temp file for the current settings and returns False if SaveImageFile reports
    ''' failure; for run-length models it also runs the native encoder and replaces the .bmp with
    ''' the encoded bytes.
    ''' </summary>
    Private Function MakeTempImageFile(ByVal Optional JPGCommpStandard As Boolean = False) As Boolean
        Dim sErr As Short
        Dim ChangeType As Short


        ' Success is the default; only a negative sErr turns it into False.
        MakeTempImageFile = True

        ' Run-length path: save a BMP, read its pixels into an RGBA buffer, encode natively, then
        ' overwrite the same temp .bmp with the encoder output.
        If m_Profile.Func.UseLogoRunLengthEncoding Then
            If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                sErr = SaveImageFile(BMP_FULLCOLORS, LogoTempFName & ".bmp")
            Else
                sErr = SaveImageFile(BMP_256COLORS, LogoTempFName & ".bmp")
            End If

            ' A failed save leaves sErr negative; the encoding is skipped and the function returns
            ' False.
            If sErr >= 0 Then

                Dim FSize As Long = GetImageFileSize(LogoTempFName & ".bmp")

                ' An empty or unreadable file is treated as a failure.
                If FSize < 1 Then
                    sErr = -1
                Else

                    Dim PBox As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox
                    ' The stream is closed once the Image has been created from it.
                    Using fs As System.IO.FileStream = New System.IO.FileStream(LogoTempFName & ".bmp", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        PBox.Image = System.Drawing.Image.FromStream(fs)
                    End Using

                    Dim x, y As Integer
                    Dim PColor As System.Drawing.Color
                    Dim Width As Integer = PBox.Image.Width
                    Dim Height As Integer = PBox.Image.Height
                    ' The buffer holds more than the 4 bytes per pixel written below; for 100 by
                    ' 50 pixels datasize is 5094, so 20376 bytes are allocated while the pixels
                    ' fill 20000, and Take1 adds 32 more.
                    Dim datasize As Integer = Width * Height + 94
                    Dim srcData As IntPtr = IntPtr.Zero

                    ' The encoder writes its output into this same buffer, so it must be at least
                    ' as large as both input and output.
                    If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                        srcData = Marshal.AllocHGlobal(datasize * 4 + 32)
                    Else
                        srcData = Marshal.AllocHGlobal(datasize * 4)
                    End If

                    ' Row-major copy: pixel (x, y) lands at Width*4*y + x*4, with bytes in R, G,
                    ' B, A order.
                    For y = 0 To Height - 1
                        For x = 0 To Width - 1
                            PColor = CType(PBox.Image, System.Drawing.Bitmap).GetPixel(x, y)
                            Marshal.WriteByte(srcData, Width * 4 * y + x * 4 + 0, PColor.R)
                            Marshal.WriteByte(srcData, Width * 4 * y + x * 4 + 1, PColor.G)
                            Marshal.WriteByte(srcData, Width * 4 * y + x * 4 + 2, PColor.B)
                            Marshal.WriteByte(srcData, Width * 4 * y + x * 4 + 3, PColor.A)
                        Next
                    Next
                    ' The image and picture box are released before the native call; only srcData
                    ' is used afterward.
                    PBox.Image.Dispose()
                    PBox.Dispose()

                    ' Take1 path: setHeader records the model, OEM and derived fields, the save
                    ' address and the size limit first, because makelogoDDP4421 receives only the
                    ' pixels and dimensions.
                    If m_Profile.Func.RunLengthEncodingType = RunLengthEncodingTypeVal.Take1 Then
                        Dim dataSizeFf As Integer
                        ' メーカ定義のモデル、OEMコード書き込み
                        setHeader(m_Profile.LogoExtParams.ModelField, m_Profile.LogoExtParams.OEMField, m_Profile.LogoExtParams.DerivedField,
                                  Me.m_Profile.LogoExtParams.SaveAddr, Me.ChopinMaxLogoSize)
                        ' The return value is the encoded length; that many bytes are copied out
                        ' of the buffer and written as the new temp .bmp.
                        dataSizeFf = makelogoDDP4421(srcData, Width, Height)
                        Dim tgt As Byte()
                        ' ReDim with an upper bound of length-1 makes an array of exactly
                        ' dataSizeFf bytes.
                        ReDim tgt(dataSizeFf - 1)
                        Marshal.Copy(srcData, tgt, 0, tgt.Length)
                        IO.File.WriteAllBytes(LogoTempFName & ".bmp", tgt)
                    Else
                        Dim sts As Integer
                        Dim colors As Integer

                        ' The color count decides between the monochrome and the 256-color
                        ' encoder.
                        colors = countcolor(srcData, Width, Height)
                        ' Profiles whose maximum file size is at most 65536 bytes use the small
                        ' encoders; larger limits use makelogo_1MB for any color count.
                        If (Me.m_Profile.Func.LogoMaxFileSize <= MAX_RUNlENGTHENCODING_LOGO_SIZE) Then
                            ' Every encoder is called with location 4 and protect 0.
                            If colors = 2 Then
                                ' ２色(モノクロ)
                                sts = makelogo2(srcData, Width, Height, 4, 0)
                            Else
                                ' 256色
                                sts = makelogo(srcData, Width, Height, 4, 0)
                            End If
                        Else
                            sts = makelogo_1MB(srcData, Width, Height, 4, 0)
                        End If

                        ' The encoder output is sts bytes long.
                        Dim tgt As Byte()
                        ReDim tgt(sts - 1)
                        Marshal.Copy(srcData, tgt, 0, tgt.Length)

                        Dim tgt2 As Byte()
                        ' The first 13 bytes of the output are dropped; for sts = 1000 the written
                        ' file is 987 bytes.
                        ReDim tgt2(sts - 1 - 13)
                        Array.Copy(tgt, 13, tgt2, 0, tgt2.Length)

                        IO.File.WriteAllBytes(LogoTempFName & ".bmp", tgt2)

                    End If
                    ' The unmanaged buffer is freed only on the path that allocated it.
                    Marshal.FreeHGlobal(srcData)
                End If

            End If
        Else
            ' Without run-length the combo chooses the output type, unless the as-is flag below
            ' overrides it.
            ChangeType = CType(cmbFormat.SelectedItem, ComboItem).FormatType

            ' Used by the "as-is" option when the size still has to be padded. Such an image
            ' cannot go out unchanged, so the profile decides the type: PNGImage models get
            ' PNG_FULLCOLORS, and the rest get standard JPEG.
            If JPGCommpStandard Then
                If m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PNGImage Then
                    ChangeType = PNG_FULLCOLORS
                Else
                    ChangeType = JPG_COMMP_STANDARD
                End If
            End If

            ' The extension matches the chosen type, so GetLogoFName finds the file by the same
            ' mapping.
            Select Case ChangeType
                Case GIF_256COLORS
                    sErr = SaveImageFile(ChangeType, LogoTempFName & ".gif")
                Case PNG_256COLORS, PNG_FULLCOLORS
                    sErr = SaveImageFile(ChangeType, LogoTempFName & ".png")
                Case JPG_COMMP_STANDARD, JPG_QUALITY_PRIORITY, JPG_COMMP_RATE_PRIORITY
                    sErr = SaveImageFile(ChangeType, LogoTempFName & ".jpg")
                Case BMP_2COLORS, BMP_16COLORS, BMP_256COLORS, BMP_FULLCOLORS
                    sErr = SaveImageFile(ChangeType, LogoTempFName & ".bmp")
            End Select

        End If
        ' SaveImageFile returns 1 on success and -1 on failure; an unmatched type leaves sErr at
        ' 0, which counts as success.
        If sErr < 0 Then MakeTempImageFile = False

    End Function

    '　作業用ビューの画像破棄
    Private Sub DeleteViewImage()

        ' Any error during cleanup is skipped with Resume Next, so every reset below is attempted.
        On Error GoTo CLR_IMAGE_ERR
        If LdView.Bitmap > 0 Then
            LdView.Bitmap = 0
        End If

        ' Setting the index to -1 raises the selection event, which returns at once because of the
        ' negative index or the guard.
        cboSelFile.SelectedIndex = -1
        ' OKボタンをマウスダウン不能に
        cmdPreview.Enabled = False
        cmdTrans.Enabled = False
        ' Back to the idle state set in Load: as-is checked, everything disabled, and the size
        ' label cleared.
        _optType_0.Checked = True
        _optType_0.Enabled = False
        _optType_1.Enabled = False
        cmbFormat.Enabled = False
        lblTransSizeD.Text = ""

        lblTransSizeD.ForeColor = SystemColors.WindowText
        Exit Sub

CLR_IMAGE_ERR:
        Resume Next
    End Sub

    '　ファイル指定処理（フォルダー対応、プレースホルダー対応）
    Private Function SelectImageFile(ByVal Mode As Short) As String
        ' OpenFormのedit設定 
        Dim sFilter As String

        ' Shows the open dialog in mode 0 and returns the chosen path, or "" when cancelled or on
        ' any error.
        On Error GoTo OPEN_SEL_ERR

        ' Other Mode values skip the dialog and return "".
        SelectImageFile = ""
        '　オープン
        If Mode = 0 Then

            ' The filter and default type follow the profile: PNG only, JPEG and PNG, or all six
            ' supported extensions.
            With dlgLogoOpen
                .Title = m_Resources.GetString("LOGO_WIN17")

                ' ファイルインデックスの順番変更
                If IsOnlyFullColorPNGImageModel() Then
                    ' Each filter has a single description-and-pattern pair, so index 1 is the
                    ' only entry.
                    sFilter = m_Resources.GetString("LOGO_ONLY_PNG_FILTER") & "|*.png"
                    .DefaultExt = "*.PNG"
                    .FilterIndex = 1
                ElseIf Me.IsJpegAndPngImageModel() Then
                    sFilter = m_Resources.GetString("LOGO_JPG_PNG_FILTER") & "|*.jpe;*.jpeg;*.jpg;*.png"
                    .DefaultExt = "*.JPG"
                    .FilterIndex = 3
                Else
                    sFilter = m_Resources.GetString("LOGO_WIN66") & "|*.bmp;*.gif;*.jpe;*.jpeg;*.jpg;*.png"
                    .DefaultExt = "*.JPG"
                    .FilterIndex = 5
                End If
                .Filter = sFilter
                .CheckFileExists = True
                .CheckPathExists = True
                .ShowReadOnly = False
                .FileName = ""
                ' With an image loaded, browsing starts in its folder; otherwise in the Logo
                ' folder next to the executable.
                If Me.LdView.Bitmap > 0 Then
                    .InitialDirectory = ParsePath(Me.SelPicInfo.sFileName, ParseType.DIR)
                Else
                    Dim curDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

                    Dim logoDir As String = curDir & "\" & "Logo"
                    .InitialDirectory = logoDir
                End If

                ' RestoreDirectory puts the process's current directory back after the dialog
                ' closes.
                .RestoreDirectory = True
                If .ShowDialog() = DialogResult.OK Then
                    Me.LogoFileOpenPath = ParsePath(.FileName, ParseType.DIR)
                    SelectImageFile = .FileName
                Else
                    SelectImageFile = ""
                End If
            End With
        End If

        Exit Function

' Errors from the dialog are treated like a cancel.
OPEN_SEL_ERR:
        SelectImageFile = ""
        Exit Function
    End Function

    ' イメージファイルビュー処理
    ' LEADコンポーネント用もモジュール化
    Public Sub ImageFileView(ByVal fname As String)


        ' Loads a file into LdView, records its info in m_SelPicInfo, scales the preview to the
        ' view rectangle, and for PNG-only models rejects PNGs that IsSupportPNGImage refuses.
        Dim sMsg As String


        Try
            '　前の画像消去
            If LdView.Bitmap > 0 Then
                ' Any previous bitmap is released first, so a failed load leaves the view empty
                ' and callers can test Bitmap > 0.
                LdView.Bitmap = 0
            End If

            '　Lead Toolsはサポートinfo情報ファイルのみ想定(BITMAPも)
            LdView.Visible = False
            ' Load and GetFileInfo throw on failure, which leads to the Catch block and a message.
            LdView.Load(fname, 0, 0, -1)
            ' GetFileInfo fills the Info* properties that are copied into m_SelPicInfo below.
            LdView.GetFileInfo(fname, -1)
            ' The private field is written directly because SelPicInfo returns a copy of the
            ' structure.
            m_SelPicInfo.nFormat = LdView.InfoFormat
            m_SelPicInfo.nLeadWidth = LdView.InfoWidth
            m_SelPicInfo.nLeadHeight = LdView.InfoHeight
            m_SelPicInfo.nBits = LdView.InfoBits
            m_SelPicInfo.nXRes = LdView.BitmapXRes
            m_SelPicInfo.nYRes = LdView.BitmapYRes
            m_SelPicInfo.nPage = LdView.InfoPage
            m_SelPicInfo.nSizeDisk = LdView.InfoSizeDisk
            m_SelPicInfo.nSizeMem = LdView.InfoSizeMem
            m_SelPicInfo.nCompress = LdView.InfoCompress
            m_SelPicInfo.sFileName = fname
            m_SelPicInfo.blAnimation = LdView.InfoAnimation

            '　リサイズ
            If LdView.BitmapHeight / IMAGEVIEWY > LdView.BitmapWidth / IMAGEVIEWX Then
                ' Scales to the side that fills first and centres on the other; for 800 by 400,
                ' 400/212 is smaller than 800/262, so width is 262, height is 131 and top is 44 +
                ' 40.5, rounded to an integer.
                LdView.Width = LdView.BitmapWidth() / LdView.BitmapHeight * IMAGEVIEWY
                LdView.Height = IMAGEVIEWY
                LdView.Left = IMAGEOFFSETX + (IMAGEVIEWX - LdView.Width) / 2
                LdView.Top = IMAGEOFFSETY
            Else
                ' Wide images fill the full width and are centred vertically.
                LdView.Width = IMAGEVIEWX
                LdView.Height = LdView.BitmapHeight() / LdView.BitmapWidth * IMAGEVIEWX
                LdView.Left = IMAGEOFFSETX
                LdView.Top = IMAGEOFFSETY + (IMAGEVIEWY - LdView.Height) / 2
            End If
            LdView.Visible = True

            ' On PNG-only models an image that cannot be sent as a PNG is refused with the custom
            ' code -9999, which the Catch maps to its own message.
            If IsOnlyFullColorPNGImageModel() Then
                If IsSupportPNGImage() = False Then
                    ' Err.Raise throws, so the Catch below runs and clears the view.
                    Call Err.Raise(-9999)
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            '　前の画像消去
            If LdView.Bitmap > 0 Then
                ' The view is emptied after any failure, so callers see no bitmap.
                LdView.Bitmap = 0
            End If

            ' Code 2 shows no message; unmatched codes keep the generic LOGO_ERR4 text.
            If Not (Err.Number = 2) Then
                sMsg = m_Resources.GetString("LOGO_ERR4")
                Select Case Err.Number
                    ' The PNG-only refusal joins RES_12124 and LOGO_OnlyFullcolorPNGImageMsg with
                    ' a line break.
                    Case -9999
                        sMsg = m_Resources.GetString("RES_12124") & vbCrLf & m_Resources.GetString("LOGO_OnlyFullcolorPNGImageMsg")
                    Case LEAD_ERROR.LERR_FILE_NOT_FOUND, LEAD_ERROR.LERR_FILE_OPEN
                        sMsg = m_Resources.GetString("LOGO_ERR1")
                    Case LEAD_ERROR.LERR_FILE_READ
                        sMsg = m_Resources.GetString("LOGO_ERR2")
                    Case LEAD_ERROR.LERR_FILE_WRITE
                        sMsg = m_Resources.GetString("LOGO_ERR3")
                    Case LEAD_ERROR.LERR_NO_MEMORY, LEAD_ERROR.LERR_MEMORY_TOO_LOW
                        sMsg = m_Resources.GetString("LOGO_ERR6")
                    Case LEAD_ERROR.LERR_FILE_FORMAT, LEAD_ERROR.LERR_NOT_SUPPORTED
                        sMsg = m_Resources.GetString("LOGO_ERR7")
                    Case Else

                End Select

                MessageBox.Show(sMsg, m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves LdView's image as the file type that ChgType maps to and returns 1 on success or -1 on
    ''' failure; when the profile needs even dimensions, the image is first centred on a padded
    ''' black canvas.
    ''' </summary>
    Public Function SaveImageFile(ByVal ChgType As Short, ByVal fname As String) As Short
        Dim sMsg, sAppName As String
        Dim nFormat, nBits, Param As Short
        Dim ret As Short

        ' Any runtime error goes to SAVE_IMAGE_ERR, which returns -1 and shows a message.
        On Error GoTo SAVE_IMAGE_ERR

        ' Returns -1 without a message when no image is loaded.
        If LdView.Bitmap = 0 Then
            SaveImageFile = -1
            Exit Function
        End If

        '　必要情報セット
        Select Case ChgType
            ' The format, bit depth and save parameter come from the FormatType code; an unknown
            ' code leaves all three at 0.
            Case BMP_2COLORS
                nFormat = LEAD_FORMAT.FORMAT_BMP
                nBits = 1
                Param = -1
            Case BMP_16COLORS
                nFormat = LEAD_FORMAT.FORMAT_BMP
                nBits = 4
                Param = -1
            Case BMP_256COLORS
                nFormat = LEAD_FORMAT.FORMAT_BMP
                nBits = 8
                Param = -1
            Case BMP_FULLCOLORS
                nFormat = LEAD_FORMAT.FORMAT_BMP
                nBits = 24
                Param = -1
            Case JPG_QUALITY_PRIORITY
                nFormat = LEAD_FORMAT.FORMAT_JPEG
                nBits = 24
                Param = COMMP_QUALITY_PRIORITY
            Case JPG_COMMP_STANDARD
                nFormat = LEAD_FORMAT.FORMAT_JPEG
                nBits = 24
                Param = COMMP_STANDARD
            Case JPG_COMMP_RATE_PRIORITY
                nFormat = LEAD_FORMAT.FORMAT_JPEG
                nBits = 24
                Param = COMMP_RATE_PRIORITY
            Case GIF_256COLORS
                nFormat = LEAD_FORMAT.FORMAT_GIF
                nBits = 8
                Param = -1
            Case PNG_256COLORS
                nFormat = LEAD_FORMAT.FORMAT_PNG
                nBits = 8
                Param = -1
            Case PNG_FULLCOLORS
                nFormat = LEAD_FORMAT.FORMAT_PNG
                nBits = 24
                Param = -1
            Case Else

        End Select

        ' The old file must be removed before saving; if that fails, control falls through to
        ' SAVE_IMAGE_ERR with error number -1, which gives the generic save message.
        If DeleteLogoTempFile(fname) = False Then
            ' Setting Number does not throw; the Else is skipped and execution runs on into the
            ' error label.
            Err.Number = -1
        Else
            ' With padding needed, a canvas of the rounded-up size is filled black, the image is
            ' combined at the centring offset, and the canvas is saved instead of the view.
            If IsMultipleResolutionLimit() Then
                Dim Flag, x, y, ofsx, ofsy As Long
                ' An intermediate 24-bit BMP used only when the source is not 24-bit; it is
                ' deleted before and after use.
                Dim cnvFname As String = CommonLib.TempPathFname("Logo24Color.Temp.bmp")
                DeleteLogoTempFile(cnvFname)    '　二時ファイル削除

                If LdWork1.Bitmap > 0 Then
                    LdWork1.Bitmap = 0
                End If
                If LdWork2.Bitmap > 0 Then
                    LdWork2.Bitmap = 0
                End If
                ' Each dimension is rounded up to a multiple of RESOLUTION_MULTIPLES_SIZE: width
                ' 301 gives 301 Mod 2 = 1, then 301 \ 2 + 1 = 151, so x becomes 302.
                x = CLng(LdView.BitmapWidth())         '　開放サイズ計算
                y = CLng(LdView.BitmapHeight())
                ' Dimensions that are already even are left as they are.
                Flag = x Mod RESOLUTION_MULTIPLES_SIZE
                If Flag > 0 Then
                    Flag = x \ RESOLUTION_MULTIPLES_SIZE + 1
                    x = Flag * RESOLUTION_MULTIPLES_SIZE
                End If
                Flag = y Mod RESOLUTION_MULTIPLES_SIZE
                If Flag > 0 Then
                    Flag = y \ RESOLUTION_MULTIPLES_SIZE + 1
                    y = Flag * RESOLUTION_MULTIPLES_SIZE
                End If

                ' The offset is half the added size with integer division: 302 - 301 = 1 gives
                ' ofsx = 0, so the extra column is on the right.
                ofsx = (x - CLng(LdView.BitmapWidth())) \ 2
                ofsy = (y - CLng(LdView.BitmapHeight())) \ 2

                ' A 24-bit canvas filled with black, so the padding area is black.
                LdWork1.CreateBitmap(x, y, 24)
                LdWork1.Fill(RGB(0, 0, 0))
                ' Sources that are not 24-bit are saved as a 24-bit BMP and reloaded into LdWork2,
                ' so the bitmap combined into the canvas is 24-bit as well.
                If LdView.InfoBits = 24 Then
                    LdWork1.Combine(ofsx, ofsy, x, y, LdView.Bitmap, 0, 0, CB_DST_0 Or CB_OP_ADD) '　サイズセット画像作成
                Else
                    LdView.Save(cnvFname, LEAD_FORMAT.FORMAT_BMP, 24, -1, 0)
                    LdWork2.Load(cnvFname, 0, 0, -1)
                    LdWork1.Combine(ofsx, ofsy, x, y, LdWork2.Bitmap, 0, 0, CB_DST_0 Or CB_OP_ADD) '　サイズセット画像作成
                End If
                ' The save result decides success; both scratch controls are emptied afterward.
                ret = LdWork1.Save(fname, nFormat, nBits, Param, 0)
                If LdWork1.Bitmap > 0 Then
                    LdWork1.Bitmap = 0
                End If
                If LdWork2.Bitmap > 0 Then
                    LdWork2.Bitmap = 0
                End If
                DeleteLogoTempFile(cnvFname)  '　二時ファイル削除
            Else
                ' Without padding the view's bitmap is saved directly at the chosen format and
                ' depth.
                ret = LdView.Save(fname, nFormat, nBits, Param, 0)
            End If
            ' The control returns 0 on success, so that becomes 1 and anything else -1.
            SaveImageFile = IIf(ret = 0, 1, -1)
            Exit Function
        End If

' Errors also land here from the failed-delete path; code 2 shows nothing and any other code picks
' a message by its group.
SAVE_IMAGE_ERR:
        SaveImageFile = -1

        If Not (Err.Number = 2) Then
            sMsg = m_Resources.GetString("LOGO_ERR3")
            Select Case Err.Number
                Case LEAD_ERROR.LERR_FILE_NOT_FOUND, LEAD_ERROR.LERR_FILE_OPEN
                    sMsg = m_Resources.GetString("LOGO_ERR1")
                Case LEAD_ERROR.LERR_FILE_READ
                    sMsg = m_Resources.GetString("LOGO_ERR2")
                Case LEAD_ERROR.LERR_FILE_WRITE
                    sMsg = m_Resources.GetString("LOGO_ERR3")
                Case LEAD_ERROR.LERR_NO_MEMORY, LEAD_ERROR.LERR_MEMORY_TOO_LOW
                    sMsg = m_Resources.GetString("LOGO_ERR6")
                Case LEAD_ERROR.LERR_FILE_FORMAT, LEAD_ERROR.LERR_NOT_SUPPORTED
                    sMsg = m_Resources.GetString("LOGO_ERR7")
                Case Else

            End Select

            sAppName = m_Resources.GetString("CommonAppName")
            MessageBox.Show(sMsg, sAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End If

    End Function

    '****************************************************
    '仮想リモレコ新機能　LOGO設定・削除処理の実装	追加
    '****************************************************
    ' ファイルサイズ取得処理
    Public Function GetImageFileSize(ByVal fname As String) As Long
        ' Returns the file's length in bytes, or 0 with a warning message when it cannot be read.
        Dim Finfo As System.IO.FileInfo

        GetImageFileSize = 0
        Try
            Finfo = New System.IO.FileInfo(fname)
            GetImageFileSize = Finfo.Length
        Catch ex As Exception
            Console.WriteLine(ex.Message)

            GetImageFileSize = 0
            ' The message is shown on any failure, so callers such as DispTransImageFileSize can
            ' show one when the file cannot be read.
            MessageBox.Show(m_Resources.GetString("LOGO_ERR1"), m_Resources.GetString("CommonAppName"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Called with True while a transfer runs and False afterward; disabling the whole form blocks
    ''' all input in between.
    ''' </summary>
    Public Sub ChangeLogoTransProc(ByVal sts As Boolean)
        If sts Then
            Me.Enabled = False
        Else
            Me.Enabled = True
        End If
    End Sub

    '解像度倍数制限判定関数
    Public Function IsMultipleResolutionLimit() As Boolean
        ' True when the profile requires even dimensions and either side is odd; also True when no
        ' image is loaded under those profiles, and always False otherwise.
        Dim Flag As Long

        IsMultipleResolutionLimit = False
        ' Only the two resolution-multiple restriction values turn the check on.
        If (m_Profile.Func.LogoRestrict = LogoRestrictVal.Resolution32multiples) _
        OrElse (m_Profile.Func.LogoRestrict = LogoRestrictVal.FontResolution32multiples) Then
            ' For 301 by 200, 301 Mod 2 = 1 makes the result True; for 300 by 200 it stays False.
            If LdView.Bitmap > 0 Then
                Flag = CLng(LdView.BitmapWidth() Mod RESOLUTION_MULTIPLES_SIZE)
                If Flag > 0 Then
                    IsMultipleResolutionLimit = True
                End If
                Flag = CLng(LdView.BitmapHeight() Mod RESOLUTION_MULTIPLES_SIZE)
                If Flag > 0 Then
                    IsMultipleResolutionLimit = True
                End If
            Else
                ' With no bitmap the answer is True, which sends GetLogoFName and the option
                ' handlers to the conversion path.
                IsMultipleResolutionLimit = True
            End If
        End If
    End Function

    '一次ファイル削除関数
    Public Function DeleteLogoTempFile(ByVal fname As String) As Boolean
        ' Deletes a file if it exists, clearing the read-only flag first; returns False only when
        ' an exception occurs, and True when the file was absent.
        Dim attr As System.IO.FileAttributes

        DeleteLogoTempFile = True
        Try
            If System.IO.File.Exists(fname) Then
                attr = System.IO.File.GetAttributes(fname)
                ' Only the ReadOnly bit is removed; the other attributes are kept.
                If (attr And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                    System.IO.File.SetAttributes(fname, attr And (Not System.IO.FileAttributes.ReadOnly))
                End If
                System.IO.File.Delete(fname)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)

            ' SaveImageFile treats False as a failure before writing.
            DeleteLogoTempFile = False
        End Try
    End Function

    ''' <summary>
    ''' Parameterless signature for m_LogoEnd, posted through BeginInvoke.
    ''' </summary>
    Public Delegate Sub LogoEndDelegate()

    ''' <summary>
    ''' True only without run-length encoding and with the PNGImage support type; this model only
    ''' accepts full-color PNG.
    ''' </summary>
    Public Function IsOnlyFullColorPNGImageModel() As Boolean
        Dim bFlag As Boolean = False

        If (Not m_Profile.Func.UseLogoRunLengthEncoding) AndAlso _
           (m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.PNGImage) Then
            bFlag = True
        End If

        Return bFlag
    End Function

    ''' <summary>
    ''' True only without run-length encoding and with the JpegAndPNG support type.
    ''' </summary>
    Public Function IsJpegAndPngImageModel() As Boolean
        Dim bFlag As Boolean = False

        If (Not m_Profile.Func.UseLogoRunLengthEncoding) AndAlso _
           (m_Profile.Func.LogoSupportImageType = LogoSupportImageTypeVal.JpegAndPNG) Then
            bFlag = True
        End If

        Return bFlag
    End Function

    ''' <summary>
    ''' Accepts the current image only if the control reported PNG, the color type is RGB or RGBA,
    ''' and the file is not interlaced; any read failure gives False.
    ''' </summary>
    Public Function IsSupportPNGImage() As Boolean
        Dim flag As Boolean = False

        With Me.SelPicInfo
            ' The format is checked first, so non-PNG files are never opened here.
            If .nFormat = LEAD_FORMAT.FORMAT_PNG Then
                If Me.CheckFullColorPng(Me.SelPicInfo.sFileName) Then
                    If Me.CheckInterlacePng(Me.SelPicInfo.sFileName) = False Then
                        flag = True
                    End If
                End If
            End If
        End With

        Return flag
    End Function

    ''' <summary>
    ''' Can be called from a thread other than the UI thread; BeginInvoke queues the close request
    ''' on the form's thread and returns at once.
    ''' </summary>
    Public Sub LogoTransErrorEndReqProc()
        Me.BeginInvoke(m_LogoEnd)
    End Sub

    ''' <summary>
    ''' Goes through the Cancel button so the same idle checks apply before the form closes.
    ''' </summary>
    Private Sub LogoTransErrorEndReqProcSub()
        Me.cmdCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets the Take1 limit, which also updates its label through the property, shows both limit
    ''' labels, and recolors the size display against the new limit.
    ''' </summary>
    Public Sub ChangeMaxLogoSizeProc(ByVal size As Integer)
        Me.ChopinMaxLogoSize = size
        TransMaxSizeF.Visible = True
        TransMaxSizeD.Visible = True

        ' Recoloring is needed because a file that was within the old limit may be over the new
        ' one.
        DispTransImageFileSize()
    End Sub

    ''' <summary>
    ''' A format-combo entry: ItemText is shown in the list and FormatType holds one of the format
    ''' codes.
    ''' </summary>
    Private Structure ComboItem
        Public ItemText As String
        Public FormatType As Integer ' GIF_256COLORS, PNG_256COLORS

        ''' <summary>
        ''' The combo displays items by calling ToString, so this returns the resource text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return ItemText
        End Function

        ''' <summary>
        ''' Takes the display text and the format code.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal Type As Integer)
            ItemText = Name
            FormatType = Type
        End Sub
    End Structure
End Class
