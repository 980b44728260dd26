''' <summary>
''' Parses the process command line once, at construction, into a language code, a demo flag, a
''' communication-log flag and three numeric settings (I2C frequency, I2C timeout and DDC comm
''' logic), all exposed as read-only properties. Each argument is tested against every option in
''' turn, so a later argument overrides an earlier one that set the same value, and unmatched
''' arguments are ignored.
''' </summary>
Friend Class CommandLineArguments
    Private Const LANGUAGE_ARGUMENT As String = "/L="
    Private Const LANGUAGE_ARGUMENT_OLDPRO4_ENG As String = "L=EN"
    Private Const LANGUAGE_ARGUMENT_OLDPRO4_JPN As String = "L=JP"
    Private Const LANGUAGE_ARGUMENT_OLD_ENG As String = "E"
    Private Const LANGUAGE_ARGUMENT_OLD_JPN As String = "J"
    Private Const ASSIST_DEMO As String = "ASSIST"
    Private Const ARG_COMMLOG As String = "COMMLOG"
    Private Const ARG_I2CFREQ As String = "/I2C_FREQ="
    Private Const ARG_I2CTOUT As String = "/I2C_TIMEOUT="
    Private Const ARG_COMMLOGIC As String = "/DDC_COMMLOGIC="
    ''' <summary>
    ''' The ranges are inclusive; a parsed value outside its range is ignored, and the property
    ''' keeps its earlier value, which is -1 when the option was never accepted.
    ''' </summary>
    Private Const I2CFREQ_MIN As Integer = 1000
	Private Const I2CFREQ_MAX As Integer = 20000
    Private Const I2CTOUT_MIN As Integer = 0
	Private Const I2CTOUT_MAX As Integer = 1000000
    Private Const COMMLOGIC_MIN As Integer = 1
	Private Const COMMLOGIC_MAX As Integer = 6

    Private m_Language As String
    Public ReadOnly Property Language() As String
        Get
            Return (m_Language)
        End Get
    End Property

    Private m_Demo As Boolean
    Public ReadOnly Property IsDemo() As Boolean
        Get
            Return (m_Demo)
        End Get
    End Property

    Private m_I2CFreq As Integer
    Public ReadOnly Property I2CFreq() As Integer
        Get
            Return (m_I2CFreq)
        End Get
    End Property

    Private m_I2CTOut As Integer
    Public ReadOnly Property I2CTOut() As Integer
        Get
            Return (m_I2CTOut)
        End Get
    End Property

    Private m_CommLogic As Integer
    Public ReadOnly Property CommLogic() As Integer
        Get
            Return (m_CommLogic)
        End Get
    End Property

    Private m_CommLog As Boolean
    Public ReadOnly Property IsCommLog() As Boolean
        Get
            Return (m_CommLog)
        End Get
    End Property

    ''' <summary>
    ''' The value -1 and the empty language string mark options that were not given or were
    ''' rejected, so callers test for them before using the values.
    ''' </summary>
    Public Sub New()
        m_Demo = False
        m_Language = ""
        m_Demo = False
        m_I2CFreq = -1
        m_I2CTOut = -1
        m_CommLogic = -1
        m_CommLog = False
        AnalyzeCommandLineArgs()
    End Sub

    Private Sub AnalyzeCommandLineArgs()
        Dim opt As String
        Dim tmp As String
        Dim tmpint As Integer

        ' Each argument is echoed to the console before it is parsed.
        For Each arg As String In My.Application.CommandLineArgs
            System.Console.WriteLine(arg)
            ' The length guard keeps Substring(0, 3) in range and requires a value after "/L=". So
            ' "/L=EN" (five characters) skips this branch and is handled below as the old L=EN
            ' form, giving "ENG", while "/l=fra" gives "FRA".
            If arg.Length > 5 Then
                If arg.Substring(0, LANGUAGE_ARGUMENT.Length).ToUpper() = LANGUAGE_ARGUMENT Then
                    m_Language = (arg.Substring(LANGUAGE_ARGUMENT.Length)).ToUpper
                End If
            End If
            ' Requiring more characters than the prefix guarantees a non-empty value. For example,
            ' "/i2c_freq=5000" sets 5000 because the prefix is compared upper-cased, but
            ' "/I2C_FREQ=500" is below I2CFREQ_MIN and is dropped.
            If arg.Length > ARG_I2CFREQ.Length Then
                tmp = arg.Substring(0, ARG_I2CFREQ.Length).ToUpper
                If tmp = ARG_I2CFREQ Then
                    tmp = arg.Substring(ARG_I2CFREQ.Length, _
                                        arg.Length - ARG_I2CFREQ.Length).ToUpper
                    ' TryParse rejects non-numeric text without throwing, leaving the field
                    ' unchanged.
                    If Integer.TryParse(tmp, tmpint) Then
                        If tmpint >= I2CFREQ_MIN AndAlso tmpint <= I2CFREQ_MAX Then
                            m_I2CFreq = tmpint
                        End If
                    End If
                End If
            End If
            If arg.Length > ARG_I2CTOUT.Length Then
				tmp = arg.Substring(0, ARG_I2CTOUT.Length).ToUpper
                If tmp = ARG_I2CTOUT Then
                    tmp = arg.Substring(ARG_I2CTOUT.Length, _
                                        arg.Length - ARG_I2CTOUT.Length).ToUpper
                    If Integer.TryParse(tmp, tmpint) Then
                        If tmpint >= I2CTOUT_MIN AndAlso tmpint <= I2CTOUT_MAX Then
                            m_I2CTOut = tmpint
                        End If
                    End If
                End If
            End If
            If arg.Length > ARG_COMMLOGIC.Length Then
				tmp = arg.Substring(0, ARG_COMMLOGIC.Length).ToUpper
                If tmp = ARG_COMMLOGIC Then
                    tmp = arg.Substring(ARG_COMMLOGIC.Length, _
                                        arg.Length - ARG_COMMLOGIC.Length).ToUpper
                    If Integer.TryParse(tmp, tmpint) Then
						If tmpint >= COMMLOGIC_MIN AndAlso tmpint <= COMMLOGIC_MAX Then
                            m_CommLogic = tmpint
                        End If
                    End If
                End If
            End If
            ' 二文字
            opt = If(arg.Length > 0, arg.Substring(0, 1), "")
            ' Switches start with "-" or "/" and are compared case-insensitively after that first
            ' character is dropped: "-e" or "/L=EN" sets "ENG", "/j" or "/L=JP" sets "JPN",
            ' "/assist" turns on demo mode and "/commlog" turns on the log. Numeric options such
            ' as "/I2C_FREQ=..." also reach this point but match none of these.
            If opt = "-" Or opt = "/" Then
                ' オプション起動指定の場合 (""で入る。)
                tmp = arg.Substring(1, arg.Length - 1).ToUpper()

                If (tmp = LANGUAGE_ARGUMENT_OLD_ENG) _
                        OrElse tmp = LANGUAGE_ARGUMENT_OLDPRO4_ENG Then
                    m_Language = "ENG"
                ElseIf (tmp = LANGUAGE_ARGUMENT_OLD_JPN) _
                            OrElse tmp = LANGUAGE_ARGUMENT_OLDPRO4_JPN Then
                    m_Language = "JPN"
                ElseIf tmp = ASSIST_DEMO Then
                    m_Demo = True
                ElseIf tmp = ARG_COMMLOG Then
                    m_CommLog = True
                End If
            End If
        Next arg
    End Sub
End Class
