' Keeps one device's communication settings: the connection type, serial port number, LAN address,
' host and port, and the DDC/CI and WinUSB values. It also checks whether a string is an IPv4
' address. The constructor defaults to a LAN connection by IP address on port "7142", with
' COMM_AUTO and DDC/CI logic Mode4. IsIpAddress first calls the private DecCheck, which rejects
' any character other than digits and dots. It then splits the text on dots, requires exactly four
' parts, and checks the range of each part.
Option Strict On
Option Explicit On

'****************************************************************************************************************
'* DeviceSetting
'* DeviceSetting とは    ：デバイス（通信設定）情報を保持するクラス
'*
'****************************************************************************************************************

Public Class DeviceSetting


#Region "列挙子 Type"
    ''' <summary>
    ''' The values are not contiguous (0, 1, 3, 5), so code that stores or casts a DeviceType must
    ''' use these numbers, not the member's position.
    ''' </summary>
    Public Enum DeviceType
        Serial = 0
        Lan = 1
        DdcCi = 3
        WinUSB = 5
    End Enum

    '入力端子コード
    Public Enum InputTerminal As Byte
        Computer1 = &H11
        PC2 = &H21
    End Enum

    ''' <summary>
    ''' COMM_AUTO takes the implicit value 0, so each COMM_n equals n; for example, COMM_3 is 3.
    ''' COMPORT_MAX is 257, one past COMM_256.
    ''' </summary>
    Public Enum COMM
        COMM_AUTO           'デフォルト0番
        COMM_1
        COMM_2
        COMM_3
        COMM_4
        COMM_5
        COMM_6
        COMM_7
        COMM_8
        COMM_9
        COMM_10
        COMM_11
        COMM_12
        COMM_13
        COMM_14
        COMM_15
        COMM_16
        COMM_17
        COMM_18
        COMM_19
        COMM_20
        COMM_21
        COMM_22
        COMM_23
        COMM_24
        COMM_25
        COMM_26
        COMM_27
        COMM_28
        COMM_29
        COMM_30
        COMM_31
        COMM_32
        COMM_33
        COMM_34
        COMM_35
        COMM_36
        COMM_37
        COMM_38
        COMM_39
        COMM_40
        COMM_41
        COMM_42
        COMM_43
        COMM_44
        COMM_45
        COMM_46
        COMM_47
        COMM_48
        COMM_49
        COMM_50
        COMM_51
        COMM_52
        COMM_53
        COMM_54
        COMM_55
        COMM_56
        COMM_57
        COMM_58
        COMM_59
        COMM_60
        COMM_61
        COMM_62
        COMM_63
        COMM_64
        COMM_65
        COMM_66
        COMM_67
        COMM_68
        COMM_69
        COMM_70
        COMM_71
        COMM_72
        COMM_73
        COMM_74
        COMM_75
        COMM_76
        COMM_77
        COMM_78
        COMM_79
        COMM_80
        COMM_81
        COMM_82
        COMM_83
        COMM_84
        COMM_85
        COMM_86
        COMM_87
        COMM_88
        COMM_89
        COMM_90
        COMM_91
        COMM_92
        COMM_93
        COMM_94
        COMM_95
        COMM_96
        COMM_97
        COMM_98
        COMM_99
        COMM_100
        COMM_101
        COMM_102
        COMM_103
        COMM_104
        COMM_105
        COMM_106
        COMM_107
        COMM_108
        COMM_109
        COMM_110
        COMM_111
        COMM_112
        COMM_113
        COMM_114
        COMM_115
        COMM_116
        COMM_117
        COMM_118
        COMM_119
        COMM_120
        COMM_121
        COMM_122
        COMM_123
        COMM_124
        COMM_125
        COMM_126
        COMM_127
        COMM_128
        COMM_129
        COMM_130
        COMM_131
        COMM_132
        COMM_133
        COMM_134
        COMM_135
        COMM_136
        COMM_137
        COMM_138
        COMM_139
        COMM_140
        COMM_141
        COMM_142
        COMM_143
        COMM_144
        COMM_145
        COMM_146
        COMM_147
        COMM_148
        COMM_149
        COMM_150
        COMM_151
        COMM_152
        COMM_153
        COMM_154
        COMM_155
        COMM_156
        COMM_157
        COMM_158
        COMM_159
        COMM_160
        COMM_161
        COMM_162
        COMM_163
        COMM_164
        COMM_165
        COMM_166
        COMM_167
        COMM_168
        COMM_169
        COMM_170
        COMM_171
        COMM_172
        COMM_173
        COMM_174
        COMM_175
        COMM_176
        COMM_177
        COMM_178
        COMM_179
        COMM_180
        COMM_181
        COMM_182
        COMM_183
        COMM_184
        COMM_185
        COMM_186
        COMM_187
        COMM_188
        COMM_189
        COMM_190
        COMM_191
        COMM_192
        COMM_193
        COMM_194
        COMM_195
        COMM_196
        COMM_197
        COMM_198
        COMM_199
        COMM_200
        COMM_201
        COMM_202
        COMM_203
        COMM_204
        COMM_205
        COMM_206
        COMM_207
        COMM_208
        COMM_209
        COMM_210
        COMM_211
        COMM_212
        COMM_213
        COMM_214
        COMM_215
        COMM_216
        COMM_217
        COMM_218
        COMM_219
        COMM_220
        COMM_221
        COMM_222
        COMM_223
        COMM_224
        COMM_225
        COMM_226
        COMM_227
        COMM_228
        COMM_229
        COMM_230
        COMM_231
        COMM_232
        COMM_233
        COMM_234
        COMM_235
        COMM_236
        COMM_237
        COMM_238
        COMM_239
        COMM_240
        COMM_241
        COMM_242
        COMM_243
        COMM_244
        COMM_245
        COMM_246
        COMM_247
        COMM_248
        COMM_249
        COMM_250
        COMM_251
        COMM_252
        COMM_253
        COMM_254
        COMM_255
        COMM_256
        COMPORT_MAX
    End Enum

    Public Enum LanSelType
        IPAddress
        HostName
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so no member has the value 0.
    ''' </summary>
    Public Enum DdcCiCommLogicVal
        Mode1 = 1
        Mode2 = 2
        Mode3 = 3
        Mode4 = 4
        Mode5 = 5
        Mode6 = 6
    End Enum

#End Region

#Region "定数 - Initialize"
    ''' <summary>
    ''' Nothing, so both the IP address and the host name are null on a new object until they are
    ''' set.
    ''' </summary>
    Public Const DEF_LAN_CONNECTDATA As String = Nothing
    ''' <summary>
    ''' The port is kept as text and is never parsed or range-checked in this class.
    ''' </summary>
    Public Const DEF_LAN_PORT As String = "7142"
    Public Const DEF_DDCCI As Integer = 0
    Public Const DEF_WINUSB As Integer = 0
#End Region

#Region "宣言 - 変数"
    Private m_DeviceSel As DeviceType
    ''' <summary>
    ''' Holds the integer of a COMM member, converted with CInt; any Integer is accepted.
    ''' </summary>
    Private m_CommPort As Integer
    Private m_LanType As LanSelType
    Private m_LanIpAddress As String
    Private m_LanHost As String
    Private m_LanPort As String
    Private m_DdcCi As Integer
    ''' <summary>
    ''' Holds the integer of a DdcCiCommLogicVal member, Mode4 (4) by default; the setter does not
    ''' limit it to 1 to 6.
    ''' </summary>
    Private m_DdcCiCommLogic As Integer
    Private m_WinUSB As Integer
#End Region

#Region "プロパティ"

    Public Property Device() As DeviceType
        Get
            Device = m_DeviceSel
        End Get
        Set(ByVal Value As DeviceType)
            m_DeviceSel = Value
        End Set
    End Property

    Public Property CommPort() As Integer
        Get
            CommPort = m_CommPort
        End Get
        Set(ByVal Value As Integer)
            m_CommPort = Value
        End Set
    End Property

    Public Property LanType() As LanSelType
        Get
            LanType = m_LanType
        End Get
        Set(ByVal Value As LanSelType)
            m_LanType = Value
        End Set
    End Property

    Public Property LanIpAddress() As String
        Get
            LanIpAddress = m_LanIpAddress
        End Get
        Set(ByVal Value As String)
            m_LanIpAddress = Value
        End Set
    End Property

    Public Property LanHost() As String
        Get
            LanHost = m_LanHost
        End Get
        Set(ByVal Value As String)
            m_LanHost = Value
        End Set
    End Property

    Public Property LanPort() As String
        Get
            LanPort = m_LanPort
        End Get
        Set(ByVal Value As String)
            m_LanPort = Value
        End Set
    End Property

    Public Property DdcCi() As Integer
        Get
            DdcCi = m_DdcCi
        End Get
        Set(ByVal Value As Integer)
            m_DdcCi = Value
        End Set
    End Property

    Public Property DdcCiCommLogic() As Integer
        Get
            DdcCiCommLogic = m_DdcCiCommLogic
        End Get
        Set(ByVal Value As Integer)
            m_DdcCiCommLogic = Value
        End Set
    End Property

    Public Property WinUSB() As Integer
        Get
            WinUSB = m_WinUSB
        End Get
        Set(ByVal Value As Integer)
            m_WinUSB = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Sets the default connection: LAN selected by IP address, serial port 0 (COMM_AUTO), and
    ''' DDC/CI logic 4.
    ''' </summary>
    Public Sub New()
        m_DeviceSel = DeviceType.Lan
        m_CommPort = CInt( COMM.COMM_AUTO )
        m_LanType = LanSelType.IPAddress
        m_LanIpAddress = DEF_LAN_CONNECTDATA
        m_LanHost = DEF_LAN_CONNECTDATA
        m_LanPort = DEF_LAN_PORT
        m_DdcCi = DEF_DDCCI
        m_DdcCiCommLogic = CInt( DdcCiCommLogicVal.Mode4 )
        m_WinUSB = DEF_WINUSB
    End Sub

    'IPアドレスかの判断
    Public Function IsIpAddress(ByVal ipaddr As String) As Boolean

        '判定用配列
        Dim ipsuball As String() = Nothing
        Dim ipsub As String = Nothing

        '10進数のみかの事前チェック
        If Me.DecCheck(ipaddr) = False Then
            Return False
        End If

        'ドットで分割
        ipsuball = Split(ipaddr, ".")

        '3ヶのドットは必須
        If UBound(ipsuball) <> 3 Then
            ' UBound of 3 means exactly four parts. "1.2.3" gives 2 and "1.2.3.4.5" gives 4, so
            ' both are rejected.
            Return False
        End If

        Dim i As Integer
        Dim j As Integer
        Dim ret As Boolean = True

        '分割された値数字のチェック
        For i = 0 To UBound(ipsuball)
            ' Because DecCheck has passed, a part can only fail to parse when it is empty, as in
            ' "1..2.3" or "1.2.3.", or when it is too large for Int32. Either way the exception is
            ' caught and the result is False.
            Try
                j = Int32.Parse(ipsuball(i))
            Catch ex As System.Exception
                System.Console.WriteLine(ex.Message)
                ret = False
                '変換できない＝数字以外が含まれている
                Exit For
            End Try

            '1.0.0.0～223.255.255.254
            If (i = 0) And ((j < 1) Or (j > 223)) Then
                ret = False
            ElseIf (i = 3) And ((j < 1) Or (j > 254)) Then
                ret = False
            ElseIf (j > 255) Then
                ret = False
            End If
            ' Stops at the first bad part, so later parts are neither parsed nor checked.
            If ret = False Then
                Exit For
            End If
        Next i

        Return ret

    End Function

    ''' <summary>
    ''' Checks characters only, not structure. Text made only of dots, such as "...", passes here
    ''' and is rejected later by the part count or the parse.
    ''' </summary>
    Private Function DecCheck(ByVal ipaddr As String) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim ret As Boolean

        If ipaddr Is Nothing Then
            Return False
        End If

        j = ipaddr.Length
        ' The loop below needs at least one character; it is the only place ret is assigned.
        If j < 1 Then
            Return False
        End If

        For i = 0 To j - 1
            Select Case ipaddr.Chars(i)
                Case "."c
                    ret = True
                Case "0"c
                    ret = True
                Case "1"c
                    ret = True
                Case "2"c
                    ret = True
                Case "3"c
                    ret = True
                Case "4"c
                    ret = True
                Case "5"c
                    ret = True
                Case "6"c
                    ret = True
                Case "7"c
                    ret = True
                Case "8"c
                    ret = True
                Case "9"c
                    ret = True
                ' Any other character, including a space, sign or letter, ends the scan at once
                ' with False.
                Case Else
                    ret = False
                    Exit For
            End Select
        Next i

        ' True only if the loop ran to the end, which means every character was a digit or a dot.
        Return ret

    End Function

End Class
