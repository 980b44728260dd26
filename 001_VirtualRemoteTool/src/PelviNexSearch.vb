' Wraps a native projector-search dialog DLL through P/Invoke and hands the IP addresses the user
' picks back to managed callers. The calls must come in order: PreConnectSelectCreate reads the
' adapter list from GetAdaptersInfo and creates the native handle, PreConnectSelectLastPj can then
' seed the last-used IP, and PreConnectSelectStart registers ConnectSelectCallback. For each
' dialog message, the callback packs the message and error code into m_csResult and starts a
' background thread running PjSearchCallBackProc. That thread either parses the selected IPs and
' tears down the handle, tears it down on cancel, or restarts the dialog. DialogCallFlg and
' hConnectPtr are the shared state that ShowStatus and Dispose use to end a session.
Option Explicit On 

Imports System.Threading
Imports System.Runtime.InteropServices




'''<Summary>
'''NECŒö” API‚ðŒÄ‚Ño‚·ƒNƒ‰ƒX
'''</Summary>

Public Class PelviNexSearch
    Implements IDisposable


    '
    ' Open API Define
    '
    Private Const GET_MODE_SELECTABLE As Integer = &H0

    ' ctl32 Result Value
    Private Const CS_STAT_OK As Integer = 0
    ''' <summary>
    ''' Returned by PreConnectSelectCreate and PreConnectSelectStart when the native call fails;
    ''' PreConnectSelectStart returns -2 instead when no handle exists.
    ''' </summary>
    Private Const CS_ERR_FATAL As Integer = -1

    ' Connect Control Dialog Message Define
    Private Const CS_MAIN_OK As Integer = 1
    ''' <summary>
    ''' These are the two iCancel values for ConnectSelectRestart: the help button restarts with
    ''' CS_MAIN_CANCEL, and every other non-closing button restarts with CS_MAIN_OK.
    ''' </summary>
    Private Const CS_MAIN_CANCEL As Integer = 0

    ' ctl32 Function Flag
    Private Const CS_NIC_HIDE As Integer = &H1
    ''' <summary>
    ''' Each flag is a distinct bit, so flags combine with Or or plain addition without carrying
    ''' into each other.
    ''' </summary>
    Private Const CS_CANCEL_ENDBUTTON As Integer = &H2
    Private Const CS_SELECT_SINGLE As Integer = &H4
    Private Const CS_AVAILABLE_HIDE As Integer = &H8
    Private Const CS_CUT_USEREDIT As Integer = &H10
    Private Const CS_EASYCONNECTION As Integer = &H20
    Private Const CS_COMBOBOX_HIDE As Integer = &H40
    Private Const CS_EBEAM_BOOT As Integer = &H80
    Private Const CS_SAVE_RIREKIREG As Integer = &H100
    Private Const CS_OLDMODEL_DISABLE As Integer = &H200
    Private Const CS_STATUS_SHOW As Integer = &H400
    Private Const CS_CLOSE_ENDBUTTON As Integer = &H800
    Private Const CS_STANBY_ACTIVE As Integer = &H1000
    Private Const CS_EINSTEIN_BOOT As Integer = &H2000
    Private Const CS_EINSTEIN_TR_BOOT As Integer = &H4000
    Private Const CS_EINSTEIN_TS_BOOT As Integer = &H8000
    Private Const CS_SAVE_DETAILS As Integer = &H10000

    Private Const CS_SEARCH_FLAG_NO_BRDCAST As Integer = &H20000
    Private Const CS_SEARCH_FLAG_NO_RIREKI As Integer = &H40000
    Private Const CS_SEARCH_FLAG_NO_LIST As Integer = &H80000
    Private Const CS_SEARCH_FLAG_NO_PJSEARCH As Integer = &H100000
    Private Const CS_SEARCH_FLAG_NO_GROUP As Integer = &H200000
    Private Const CS_SEARCH_FLAG_NO_COM As Integer = &H400000
    ''' <summary>
    ''' &amp;H1000000 + &amp;H400000 + &amp;H800 + &amp;H10 + &amp;H4 = &amp;H1400814, the literal
    ''' in START_UP_FLG below; that literal does not follow edits to these bits and must be updated
    ''' by hand.
    ''' </summary>
    Private Const CS_RESOLUTION_INVISIBLE As Integer = &H1000000

    ' Combination of (CS_SELECT_SINGLE | CS_CUT_USEREDIT | CS_CLOSE_ENDBUTTON | CS_SEARCH_FLAG_NO_COM | CS_RESOLUTION_INVISIBLE)
    Private Const START_UP_FLG As Integer = &H1400814


    ' ctl32 Application ID
    Private Const CS_APP_PCCTL3 As Integer = &H1
    ''' <summary>
    ''' PreConnectSelectCreate registers CS_APP_VREMOTE Or CS_APP_PCCTLPRO4, that is &amp;H1000 Or
    ''' &amp;H20 = &amp;H1020.
    ''' </summary>
    Private Const CS_APP_PCCTLPRO3 As Integer = &H10
    Private Const CS_APP_PCCTLPRO4 As Integer = &H20
    Private Const CS_APP_GCT3 As Integer = &H100
    Private Const CS_APP_GCT4 As Integer = &H200
    Private Const CS_APP_SCT As Integer = &H400
    Private Const CS_APP_VREMOTE As Integer = &H1000
    Private Const CS_APP_PEX8 As Integer = &H10000
    Private Const CS_APP_PPTCONV3 As Integer = &H100000
    Private Const CS_APP_EBEAM As Integer = &H400000
    Private Const CS_APP_IEU2 As Integer = &H1000000
    Private Const CS_APP_IEU3 As Integer = &H2000000
    Private Const CS_APP_DCU1 As Integer = &H10000000
    Private Const CS_APP_DCU2 As Integer = &H20000000
    ''' <summary>
    ''' -1 has every bit set, so it includes every application ID above.
    ''' </summary>
    Private Const CS_APP_ALL As Integer = -1


    ' Connect Select Callback
    Private Const CS_MSG_OKBUTTON As Integer = 2000        ' OK Button
    ''' <summary>
    ''' PjSearchCallBackProc dispatches on these IDs: 2000 collects the selection and closes, 2001
    ''' and 2002 close as a cancel, 2003 restarts and raises the help event, and 2004 to 2009 simply
    ''' restart the dialog.
    ''' </summary>
    Private Const CS_MSG_ENDBUTTON As Integer = 2001       ' End Button( (G-) SEARCH)
    Private Const CS_MSG_CLOSEBUTTON As Integer = 2002     ' End Button (Close)
    Private Const CS_MSG_HELPBUTTON As Integer = 2003      ' Help Button
    Private Const CS_MSG_UPDATEBUTTON As Integer = 2004    ' Update Button
    Private Const CS_MSG_ADDBUTTON As Integer = 2005       ' Add Button
    Private Const CS_MSG_LISTBUTTON As Integer = 2006      ' List Check Button
    Private Const CS_MSG_CHANGENIC As Integer = 2007       ' Change Nic Button
    Private Const CS_MSG_SELECTFOCUS As Integer = 2008     ' Select Focus
    Private Const CS_MSG_SELECTCHECK As Integer = 2009     ' Select Check


    ' Language Option Definition
    ' OS‚ÌŒ¾Œê•\Ž¦ÝŽè‚ÉŽæ“¾
    Public Const CS_LANGOPT_AUTO As Integer = &H10000000
    ''' <summary>
    ''' Public so callers can choose one; the value reaches ConnectSelectCreate unchanged through
    ''' the iLangF argument of PreConnectSelectCreate.
    ''' </summary>
    Public Const CS_LANGOPT_JAPAN As Integer = &H0          ' “ú–{Œê
    Public Const CS_LANGOPT_ENGLISH As Integer = &H1        ' ‰pŒê
    Public Const CS_LANGOPT_FRENCH As Integer = &H2         ' ƒtƒ‰ƒ“ƒXŒê
    Public Const CS_LANGOPT_GERMAN As Integer = &H3         ' ƒhƒCƒcŒê
    Public Const CS_LANGOPT_ITALIAN As Integer = &H4        ' ƒCƒ^ƒŠƒAŒê
    Public Const CS_LANGOPT_SPANISH As Integer = &H5        ' ƒXƒyƒCƒ“Œê
    Public Const CS_LANGOPT_SWEDISH As Integer = &H6        ' ƒXƒEƒF[ƒfƒ“Œê
    Public Const CS_LANGOPT_CHINESE As Integer = &H7


    ' Define Client Lib
    '
    ' System Info API( GetAdaptersInfo() )
    Private Const MAX_HOSTNAME_LEN As Integer = 132
    Private Const MAX_DOMAIN_NAME_LEN As Integer = 132
    Private Const MAX_SCOPE_ID_LEN As Integer = 260
    Private Const MAX_ADAPTER_NAME_LENGTH As Integer = 260
    Private Const MAX_ADAPTER_ADDRESS_LENGTH As Integer = 8
    Private Const MAX_ADAPTER_DESCRIPTION_LENGTH As Integer = 132

    ''' <summary>
    ''' GetAdaptersInfo returns this Win32 code when the buffer is too small, and it writes the size
    ''' it needs into its length argument.
    ''' </summary>
    Private Const ERROR_BUFFER_OVERFLOW As Integer = 111

    Private Const MIB_IF_TYPE_ETHERNET As Integer = 6
    Private Const MIB_IF_TYPE_TOKENRING As Integer = 9
    Private Const MIB_IF_TYPE_FDDI As Integer = 15
    Private Const MIB_IF_TYPE_PPP As Integer = 23
    Private Const MIB_IF_TYPE_LOOPBACK As Integer = 24
    Private Const MIB_IF_TYPE_SLIP As Integer = 28

    Private Const WSA_DESCRIPTIONLEN As Integer = 256
    ''' <summary>
    ''' These work out to 257 and 129 bytes, which gives the WSADATA layout below: 4 + 257 = 261 for
    ''' the status field and 261 + 129 = 390 for the socket count.
    ''' </summary>
    Private Const WSA_DescriptionSize As Integer = WSA_DESCRIPTIONLEN + 1
    Private Const WSA_SYS_STATUS_LEN As Integer = 128
    Private Const WSA_SysStatusSize As Integer = WSA_SYS_STATUS_LEN + 1


    ' CsMacro
    Private Const CS_USERNAME_SIZE As Integer = 65      ' User Name
    Private Const CS_LOGINPASS_SIZE As Integer = 17     ' Login Password
    Private Const CS_PJNAME_SIZE As Integer = 32        ' Projector Name
    Private Const CS_IP_SIZE As Integer = 64            ' IP Address
    ''' <summary>
    ''' This sizes both fixed buffers: CSRES is 156 + 128 * 2000 = 256156 bytes, and PJLASTINFO is 4
    ''' + 2000 * 64 = 128004 bytes.
    ''' </summary>
    Private Const CS_LIST_MAX_NUM As Integer = 2000   ' Max Number of Projector List


    '
    ' PelviNexSearch3 Define
    '
    ' PjSearchOptions
    Private Const SRCH_OPT_PJREPLY As Integer = &H1000                                     ' Accept Projecter Reply
    ''' <summary>
    ''' The bits are distinct, so the + in SRCH_OPT_DEFAULT gives &amp;H1 Or &amp;H2 = 3.
    ''' </summary>
    Private Const SRCH_OPT_CLASS_C_ONLY As Integer = &H2                                   ' Class C Only
    Private Const SRCH_OPT_SUBNET_UCAST As Integer = &H1                                   ' Subnet Unicast
    Private Const SRCH_OPT_DEFAULT As Integer = (SRCH_OPT_SUBNET_UCAST + SRCH_OPT_CLASS_C_ONLY)
    '
    Private Const CS_OPT_CLASS_C_ONLY As Integer = (SRCH_OPT_CLASS_C_ONLY)

    Private Const CS_GROUP As Integer = 1
    Private Const CS_PJ As Integer = 2

    ''' <summary>
    ''' This is a 40-byte byte-offset map of IP_ADDR_STRING with a 4-byte next pointer: two 16-byte
    ''' address strings at offsets 4 and 20, and the context at 36.
    ''' </summary>
    Private Const STRLEN__IP_ADDR_STRING As Integer = 40
    Private Const OFFSET__IP_ADDR_STRING_NEXT As Integer = 0
    Private Const OFFSET__IP_ADDR_STRING_IPADDRESS As Integer = 4
    Private Const OFFSET__IP_ADDR_STRING_IPMASK As Integer = 20
    Private Const OFFSET__IP_ADDR_STRING_CONTEXT As Integer = 36


    ''' <summary>
    ''' This is a 640-byte map of IP_ADAPTER_INFO with 4-byte pointers; the embedded address lists
    ''' each take 40 bytes, as at 428 to 468.
    ''' </summary>
    Private Const STRLEN__IP_ADAPTER_INFO As Integer = (8 * 80)
    Private Const OFFSET__IP_ADAPTER_INFO_NEXT As Integer = 0
    Private Const OFFSET__IP_ADAPTER_INFO_COMBOINDEX As Integer = 4
    Private Const OFFSET__IP_ADAPTER_INFO_ADAPTERNAME As Integer = 8
    Private Const OFFSET__IP_ADAPTER_INFO_DESCRIPTION As Integer = 268
    Private Const OFFSET__IP_ADAPTER_INFO_ADDRESSLENGTH As Integer = 400
    Private Const OFFSET__IP_ADAPTER_INFO_ADDRESS As Integer = 404
    Private Const OFFSET__IP_ADAPTER_INFO_INDEX As Integer = 408
    Private Const OFFSET__IP_ADAPTER_INFO_TYPE As Integer = 416
    Private Const OFFSET__IP_ADAPTER_INFO_DHCPENABLED As Integer = 420
    Private Const OFFSET__IP_ADAPTER_INFO_CURRENTIPADDRESS As Integer = 424
    Private Const OFFSET__IP_ADAPTER_INFO_IPADDRESSLIST As Integer = 428
    Private Const OFFSET__IP_ADAPTER_INFO_GATEWAYLIST As Integer = 468
    Private Const OFFSET__IP_ADAPTER_INFO_DHCPSERVER As Integer = 508
    Private Const OFFSET__IP_ADAPTER_INFO_HAVEWINS As Integer = 548
    Private Const OFFSET__IP_ADAPTER_INFO_PRIMARYWINSSERVER As Integer = 552
    Private Const OFFSET__IP_ADAPTER_INFO_SECONDARYWINSSERVER As Integer = 592
    Private Const OFFSET__IP_ADAPTER_INFO_LEASEOBTAINED As Integer = 632
    Private Const OFFSET__IP_ADAPTER_INFO_LEASEEXPIRES As Integer = 636

    ''' <summary>
    ''' 2 + 2 + 257 + 129 + 2 + 2 + 4 = 398 bytes.
    ''' </summary>
    Private Const STRLEN__WSADataType As Integer = (2 + 2 + WSA_DescriptionSize + WSA_SysStatusSize + 2 + 2 + 4)
    Private Const OFFSET__WSADataType_WVERSION As Integer = 0
    Private Const OFFSET__WSADataType_WHIGHVERSION As Integer = 2
    Private Const OFFSET__WSADataType_SZDESCRIPTION As Integer = 4
    Private Const OFFSET__WSADataType_SZSYSTEMSTATUS As Integer = 261
    Private Const OFFSET__WSADataType_IMAXSOCKETS As Integer = 390
    Private Const OFFSET__WSADataType_IMAXUDPDG As Integer = 392
    Private Const OFFSET__WSADataType_LPVENDORINFO As Integer = 394

    Private Const STRLEN__CS_MAC As Integer = (2 + 2 + 4)
    Private Const OFFSET__CS_MAC_ADD As Integer = 0

    ''' <summary>
    ''' Each projector record is 128 bytes: a 32-byte name at 0 and a 64-byte IP at 32, so the
    ''' status field starts at 96.
    ''' </summary>
    Private Const STRLEN__CS_PJDATA As Integer = 128
    Private Const OFFSET__CS_PJDATA_UCPJNAME As Integer = 0
    Private Const OFFSET__CS_PJDATA_UCIP As Integer = 32
    Private Const OFFSET__CS_PJDATA_ISTATUS As Integer = 96
    Private Const OFFSET__CS_PJDATA_IPRODUCT As Integer = 100
    Private Const OFFSET__CS_PJDATA_BSELECTABLE As Integer = 104
    Private Const OFFSET__CS_PJDATA_LWIDTH As Integer = 104
    Private Const OFFSET__CS_PJDATA_LHEIGHT As Integer = 104
    Private Const OFFSET__CS_PJDATA_MAC As Integer = 104
    Private Const OFFSET__CS_PJDATA_ULMASK As Integer = 108

    ''' <summary>
    ''' The header holds a password at 0, a user name at 20 and the record count at 152, with
    ''' records from 156. PjSearchResultStringGet indexes these offsets from the start of the copied
    ''' buffer.
    ''' </summary>
    Private Const STRLEN__CSRES As Integer = (156 + (128 * CS_LIST_MAX_NUM))
    Private Const OFFSET__CSRES_CPASS As Integer = 0
    Private Const OFFSET__CSRES_CUSERNAME As Integer = 20
    Private Const OFFSET__CSRES_IPJNUM As Integer = 152
    Private Const OFFSET__CSRES_PJDATA As Integer = 156

    ''' <summary>
    ''' 4 + 4 + 256156 = 256164 bytes, the size of m_csResult.
    ''' </summary>
    Private Const STRLEN__CS_RESULT As Integer = 4 + 4 + STRLEN__CSRES
    Private Const OFFSET__CS_RESULT_IDMESSAGE As Integer = 0
    Private Const OFFSET__CS_RESULT_LERRCODE As Integer = 4
    Private Const OFFSET__CS_RESULT_CSRESDATA As Integer = 8

    Private Const STRLEN__CS_PJIP As Integer = 64
    Private Const OFFSET__CS_PJIP_UCIP As Integer = 0

    ''' <summary>
    ''' The count is at offset 0 and 64-byte IP slots start at 4; PreConnectSelectLastPj fills only
    ''' the count and the first slot.
    ''' </summary>
    Private Const STRLEN__CS_PJLASTINFO As Integer = (4 + CS_LIST_MAX_NUM * CS_IP_SIZE)
    Private Const OFFSET__CS_PJLASTINFO_IPJNUM As Integer = 0
    Private Const OFFSET__CS_PJLASTINFO_PJIP As Integer = 4

    ''' <summary>
    ''' The total is 988 + 128004 = 128992 bytes, the length of hConnectData; the last-projector
    ''' block sits inside it at OFFSET__HCONNECT_LASTPJ.
    ''' </summary>
    Private Const STRLEN__HCONNECT As Integer = 988 + STRLEN__CS_PJLASTINFO
    ''' <summary>
    ''' Seventeen 4-byte fields run from 0 to &amp;H40. The adapter copy at &amp;H44 = 68 then spans
    ''' 640 bytes up to 708.
    ''' </summary>
    Private Const OFFSET__HCONNECT_IFLAG As Integer = &H0
    Private Const OFFSET__HCONNECT_HTHREAD As Integer = &H4
    Private Const OFFSET__HCONNECT_IDTHREAD As Integer = &H8
    Private Const OFFSET__HCONNECT_LSTATUS As Integer = &HC
    Private Const OFFSET__HCONNECT_HEVWAKEN As Integer = &H10
    Private Const OFFSET__HCONNECT_HEVEXIT As Integer = &H14
    Private Const OFFSET__HCONNECT_HEVSTART As Integer = &H18
    Private Const OFFSET__HCONNECT_HEVRESTART As Integer = &H1C
    Private Const OFFSET__HCONNECT_HEVCLOSE As Integer = &H20
    Private Const OFFSET__HCONNECT_HEVOPEN As Integer = &H24
    Private Const OFFSET__HCONNECT_FBUSY As Integer = &H28
    Private Const OFFSET__HCONNECT_IDIALOGF As Integer = &H2C
    Private Const OFFSET__HCONNECT_FCOMPATIBLE As Integer = &H30
    Private Const OFFSET__HCONNECT_PFNCALLBACK As Integer = &H34
    Private Const OFFSET__HCONNECT_ICANCEL As Integer = &H38
    Private Const OFFSET__HCONNECT_HPARENT As Integer = &H3C
    Private Const OFFSET__HCONNECT_LLANOFFSET As Integer = &H40
    Private Const OFFSET__HCONNECT_AI As Integer = &H44
    ''' <summary>
    ''' The fields from 708 to 728 are 4 bytes each; PCONTENTA at 732 fills the 256 bytes up to
    ''' LASTPJ at 988.
    ''' </summary>
    Private Const OFFSET__HCONNECT_HCONNECTDATAG As Integer = 708
    Private Const OFFSET__HCONNECT_HIPDLG As Integer = 712
    Private Const OFFSET__HCONNECT_HEDITDLG As Integer = 716
    Private Const OFFSET__HCONNECT_HADDDLG As Integer = 720
    Private Const OFFSET__HCONNECT_HSEARCHCONNECTDATAG As Integer = 724
    Private Const OFFSET__HCONNECT_NLENGTH As Integer = 728
    Private Const OFFSET__HCONNECT_PCONTENTA As Integer = 732
    Private Const OFFSET__HCONNECT_LASTPJ As Integer = 988

    ' Memory Flag
    Private Const LMEM_FIXED As Integer = &H0
    Private Const LMEM_ZEROINIT As Integer = &H40


    '
    ' Win32 API Define
    '

    '
    ' Event
    '
#Region "Event"
    ''' <summary>
    ''' These events are raised on the background thread started by ConnectSelectCallback, not on
    ''' the thread that owns the parent form, so handlers that touch UI must marshal back to it.
    ''' </summary>
    Public Event OnCloseShowHelp As CloseEventDelegate
    Public Event OnCloseConnect As CloseEventDelegate
    Public Event OnCloseCancel As CloseEventDelegate
#End Region

    '
    '  Class Interface
    '
#Region "Class Interface"
    ' Create Connection Class
    ' API: ConnectSelectCreate()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectCreate")> _
    Private Shared Function ConnectSelectCreate(ByVal iFlag As Integer, ByVal hParent As IntPtr, ByVal lLangOption As Integer, ByVal IpAdapterPtr As IntPtr) As IntPtr
    End Function

    ' Projector Connect
    ' API: ConnectSelectStart()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectStart")> _
    Private Shared Function ConnectSelectStart(ByVal hConnectPtr As IntPtr, ByVal funcCallback As IntPtr) As Boolean
    End Function

    ' Destory Connection Class
    ' API: ConnectSelectDestroy()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectDestroy")> _
    Private Shared Sub ConnectSelectDestroy(ByVal hConnectPtr As IntPtr)
    End Sub

    ' ReStart Connect Function
    ' API: ConnectSelectRestart()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectRestart")> _
    Private Shared Sub ConnectSelectRestart(ByVal hConnectPtr As IntPtr, ByVal iCancel As Integer)
    End Sub

    ' Close Connect Dialog Function
    ' API: ConnectSelectClose()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectClose")> _
    Private Shared Sub ConnectSelectClose(ByVal hConnectPtr As IntPtr)
    End Sub

    ' Open Connect Dialog Function
    ' API: ConnectSelectOpen()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectOpen")> _
    Private Shared Sub ConnectSelectOpen(ByVal hConnectPtr As IntPtr)
    End Sub

    ' Last Connect Setting Function
    ' API: ConnectSelectSetLastPJ()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectSetLastPJ")> _
    Private Shared Sub ConnectSelectSetLastPJ(ByVal hConnectPtr As IntPtr, ByVal pPJLastInfo As IntPtr)
    End Sub

    ' Application ID Setting Function
    ' API: ConnectSelectSetApplication()
    <DllImport("PelviNexSearch3.dll", EntryPoint:="ConnectSelectSetApplication")> _
    Private Shared Sub ConnectSelectSetApplication(ByVal hConnectPtr As IntPtr, ByVal iAppID As Integer)
    End Sub

#End Region


    '
    '  System API
    '
#Region "System API"

    ' Get the list of IP adapters on the system
    ' API: GetAdaptersInfo()
    <DllImport("IphlpApi.dll", EntryPoint:="GetAdaptersInfo", SetLastError:=True)> _
    Private Shared Function GetAdaptersInfo(ByVal pAdapterInfo As IntPtr, ByRef pOutBufLen As Integer) As Integer
    End Function

#End Region


    ' Create Connection Class
    Public DialogCallFlg As Integer = 0
    ''' <summary>
    ''' Managed snapshot of the native handle block. It is refreshed after create, after setting the
    ''' last projector and after start, and is never written back to native memory.
    ''' </summary>
    Public hConnectData() As Byte = New Byte(STRLEN__HCONNECT - 1) {}
    ''' <summary>
    ''' A zero here means there is no live native dialog; PreConnectSelectStart checks it, and
    ''' ShowStatus, the OK and cancel paths and Dispose reset it after destroying the handle.
    ''' </summary>
    Public hConnectPtr As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' The constructor sets this to Nothing, so IPArrayList returns Nothing until the first OK
    ''' selection replaces it.
    ''' </summary>
    Public m_strIP As ArrayList = New ArrayList
    ''' <summary>
    ''' Holding the delegate in a field keeps it reachable, so the garbage collector cannot free it
    ''' while native code still holds the function pointer made from it.
    ''' </summary>
    Public m_csCallBack As ConnectSelectCallbackDelegate
    Private m_csCallBackIntPtr As IntPtr
    ''' <summary>
    ''' The callback writes idMessage and lErrCode little-endian into bytes 0 to 7; on a successful
    ''' OK, the native result copy then overwrites the buffer from index 0.
    ''' </summary>
    Public m_csResult(STRLEN__CS_RESULT - 1) As Byte
    ''' <summary>
    ''' These fields carry the latest message to the worker thread, which reads them first thing; a
    ''' later callback overwrites them.
    ''' </summary>
    Public m_idMessage As Integer
    Public m_lErrCode As Long
    ''' <summary>
    ''' Unmanaged adapter buffer owned by this class. It is freed at the next
    ''' PreConnectSelectCreate, on a create exception, or in Dispose.
    ''' </summary>
    Public m_bytAdaptInfo As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' A new thread is assigned for each callback; only the most recent one is referenced.
    ''' </summary>
    Protected WorkThread As System.Threading.Thread

    Public ReadOnly Property IPArrayList() As ArrayList
        Get
            Return m_strIP
        End Get
    End Property

    Public ReadOnly Property IsShow() As Boolean
        Get
            Return (DialogCallFlg <> 0)
        End Get
    End Property

    Public Property ShowStatus() As Integer
        Get
            Return DialogCallFlg
        End Get
        Set(ByVal Value As Integer)
            ' Setting 0 destroys any live native handle and clears it; any other value only stores
            ' the flag.
            If Value = 0 AndAlso hConnectPtr <> IntPtr.Zero Then
                ConnectSelectDestroy(hConnectPtr)
                hConnectPtr = IntPtr.Zero
            End If
            DialogCallFlg = Value
        End Set
    End Property

    ' ---------------------------------------------------------------------------
    'Public Class
    ' ---------------------------------------------------------------------------

#Region "Public Interface"
    '±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±
    Public Sub New()
        m_strIP = Nothing
        hConnectPtr = IntPtr.Zero
        m_csCallBackIntPtr = IntPtr.Zero
        WorkThread = Nothing
    End Sub
    '±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±±

    Private Sub ConnectSelectCallback(ByVal idMessage As Integer, ByVal lErrCode As Integer, ByVal pResultPtr As IntPtr, ByVal wParam As Integer, ByVal lParam As Integer)
        ' Example: idMessage 2000 (&H7D0) becomes the bytes D0 07 00 00.
        m_csResult(0) = idMessage And &HFF
        m_csResult(1) = (idMessage >> 8) And &HFF
        m_csResult(2) = (idMessage >> 16) And &HFF
        m_csResult(3) = (idMessage >> 24) And &HFF

        m_csResult(4) = lErrCode And &HFF
        m_csResult(5) = (lErrCode >> 8) And &HFF
        m_csResult(6) = (lErrCode >> 16) And &HFF
        m_csResult(7) = (lErrCode >> 24) And &HFF

        ' The result block is copied only for a successful OK message; other messages leave just
        ' the 8-byte header here.
        If ((lErrCode = CS_STAT_OK) AndAlso (idMessage = CS_MSG_OKBUTTON)) Then
            ' This copies STRLEN__CS_RESULT - 1 = 256163 bytes from the native pointer into index
            ' 0.
            System.Runtime.InteropServices.Marshal.Copy(pResultPtr, m_csResult, 0, STRLEN__CS_RESULT - 1)
        End If

        m_idMessage = idMessage
        m_lErrCode = lErrCode
        ' Teardown, restart and event handlers run on this separate thread, so the native callback
        ' returns without waiting for them.
        WorkThread = New System.Threading.Thread(AddressOf Me.PjSearchCallBackProc)
        ' A background thread does not keep the process alive when the foreground threads end.
        WorkThread.IsBackground = True
        WorkThread.Start()
    End Sub

    Private Sub PjSearchCallBackProc()

        Dim idMessage As Integer = Me.m_idMessage
        Dim lErrCode As Long = Me.m_lErrCode
        ' The cloned bytes keep a later callback that rewrites m_csResult from changing the data
        ' parsed here.
        Dim csResult() As Byte = CType(Me.m_csResult.Clone(), Byte())

        ' When the error code is nonzero, nothing happens: the dialog is neither restarted nor
        ' destroyed, and DialogCallFlg stays unchanged.
        If (lErrCode = CS_STAT_OK) Then
            Select Case idMessage
                Case CS_MSG_OKBUTTON
                    ' m_strIP is assigned before OnCloseConnect is raised, so handlers can read
                    ' the selection through IPArrayList.
                    m_strIP = PjSearchResultStringGet(csResult, GET_MODE_SELECTABLE)
                    ConnectSelectDestroy(hConnectPtr)
                    hConnectPtr = IntPtr.Zero
                    DialogCallFlg = 0
                    RaiseEvent OnCloseConnect()
                ' Same teardown as OK, but m_strIP is left as it was, so any earlier selection
                ' survives a cancel.
                Case CS_MSG_ENDBUTTON, CS_MSG_CLOSEBUTTON
                    ConnectSelectDestroy(hConnectPtr)
                    hConnectPtr = IntPtr.Zero
                    DialogCallFlg = 0
                    RaiseEvent OnCloseCancel()

                Case CS_MSG_HELPBUTTON
                    ' The handle is kept and DialogCallFlg stays set, so the dialog session
                    ' continues after help is shown.
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_CANCEL)
                    RaiseEvent OnCloseShowHelp()

                Case CS_MSG_UPDATEBUTTON
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
                Case CS_MSG_ADDBUTTON
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
                Case CS_MSG_LISTBUTTON
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
                Case CS_MSG_CHANGENIC
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
                Case CS_MSG_SELECTFOCUS
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
                Case CS_MSG_SELECTCHECK
                    ConnectSelectRestart(hConnectPtr, CS_MAIN_OK)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns one string per projector record, taken from each record's IP field.
    ''' </summary>
    Private Function PjSearchResultStringGet(ByRef csResData() As Byte, ByVal intMode As Integer) As ArrayList

        Dim ResultArray As ArrayList
        Dim i As Integer
        Dim intPJ As Integer

        Dim retval As String
        Dim tmpChar(CS_USERNAME_SIZE - 1) As Byte

        ResultArray = New ArrayList
        retval = Nothing

        If (intMode = GET_MODE_SELECTABLE) Then
            ' The count is the single byte at offset 152; a zero gives an empty list.
            intPJ = csResData(OFFSET__CSRES_IPJNUM)
            For i = 0 To intPJ - 1
                ' The scratch buffer is cleared and then refilled with record i's 64-byte IP
                ' field; for example, i = 1 reads from 156 + 32 + 128 = 316.
                Array.Clear(tmpChar, 0, CS_IP_SIZE)
                Array.Copy(csResData, OFFSET__CSRES_PJDATA + OFFSET__CS_PJDATA_UCIP + i * STRLEN__CS_PJDATA, tmpChar, 0, CS_IP_SIZE)

                retval = CommonLib.MyStrConv(tmpChar)
                ' The field is fixed-width and zero-padded, so the string is cut at its first NUL.
                If (retval.IndexOf(vbNullChar, StringComparison.Ordinal) >= 0) Then
                    retval = retval.Substring(0, retval.IndexOf(vbNullChar, StringComparison.Ordinal))
                End If

                ResultArray.Add(retval)
            Next i
        Else
            ResultArray.Add(CStr(retval.Clone))
        End If

        Return ResultArray

    End Function

    ''' <summary>
    ''' Returns CS_STAT_OK or CS_ERR_FATAL. It must run before PreConnectSelectLastPj and
    ''' PreConnectSelectStart, which both use the handle it stores.
    ''' </summary>
    Public Function PreConnectSelectCreate(ByRef parent As Form, ByVal iLangF As Integer) As Integer
        Dim iFlag As Integer
        Dim adaptInfoLength As Integer
        Dim lResult As Long


        ' Freeing any buffer from an earlier call keeps repeated creates from stacking unmanaged
        ' allocations.
        If (Me.m_bytAdaptInfo <> IntPtr.Zero) Then
            System.Runtime.InteropServices.Marshal.FreeHGlobal(Me.m_bytAdaptInfo)
        End If
        Me.m_bytAdaptInfo = IntPtr.Zero

        '=========================================================================
        '   Ctl32 Create Option Define
        '=========================================================================
        iFlag = START_UP_FLG
        ' IsShow reports True from here on unless the create call fails. Otherwise only the
        ' OK and cancel callback paths, ShowStatus = 0 or Dispose reset it.
        DialogCallFlg = 1

        '=========================================================================
        '   Get Adapter Info(Get Count)
        '=========================================================================
        lResult = GetAdaptersInfo(IntPtr.Zero, adaptInfoLength)
        ' The first call, made with a null buffer, only reports the size needed. Any result other
        ' than 111 (for example, no adapters) leaves the pointer at zero, and zero is what gets
        ' passed to create.
        If (lResult = ERROR_BUFFER_OVERFLOW) Then
            Me.m_bytAdaptInfo = System.Runtime.InteropServices.Marshal.AllocHGlobal(adaptInfoLength)
            lResult = GetAdaptersInfo(Me.m_bytAdaptInfo, adaptInfoLength)
        Else
            If (Me.m_bytAdaptInfo <> IntPtr.Zero) Then
                System.Runtime.InteropServices.Marshal.FreeHGlobal(Me.m_bytAdaptInfo)
            End If
            Me.m_bytAdaptInfo = IntPtr.Zero
        End If

        '==========================================================================
        ' Ctl32 Create
        '==========================================================================
        Try
            ' An exception here, such as the DLL or entry point failing to load, frees the adapter
            ' buffer and resets the shown flag before returning CS_ERR_FATAL.
            hConnectPtr = ConnectSelectCreate(iFlag, parent.Handle, iLangF, Me.m_bytAdaptInfo)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            DialogCallFlg = 0
            If (Me.m_bytAdaptInfo <> IntPtr.Zero) Then
                System.Runtime.InteropServices.Marshal.FreeHGlobal(Me.m_bytAdaptInfo)
            End If
            Me.m_bytAdaptInfo = IntPtr.Zero
            Return CS_ERR_FATAL
        End Try

        ' A zero handle from the native create counts as failure.
        If (hConnectPtr <> IntPtr.Zero) Then
            Runtime.InteropServices.Marshal.Copy(hConnectPtr, hConnectData, 0, hConnectData.Length)

            '' Default Application ID
            ConnectSelectSetApplication(hConnectPtr, (CS_APP_VREMOTE Or CS_APP_PCCTLPRO4))
            Return CS_STAT_OK
        Else
            Console.WriteLine("ConnectSelectCreate() に失敗しました。")
            DialogCallFlg = 0
            Return CS_ERR_FATAL
        End If

    End Function

    ''' <summary>
    ''' Builds a zeroed PJLASTINFO block and hands it to the native handle. With a non-empty IP, the
    ''' count is 1 and the IP goes into the first slot. It uses hConnectPtr as it is, so it belongs
    ''' between create and start.
    ''' </summary>
    Public Sub PreConnectSelectLastPj(ByVal ConnectIp As String)

        Dim pPJLastInfo As IntPtr
        Dim byteCode() As Byte
        Dim i As Integer

        '================================================================
        '   Set Last Pj Info
        '================================================================
        ' PjLastInfo
        pPJLastInfo = System.Runtime.InteropServices.Marshal.AllocHGlobal(STRLEN__CS_PJLASTINFO)
        ' All 128004 bytes are zeroed one at a time, so the count and every slot start at 0.
        For i = 0 To STRLEN__CS_PJLASTINFO - 1
            System.Runtime.InteropServices.Marshal.WriteByte(pPJLastInfo, i, CByte(&H0))
        Next
        ' In VB, a String compared with Nothing equals "", so an empty string is also skipped and
        ' the block stays all zero.
        If (ConnectIp <> Nothing) Then
            ReDim byteCode(ConnectIp.Length - 1)
            CommonLib.StrToByte(byteCode, ConnectIp)
            System.Runtime.InteropServices.Marshal.WriteByte(pPJLastInfo, OFFSET__CS_PJLASTINFO_IPJNUM + 0, CByte(1)) '' (Last Pj Only)
            For i = 0 To ConnectIp.Length - 1
                System.Runtime.InteropServices.Marshal.WriteByte(pPJLastInfo, OFFSET__CS_PJLASTINFO_PJIP + i, byteCode(i))
            Next
        End If


        ' The block is freed right after this call, so whatever the DLL needs from it must be
        ' taken during the call.
        ConnectSelectSetLastPJ(Me.hConnectPtr, pPJLastInfo)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pPJLastInfo)
        System.Runtime.InteropServices.Marshal.Copy(hConnectPtr, Me.hConnectData, 0, Me.hConnectData.Length)
    End Sub

    ''' <summary>
    ''' Returns 0 when the native start succeeds, -1 when it returns False, and -2 when no handle
    ''' has been created.
    ''' </summary>
    Public Function PreConnectSelectStart() As Integer

        Dim bRet As Boolean

        If (hConnectPtr <> IntPtr.Zero) Then
            ' Each call replaces the previous delegate and pointer; the field keeps the newest one
            ' alive for the native side.
            m_csCallBack = New ConnectSelectCallbackDelegate(AddressOf Me.ConnectSelectCallback)
            m_csCallBackIntPtr = System.Runtime.InteropServices.Marshal.GetFunctionPointerForDelegate(CType(m_csCallBack, [Delegate]))

            bRet = ConnectSelectStart(Me.hConnectPtr, m_csCallBackIntPtr)

            If (bRet) Then
                System.Runtime.InteropServices.Marshal.Copy(hConnectPtr, Me.hConnectData, 0, Me.hConnectData.Length)
                Return CS_STAT_OK
            Else
                Console.WriteLine("ConnectSelectStart() 戻り値が FALSE でした")
                Return CS_ERR_FATAL
            End If
        Else
            Console.WriteLine("Handle Error!!")
            Return -2
        End If

    End Function

    ''' <summary>
    ''' ã”ˆ—
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Dispose(ByVal disposing As Boolean)
        ' The adapter buffer is freed here, and a native handle that is still open is
        ' destroyed.
        If Not Me.disposed Then
            ' Going through the ShowStatus setter destroys a still-open native handle and clears
            ' hConnectPtr.
            ShowStatus = 0
            If disposing AndAlso Not (Me.component Is Nothing) Then
                Me.component.Dispose()
            End If

            If (Me.m_bytAdaptInfo <> IntPtr.Zero) Then
                System.Runtime.InteropServices.Marshal.FreeHGlobal(Me.m_bytAdaptInfo)
                Me.m_bytAdaptInfo = IntPtr.Zero
            End If
        End If
        Me.disposed = True
    End Sub
#End Region

#Region " IDisposable Members "
    Private component As System.ComponentModel.Component
    Private disposed As Boolean = False
    ''' <summary>
    ''' Public entry point that runs Dispose(True), which releases the native handle and the adapter
    ''' buffer; calling it again does no further work.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' The close events carry no arguments; handlers read IPArrayList or IsShow to learn the
    ''' outcome.
    ''' </summary>
    Public Delegate Sub CloseEventDelegate()
    ''' <summary>
    ''' GetFunctionPointerForDelegate yields a stdcall pointer by default, so this signature and
    ''' calling convention must match what PelviNexSearch3.dll calls.
    ''' </summary>
    Public Delegate Sub ConnectSelectCallbackDelegate(ByVal idMessage As Integer, ByVal lErrCode As Integer, ByVal pResultPtr As IntPtr, ByVal wParam As Integer, ByVal lParam As Integer)

End Class
