' Builds a fixed table of 25 remote-control buttons, one profile per index from 0 to 24. Each
' profile holds image names for the normal and pushed states, a tooltip text key, two position
' pairs, a numeric code and, for some buttons, a repeat flag. The constructor calls Initialize, so
' a new instance always has every slot filled. Callers read entries through Profile, using the
' REMOTE_BUTTON_ constants as indices. The whole table lives in one array field, which the public
' Profile setter can replace wholesale.
Option Strict On
Option Explicit On

Public Class RemoteButtonSettings
	''' <summary>
	''' Filled by Initialize. If Profile is later set to Nothing, any indexing throws.
	''' </summary>
	Private m_Profile() As RemoteButtonProfile = Nothing

	''' <summary>
	''' Each constant is an index into Profile, so values must stay unique and within 0 to 24 to
	''' match the ReDim bound in Initialize. A new button needs a constant, a larger bound and its
	''' own With block.
	''' </summary>
	Public Const REMOTE_BUTTON_POWER_OFF As Integer = 0
	Public Const REMOTE_BUTTON_POWER_ON As Integer = 1
	Public Const REMOTE_BUTTON_COMPUTER1 As Integer = 2
	Public Const REMOTE_BUTTON_COMPUTER2 As Integer = 3
	Public Const REMOTE_BUTTON_AUTOADJ As Integer = 4
	Public Const REMOTE_BUTTON_VIDEO As Integer = 5
	Public Const REMOTE_BUTTON_SVIDEO As Integer = 6
	Public Const REMOTE_BUTTON_SOURCE As Integer = 7
	Public Const REMOTE_BUTTON_MENU As Integer = 8
	Public Const REMOTE_BUTTON_UP As Integer = 9
	Public Const REMOTE_BUTTON_LEFT As Integer = 10
	Public Const REMOTE_BUTTON_RIGHT As Integer = 11
	Public Const REMOTE_BUTTON_DOWN As Integer = 12
	Public Const REMOTE_BUTTON_ENTER As Integer = 13
	Public Const REMOTE_BUTTON_EXIT As Integer = 14
	Public Const REMOTE_BUTTON_VOLUME_DOWN As Integer = 15
	Public Const REMOTE_BUTTON_VOLUME_UP As Integer = 16
	Public Const REMOTE_BUTTON_MAGNIFY_DOWN As Integer = 17
	Public Const REMOTE_BUTTON_MAGNIFY_UP As Integer = 18
	Public Const REMOTE_BUTTON_PICTURE As Integer = 19
    Public Const REMOTE_BUTTON_ECO_MODE As Integer = 20
	Public Const REMOTE_BUTTON_ASPECT As Integer = 21
    Public Const REMOTE_BUTTON_AVMUTE As Integer = 22
	Public Const REMOTE_BUTTON_FREEZE As Integer = 23
	Public Const REMOTE_BUTTON_HELP As Integer = 24

	''' <summary>
	''' Hands out and accepts the array reference itself. A caller that changes an element changes
	''' this object's table, and a replacement shorter than 25 makes the higher constants index out
	''' of range.
	''' </summary>
	Public Property Profile() As RemoteButtonProfile()
		Get
			Return m_Profile
		End Get
		Set(ByVal value As RemoteButtonProfile())
			m_Profile = value
		End Set
	End Property

	''' <summary>
	''' Runs Initialize so the table is complete right after construction.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Initialize()
	End Sub

	''' <summary>
	''' Rebuilds the table from scratch. A fresh array replaces any earlier one, so calling this
	''' again discards outside edits and restores the built-in values.
	''' </summary>
	Public Sub Initialize()
		Dim myMax As Integer
        Dim i As Integer

        ' An upper bound of 24 gives 25 slots, indices 0 to 24, one per constant. UBound reads
        ' that bound back so the loop follows it.
        ReDim Profile(24)
        myMax = UBound(Profile)

        ' Every slot needs an object before the With blocks run, because a new array holds only
        ' Nothing and setting a member through Nothing throws.
        For i = 0 To myMax
            Profile(i) = New RemoteButtonProfile
        Next

		' Each block sets one button: its two image names, two position pairs stored at index 0
		' and index 1 of Left and Top, a tooltip key and its RemoteCodeNormal number. For example,
		' this button sits at (15, 36) for index 0 and at (24, 47) for index 1.
		With Profile(REMOTE_BUTTON_POWER_OFF)
			.ResNormalImage = "PowOffNormal"
			.ResPushedImage = "PowOffPushed"
			.Left(0) = 15
			.Top(0) = 36
			.Left(1) = 24
			.Top(1) = 47
			.ResToolTipText = "REMOTE_TOOLTIP_POWER_OFF"
			.RemoteCodeNormal = 3
		End With

        With Profile(REMOTE_BUTTON_POWER_ON)
            .ResNormalImage = "PowOnNormal"
            .ResPushedImage = "PowOnPushed"
            .Left(0) = 92
            .Top(0) = 36
            .Left(1) = 138
            .Top(1) = 47
            .ResToolTipText = "REMOTE_TOOLTIP_POWER_ON"
            .RemoteCodeNormal = 2
        End With

        ' Buttons in one row share Top values. COMPUTER1, COMPUTER2 and AUTOADJ all use Top 70 at
        ' index 0 and 99 at index 1, with Left rising across the row.
        With Profile(REMOTE_BUTTON_COMPUTER1)
            .ResNormalImage = "Com1Normal"
            .ResPushedImage = "Com1Pushed"
            .Left(0) = 11
            .Top(0) = 70
            .Left(1) = 16
            .Top(1) = 99
            .ResToolTipText = "REMOTE_TOOLTIP_COMPUTER1"
            .RemoteCodeNormal = 229
        End With

		With Profile(REMOTE_BUTTON_COMPUTER2)
			.ResNormalImage = "Com2Normal"
			.ResPushedImage = "Com2Pushed"
			.Left(0) = 47
			.Top(0) = 70
			.Left(1) = 71
			.Top(1) = 99
			.ResToolTipText = "REMOTE_TOOLTIP_COMPUTER2"
			.RemoteCodeNormal = 279
		End With

		With Profile(REMOTE_BUTTON_AUTOADJ)
			.ResNormalImage = "AutNormal"
			.ResPushedImage = "AutPushed"
			.Left(0) = 86
			.Top(0) = 70
			.Left(1) = 129
			.Top(1) = 99
			.ResToolTipText = "REMOTE_TOOLTIP_AUTOADJ"
			.RemoteCodeNormal = 5
		End With

		With Profile(REMOTE_BUTTON_VIDEO)
			.ResNormalImage = "VidNormal"
			.ResPushedImage = "VidPushed"
			.Left(0) = 11
			.Top(0) = 90
			.Left(1) = 16
			.Top(1) = 130
			.ResToolTipText = "REMOTE_TOOLTIP_VIDEO"
			.RemoteCodeNormal = 261
		End With

		With Profile(REMOTE_BUTTON_SVIDEO)
			.ResNormalImage = "SviNormal"
			.ResPushedImage = "SviPushed"
			.Left(0) = 47
			.Top(0) = 90
			.Left(1) = 71
			.Top(1) = 130
			.ResToolTipText = "REMOTE_TOOLTIP_SVIDEO"
			.RemoteCodeNormal = 75
		End With

		With Profile(REMOTE_BUTTON_SOURCE)
			.ResNormalImage = "SrcNormal"
			.ResPushedImage = "SrcPushed"
			.Left(0) = 86
			.Top(0) = 90
			.Left(1) = 129
			.Top(1) = 130
			.ResToolTipText = "REMOTE_TOOLTIP_SOURCE"
			.RemoteCodeNormal = 215
		End With

		With Profile(REMOTE_BUTTON_MENU)
			.ResNormalImage = "MenuNormal"
			.ResPushedImage = "MenuPushed"

			.Left(0) = 39
			.Top(0) = 111
			.Left(1) = 58
			.Top(1) = 162

			.ResToolTipText = "REMOTE_TOOLTIP_MENU"
			.RemoteCodeNormal = 6
		End With

		' In this method, only the four direction buttons, the two volume buttons and the two
		' magnify buttons set KeyRepeat to True. Every other button keeps the value a new
		' RemoteButtonProfile starts with.
		With Profile(REMOTE_BUTTON_UP)
			.ResNormalImage = "SelUpNormal"
			.ResPushedImage = "SelUpPushed"

			.Left(0) = 46
			.Top(0) = 129
			.Left(1) = 71
			.Top(1) = 190

			.ResToolTipText = "REMOTE_TOOLTIP_UP"
			.RemoteCodeNormal = 7
			.KeyRepeat = True
		End With

		' LEFT and RIGHT share Top 134, with UP above at 129 and DOWN below at 150. At index 0 the
		' four form a cross spanning Left 41 to 63.
		With Profile(REMOTE_BUTTON_LEFT)
			.ResNormalImage = "SelLeftNormal"
			.ResPushedImage = "SelLeftPushed"

			.Left(0) = 41
			.Top(0) = 134
			.Left(1) = 62
			.Top(1) = 198

			.ResToolTipText = "REMOTE_TOOLTIP_LEFT"
			.RemoteCodeNormal = 10
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_RIGHT)
			.ResNormalImage = "SelRightNormal"
			.ResPushedImage = "SelRightPushed"

			.Left(0) = 63
			.Top(0) = 134
			.Left(1) = 95
			.Top(1) = 198

			.ResToolTipText = "REMOTE_TOOLTIP_RIGHT"
			.RemoteCodeNormal = 9
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_DOWN)
			.ResNormalImage = "SelDownNormal"
			.ResPushedImage = "SelDownPushed"

			.Left(0) = 46
			.Top(0) = 150
			.Left(1) = 70
			.Top(1) = 223

			.ResToolTipText = "REMOTE_TOOLTIP_DOWN"
			.RemoteCodeNormal = 8
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_ENTER)
			.ResNormalImage = "EnterNormal"
			.ResPushedImage = "EnterPushed"

			.Left(0) = 24
			.Top(0) = 158
			.Left(1) = 34
			.Top(1) = 232

			.ResToolTipText = "REMOTE_TOOLTIP_ENTER"
			.RemoteCodeNormal = 11
		End With

		With Profile(REMOTE_BUTTON_EXIT)
			.ResNormalImage = "ExitNormal"
			.ResPushedImage = "ExitPushed"

			.Left(0) = 67
			.Top(0) = 158
			.Left(1) = 103
			.Top(1) = 232

			.ResToolTipText = "REMOTE_TOOLTIP_EXIT"
			.RemoteCodeNormal = 12
		End With

		' The volume and magnify buttons make one row, at Top 199 for index 0 and 293 for index 1.
		With Profile(REMOTE_BUTTON_VOLUME_DOWN)
			.ResNormalImage = "VolDownNormal"
			.ResPushedImage = "VolDownPushed"

			.Left(0) = 14
			.Top(0) = 199
			.Left(1) = 20
			.Top(1) = 293

			.ResToolTipText = "REMOTE_TOOLTIP_VOLUME_DOWN"
			.RemoteCodeNormal = 133
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_VOLUME_UP)
			.ResNormalImage = "VolUpNormal"
			.ResPushedImage = "VolUpPushed"

			.Left(0) = 41
			.Top(0) = 199
			.Left(1) = 62
			.Top(1) = 293

			.ResToolTipText = "REMOTE_TOOLTIP_VOLUME_UP"
			.RemoteCodeNormal = 132
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_MAGNIFY_DOWN)
			.ResNormalImage = "MagDownNormal"
			.ResPushedImage = "MagDownPushed"

			.Left(0) = 69
			.Top(0) = 199
			.Left(1) = 104
			.Top(1) = 293

			.ResToolTipText = "REMOTE_TOOLTIP_MAGNIFY_DOWN"
			.RemoteCodeNormal = 16
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_MAGNIFY_UP)
			.ResNormalImage = "MagUpNormal"
			.ResPushedImage = "MagUpPushed"

			.Left(0) = 97
			.Top(0) = 199
			.Left(1) = 146
			.Top(1) = 293

			.ResToolTipText = "REMOTE_TOOLTIP_MAGNIFY_UP"
			.RemoteCodeNormal = 15
			.KeyRepeat = True
		End With

		With Profile(REMOTE_BUTTON_PICTURE)
			.ResNormalImage = "PicNormal"
			.ResPushedImage = "PicPushed"

			.Left(0) = 10
			.Top(0) = 223
			.Left(1) = 15
			.Top(1) = 330

			.ResToolTipText = "REMOTE_TOOLTIP_PICTURE"
			.RemoteCodeNormal = 41
		End With

        ' Each block addresses its slot by constant, so the order of the blocks is free; only the
        ' index named in each With matters.
        With Profile(REMOTE_BUTTON_ECO_MODE)
			.ResNormalImage = "EcoModeNormal"
			.ResPushedImage = "EcoModePushed"

			.Left(0) = 47
			.Top(0) = 223
			.Left(1) = 71
			.Top(1) = 330

			.ResToolTipText = "REMOTE_TOOLTIP_ECO_MODE"
			.RemoteCodeNormal = 238
		End With

        With Profile(REMOTE_BUTTON_ASPECT)
			.ResNormalImage = "AspNormal"
			.ResPushedImage = "AspPushed"

			.Left(0) = 85
			.Top(0) = 223
			.Left(1) = 128
			.Top(1) = 330

			.ResToolTipText = "REMOTE_TOOLTIP_ASPECT"
			.RemoteCodeNormal = 163
		End With

        With Profile(REMOTE_BUTTON_AVMUTE)
            .ResNormalImage = "MutNormal"
            .ResPushedImage = "MutPushed"

            .Left(0) = 10
            .Top(0) = 243
            .Left(1) = 15
            .Top(1) = 361

            .ResToolTipText = "REMOTE_TOOLTIP_AVMUTE"
            .RemoteCodeNormal = 19
        End With

        With Profile(REMOTE_BUTTON_FREEZE)
			.ResNormalImage = "FrzNormal"
			.ResPushedImage = "FrzPushed"

			.Left(0) = 47
			.Top(0) = 243
			.Left(1) = 71
			.Top(1) = 361

			.ResToolTipText = "REMOTE_TOOLTIP_FREEZE"
			.RemoteCodeNormal = 138
		End With

		' HELP fills the last slot, index 24, which equals the ReDim bound. It shares its Left
		' values of 85 and 128 with ASPECT in the row above.
		With Profile(REMOTE_BUTTON_HELP)
			.ResNormalImage = "HelNormal"
			.ResPushedImage = "HelPushed"

			.Left(0) = 85
			.Top(0) = 243
			.Left(1) = 128
			.Top(1) = 361

			.ResToolTipText = "REMOTE_TOOLTIP_HELP"
			.RemoteCodeNormal = 13
		End With
	End Sub
End Class
