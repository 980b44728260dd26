Public Class AboutForm

#Region "Definition of variables"
    'Definition of variables
    Private m_Resources As ResourceAccess = Nothing

    ''' <summary>
    ''' Shown as given in the profile version label; nothing here formats or checks it.
    ''' </summary>
    Private m_ProfileVersion As String
    ''' <summary>
    ''' Appended after the shortened setup version with a single space between them.
    ''' </summary>
    Private m_ExtraVersion As String
    Private m_CopyrightYear As String

#End Region

#Region "Event Definition"
    Public Delegate Sub VRTUserActionDelegate(ByVal sender As Object, ByVal e As VRTActionEventArgs)
    Public Event VRTUserAction As VRTUserActionDelegate
#End Region

#Region "Property Definition"
    Public Property ProfileVersion() As String
        Get
            Return m_ProfileVersion
        End Get
        Set(ByVal Value As String)
            m_ProfileVersion = Value
        End Set
    End Property

    Public Property ExtraVersion() As String
        Get
            Return m_ExtraVersion
        End Get
        Set(ByVal Value As String)
            m_ExtraVersion = Value
        End Set
    End Property

    Public Property CopyrightYear() As String
        Get
            Return m_CopyrightYear
        End Get
        Set(ByVal Value As String)
            m_CopyrightYear = Value
        End Set
    End Property

#End Region

#Region "Methods & Sub procedures"
    Public Sub New()
        MyBase.New()

        ' Created before InitializeComponent so that the resource accessor already exists when
        ' Load reads fonts and text from it.
        m_Resources = New ResourceAccess("VirtualRemoteTool")
        ' コンポーネント デザイナでサポートされているメソッドの呼び出しです。
        InitializeComponent()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both the font name and the size come from resources, and Single.Parse throws if the size
        ' text is not a number.
        Dim DtFont As New Font(m_Resources.GetString("CommonFontName"), Single.Parse(m_Resources.GetString("CommonFontSize")), FontStyle.Regular)

        CommonLib.FormFontInit(Me, DtFont)

        ' Manual start position stops WinForms from overriding the centred location; Owner must be
        ' set before the form is shown, because its Location is read here.
        Me.StartPosition = FormStartPosition.Manual
        CommonLib.FormCenteringPoint(Me, Me.Owner.Location)

        ' Initialize all of the text displayed on the About Box.

        Dim strSerUpdtVer As String
        Dim strVersion As String
        Dim strAppProductName As String
        Dim strAppCompanyName As String
        Dim objAppAssembly As System.Reflection.Assembly
        Dim Attributes() As Object
        Dim CopyrightAttr As System.Reflection.AssemblyCopyrightAttribute
        Dim strCopyright As String = Nothing

        strVersion = System.Windows.Forms.Application.ProductVersion
        strAppProductName = System.Windows.Forms.Application.ProductName
        strAppCompanyName = System.Windows.Forms.Application.CompanyName

        objAppAssembly = System.Reflection.Assembly.GetEntryAssembly

        Attributes = objAppAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)

        If Not Attributes Is Nothing AndAlso Attributes.Length > 0 Then
            CopyrightAttr = CType(Attributes(0), System.Reflection.AssemblyCopyrightAttribute)
            strCopyright = CopyrightAttr.Copyright
        End If

        ' Customized copyright string
        If (CopyrightYear <> Nothing) Then
            Dim strCopyrightTemp As String
            strCopyrightTemp = m_Resources.GetString("CopyrightYear")
            strCopyright = strCopyrightTemp.Replace("%1", CopyrightYear)
        End If

        lblProductName.Text = strAppProductName
        lblCopyright.Text = strCopyright

        ' get version from Windows Registry(For Setup version)
        strSerUpdtVer = GetSetupVersionString()
        ' GetSetupVersion yields "---" when the product is not found, and "---" has no period, so
        ' it passes through GetVersionString unchanged.
        lblSetupVer.Text = GetVersionString(strSerUpdtVer) & " " & ExtraVersion

        lblAppVer.Text = GetAppVersionString()

        ' for profile data version display
        lblProfileVer.Text = ProfileVersion
    End Sub

    ''' <summary>
    ''' Any exception from the MSI lookup is written to the console, and the method then returns
    ''' Nothing.
    ''' </summary>
    Private Function GetSetupVersionString() As String
        Dim strSetupVer As String = Nothing
        Try
            Dim objSetupVer As New GetSetupVersion
            strSetupVer = objSetupVer.GetVersion()
        Catch e As Exception
            Console.WriteLine(e.Message)
        End Try
        Return strSetupVer

    End Function

    Private Function GetAppVersionString() As String
        Dim strAppVer As String = Nothing
        Dim strAppVerArray() As String
        Dim intVerMajor As Integer
        Dim intVerMinor As Integer

        strAppVerArray = System.Windows.Forms.Application.ProductVersion.Split("."c)
        Try
            intVerMajor = Integer.Parse(strAppVerArray(0))
            intVerMinor = Integer.Parse(strAppVerArray(1))
            strAppVer = String.Format("{0}.{1:D2}", intVerMajor, intVerMinor)

        Catch e As Exception
            Console.WriteLine(e.Message)

        End Try
        Return strAppVer

    End Function

    ''' <summary>
    ''' Cuts the string just before its second period, so "1.23.4567" becomes "1.23"; a string with
    ''' one period or none is kept whole.
    ''' </summary>
    Private Function GetVersionString(ByVal strVer As String) As String
        Dim intLengthOfVersionString2 As Integer
        Dim intFirstPeriod As Integer
        Dim intSecondPeriod As Integer
        Dim strVersionRevNum As String

        If strVer Is Nothing Then strVer = String.Empty
        intLengthOfVersionString2 = strVer.Length
        intFirstPeriod = strVer.IndexOf(".")
        If intFirstPeriod >= 0 Then
            intSecondPeriod = strVer.IndexOf(".", intFirstPeriod + 1)
            If intSecondPeriod >= 0 Then
                intLengthOfVersionString2 = intSecondPeriod
            End If
        End If
        strVersionRevNum = strVer.Substring(0, intLengthOfVersionString2)

        ' if not installed
        If strVersionRevNum = Nothing Then
            ' An empty or missing input ends up here, because VB treats Nothing and an empty
            ' string as equal.
            strVersionRevNum = "---"
        End If

        GetVersionString = strVersionRevNum
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Dim strFolderPath As String
        Dim argHelp As VRTActionEventArgs

        ' Get help folder
        strFolderPath = CType(m_Resources.GetString("VER_WIN4012"), Char())

        argHelp = New VRTActionEventArgs
        argHelp.UserAction = VRTActionEventArgs.Action.ViewHelp

        ' The help folder text from resources travels to the event handler in Param.
        argHelp.Param = strFolderPath

        ' intitiate the event
        RaiseEvent VRTUserAction(Me, argHelp)

    End Sub

#End Region

End Class
