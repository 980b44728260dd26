Partial Class MainControlForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainControlForm))
        Me.tsktrayNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctxTaskTrayMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHideToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHideRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssistExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPower = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPowerOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPowerOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMute = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPicMuteOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPicMuteOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSndMuteOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSndMuteOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOsdMuteOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOsdMuteOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAVMute = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFreeze = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFreezeOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFreezeOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogoSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptTopmost = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptSkin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptSkinRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptSkinToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptBtnLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptBtnSmall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptUseAssist = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptDevSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptDevSelDdcCi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptDevSelLan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptDevSelSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptDevSelWinUSB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptCommSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHlpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHlpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgCheckedIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxTaskTrayMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsktrayNotifyIcon
        '
        resources.ApplyResources(Me.tsktrayNotifyIcon, "tsktrayNotifyIcon")
        '
        'ctxTaskTrayMenuStrip
        '
        Me.ctxTaskTrayMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHideToolbar, Me.mnuShowToolbar, Me.mnuHideRemote, Me.mnuShowRemote, Me.mnuEditToolbar, Me.mnuReconnect, Me.mnuAssistExecute, Me.ToolStripSeparator1, Me.mnuPower, Me.mnuInput, Me.mnuMute, Me.mnuFreeze, Me.mnuLogo, Me.mnuOption, Me.mnuHelp, Me.ToolStripSeparator2, Me.mnuCancel, Me.mnuEnd})
        Me.ctxTaskTrayMenuStrip.Name = "ctxTaskTrayMenuStrip"
        Me.ctxTaskTrayMenuStrip.ShowImageMargin = False
        resources.ApplyResources(Me.ctxTaskTrayMenuStrip, "ctxTaskTrayMenuStrip")
        '
        'mnuHideToolbar
        '
        Me.mnuHideToolbar.Name = "mnuHideToolbar"
        resources.ApplyResources(Me.mnuHideToolbar, "mnuHideToolbar")
        '
        'mnuShowToolbar
        '
        Me.mnuShowToolbar.Name = "mnuShowToolbar"
        resources.ApplyResources(Me.mnuShowToolbar, "mnuShowToolbar")
        '
        'mnuHideRemote
        '
        Me.mnuHideRemote.Name = "mnuHideRemote"
        resources.ApplyResources(Me.mnuHideRemote, "mnuHideRemote")
        '
        'mnuShowRemote
        '
        Me.mnuShowRemote.Name = "mnuShowRemote"
        resources.ApplyResources(Me.mnuShowRemote, "mnuShowRemote")
        '
        'mnuEditToolbar
        '
        Me.mnuEditToolbar.Name = "mnuEditToolbar"
        resources.ApplyResources(Me.mnuEditToolbar, "mnuEditToolbar")
        '
        'mnuReconnect
        '
        Me.mnuReconnect.Name = "mnuReconnect"
        resources.ApplyResources(Me.mnuReconnect, "mnuReconnect")
        '
        'mnuAssistExecute
        '
        Me.mnuAssistExecute.Name = "mnuAssistExecute"
        resources.ApplyResources(Me.mnuAssistExecute, "mnuAssistExecute")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'mnuPower
        '
        Me.mnuPower.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPowerOn, Me.mnuPowerOff})
        Me.mnuPower.Name = "mnuPower"
        resources.ApplyResources(Me.mnuPower, "mnuPower")
        '
        'mnuPowerOn
        '
        Me.mnuPowerOn.Name = "mnuPowerOn"
        resources.ApplyResources(Me.mnuPowerOn, "mnuPowerOn")
        '
        'mnuPowerOff
        '
        Me.mnuPowerOff.Name = "mnuPowerOff"
        resources.ApplyResources(Me.mnuPowerOff, "mnuPowerOff")
        '
        'mnuInput
        '
        Me.mnuInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInput1, Me.mnuInput2, Me.mnuInput3, Me.mnuInput4, Me.mnuInput5, Me.mnuInput6, Me.mnuInput7, Me.mnuInput8, Me.mnuInput9, Me.mnuInput10, Me.mnuInput11, Me.mnuInput12, Me.mnuInput13, Me.mnuInput14, Me.mnuInput15, Me.mnuInput16, Me.mnuInput17, Me.mnuInput18, Me.mnuInput19, Me.mnuInput20, Me.mnuInput21, Me.mnuInput22, Me.mnuInput23, Me.mnuInput24, Me.mnuInput25, Me.mnuInput26, Me.mnuInput27, Me.mnuInput28, Me.mnuInput29, Me.mnuInput30, Me.mnuInput31, Me.mnuInput32, Me.mnuInput33, Me.mnuInput34, Me.mnuInput35})
        Me.mnuInput.Name = "mnuInput"
        resources.ApplyResources(Me.mnuInput, "mnuInput")
        '
        'mnuInput1
        '
        Me.mnuInput1.Name = "mnuInput1"
        resources.ApplyResources(Me.mnuInput1, "mnuInput1")
        Me.mnuInput1.Tag = "0"
        '
        'mnuInput2
        '
        Me.mnuInput2.Name = "mnuInput2"
        resources.ApplyResources(Me.mnuInput2, "mnuInput2")
        Me.mnuInput2.Tag = "1"
        '
        'mnuInput3
        '
        Me.mnuInput3.Name = "mnuInput3"
        resources.ApplyResources(Me.mnuInput3, "mnuInput3")
        Me.mnuInput3.Tag = "2"
        '
        'mnuInput4
        '
        Me.mnuInput4.Name = "mnuInput4"
        resources.ApplyResources(Me.mnuInput4, "mnuInput4")
        Me.mnuInput4.Tag = "3"
        '
        'mnuInput5
        '
        Me.mnuInput5.Name = "mnuInput5"
        resources.ApplyResources(Me.mnuInput5, "mnuInput5")
        Me.mnuInput5.Tag = "4"
        '
        'mnuInput6
        '
        Me.mnuInput6.Name = "mnuInput6"
        resources.ApplyResources(Me.mnuInput6, "mnuInput6")
        Me.mnuInput6.Tag = "5"
        '
        'mnuInput7
        '
        Me.mnuInput7.Name = "mnuInput7"
        resources.ApplyResources(Me.mnuInput7, "mnuInput7")
        Me.mnuInput7.Tag = "6"
        '
        'mnuInput8
        '
        Me.mnuInput8.Name = "mnuInput8"
        resources.ApplyResources(Me.mnuInput8, "mnuInput8")
        Me.mnuInput8.Tag = "7"
        '
        'mnuInput9
        '
        Me.mnuInput9.Name = "mnuInput9"
        resources.ApplyResources(Me.mnuInput9, "mnuInput9")
        Me.mnuInput9.Tag = "8"
        '
        'mnuInput10
        '
        Me.mnuInput10.Name = "mnuInput10"
        resources.ApplyResources(Me.mnuInput10, "mnuInput10")
        Me.mnuInput10.Tag = "9"
        '
        'mnuInput11
        '
        Me.mnuInput11.Name = "mnuInput11"
        resources.ApplyResources(Me.mnuInput11, "mnuInput11")
        Me.mnuInput11.Tag = "10"
        '
        'mnuInput12
        '
        Me.mnuInput12.Name = "mnuInput12"
        resources.ApplyResources(Me.mnuInput12, "mnuInput12")
        Me.mnuInput12.Tag = "11"
        '
        'mnuInput13
        '
        Me.mnuInput13.Name = "mnuInput13"
        resources.ApplyResources(Me.mnuInput13, "mnuInput13")
        Me.mnuInput13.Tag = "12"
        '
        'mnuInput14
        '
        Me.mnuInput14.Name = "mnuInput14"
        resources.ApplyResources(Me.mnuInput14, "mnuInput14")
        Me.mnuInput14.Tag = "13"
        '
        'mnuInput15
        '
        Me.mnuInput15.Name = "mnuInput15"
        resources.ApplyResources(Me.mnuInput15, "mnuInput15")
        Me.mnuInput15.Tag = "14"
        '
        'mnuInput16
        '
        Me.mnuInput16.Name = "mnuInput16"
        resources.ApplyResources(Me.mnuInput16, "mnuInput16")
        Me.mnuInput16.Tag = "15"
        '
        'mnuInput17
        '
        Me.mnuInput17.Name = "mnuInput17"
        resources.ApplyResources(Me.mnuInput17, "mnuInput17")
        Me.mnuInput17.Tag = "16"
        '
        'mnuInput18
        '
        Me.mnuInput18.Name = "mnuInput18"
        resources.ApplyResources(Me.mnuInput18, "mnuInput18")
        Me.mnuInput18.Tag = "17"
        '
        'mnuInput19
        '
        Me.mnuInput19.Name = "mnuInput19"
        resources.ApplyResources(Me.mnuInput19, "mnuInput19")
        Me.mnuInput19.Tag = "18"
        '
        'mnuInput20
        '
        Me.mnuInput20.Name = "mnuInput20"
        resources.ApplyResources(Me.mnuInput20, "mnuInput20")
        Me.mnuInput20.Tag = "19"
        '
        'mnuInput21
        '
        Me.mnuInput21.Name = "mnuInput21"
        resources.ApplyResources(Me.mnuInput21, "mnuInput21")
        Me.mnuInput21.Tag = "20"
        '
        'mnuInput22
        '
        Me.mnuInput22.Name = "mnuInput22"
        resources.ApplyResources(Me.mnuInput22, "mnuInput22")
        Me.mnuInput22.Tag = "21"
        '
        'mnuInput23
        '
        Me.mnuInput23.Name = "mnuInput23"
        resources.ApplyResources(Me.mnuInput23, "mnuInput23")
        Me.mnuInput23.Tag = "22"
        '
        'mnuInput24
        '
        Me.mnuInput24.Name = "mnuInput24"
        resources.ApplyResources(Me.mnuInput24, "mnuInput24")
        Me.mnuInput24.Tag = "23"
        '
        'mnuInput25
        '
        Me.mnuInput25.Name = "mnuInput25"
        resources.ApplyResources(Me.mnuInput25, "mnuInput25")
        Me.mnuInput25.Tag = "24"
        '
        'mnuInput26
        '
        Me.mnuInput26.Name = "mnuInput26"
        resources.ApplyResources(Me.mnuInput26, "mnuInput26")
        Me.mnuInput26.Tag = "25"
        '
        'mnuInput27
        '
        Me.mnuInput27.Name = "mnuInput27"
        resources.ApplyResources(Me.mnuInput27, "mnuInput27")
        Me.mnuInput27.Tag = "26"
        '
        'mnuInput28
        '
        Me.mnuInput28.Name = "mnuInput28"
        resources.ApplyResources(Me.mnuInput28, "mnuInput28")
        Me.mnuInput28.Tag = "27"
        '
        'mnuInput29
        '
        Me.mnuInput29.Name = "mnuInput29"
        resources.ApplyResources(Me.mnuInput29, "mnuInput29")
        Me.mnuInput29.Tag = "28"
        '
        'mnuInput30
        '
        Me.mnuInput30.Name = "mnuInput30"
        resources.ApplyResources(Me.mnuInput30, "mnuInput30")
        Me.mnuInput30.Tag = "29"
        '
        'mnuInput31
        '
        Me.mnuInput31.Name = "mnuInput31"
        resources.ApplyResources(Me.mnuInput31, "mnuInput31")
        Me.mnuInput31.Tag = "30"
        '
        'mnuInput32
        '
        Me.mnuInput32.Name = "mnuInput32"
        resources.ApplyResources(Me.mnuInput32, "mnuInput32")
        Me.mnuInput32.Tag = "31"
        '
        'mnuInput33
        '
        Me.mnuInput33.Name = "mnuInput33"
        resources.ApplyResources(Me.mnuInput33, "mnuInput33")
        Me.mnuInput33.Tag = "32"
        '
        'mnuInput34
        '
        Me.mnuInput34.Name = "mnuInput34"
        resources.ApplyResources(Me.mnuInput34, "mnuInput34")
        Me.mnuInput34.Tag = "33"
        '
        'mnuInput35
        '
        Me.mnuInput35.Name = "mnuInput35"
        resources.ApplyResources(Me.mnuInput35, "mnuInput35")
        Me.mnuInput35.Tag = "34"
        '
        'mnuMute
        '
        Me.mnuMute.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPicMuteOn, Me.mnuPicMuteOff, Me.ToolStripSeparator3, Me.mnuSndMuteOn, Me.mnuSndMuteOff, Me.ToolStripSeparator4, Me.mnuOsdMuteOn, Me.mnuOsdMuteOff, Me.ToolStripSeparator5, Me.mnuAVMute})
        Me.mnuMute.Name = "mnuMute"
        resources.ApplyResources(Me.mnuMute, "mnuMute")
        '
        'mnuPicMuteOn
        '
        Me.mnuPicMuteOn.Name = "mnuPicMuteOn"
        resources.ApplyResources(Me.mnuPicMuteOn, "mnuPicMuteOn")
        '
        'mnuPicMuteOff
        '
        Me.mnuPicMuteOff.Name = "mnuPicMuteOff"
        resources.ApplyResources(Me.mnuPicMuteOff, "mnuPicMuteOff")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'mnuSndMuteOn
        '
        Me.mnuSndMuteOn.Name = "mnuSndMuteOn"
        resources.ApplyResources(Me.mnuSndMuteOn, "mnuSndMuteOn")
        '
        'mnuSndMuteOff
        '
        Me.mnuSndMuteOff.Name = "mnuSndMuteOff"
        resources.ApplyResources(Me.mnuSndMuteOff, "mnuSndMuteOff")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnuOsdMuteOn
        '
        Me.mnuOsdMuteOn.Name = "mnuOsdMuteOn"
        resources.ApplyResources(Me.mnuOsdMuteOn, "mnuOsdMuteOn")
        '
        'mnuOsdMuteOff
        '
        Me.mnuOsdMuteOff.Name = "mnuOsdMuteOff"
        resources.ApplyResources(Me.mnuOsdMuteOff, "mnuOsdMuteOff")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'mnuAVMute
        '
        Me.mnuAVMute.Name = "mnuAVMute"
        resources.ApplyResources(Me.mnuAVMute, "mnuAVMute")
        '
        'mnuFreeze
        '
        Me.mnuFreeze.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFreezeOn, Me.mnuFreezeOff})
        Me.mnuFreeze.Name = "mnuFreeze"
        resources.ApplyResources(Me.mnuFreeze, "mnuFreeze")
        '
        'mnuFreezeOn
        '
        Me.mnuFreezeOn.Name = "mnuFreezeOn"
        resources.ApplyResources(Me.mnuFreezeOn, "mnuFreezeOn")
        '
        'mnuFreezeOff
        '
        Me.mnuFreezeOff.Name = "mnuFreezeOff"
        resources.ApplyResources(Me.mnuFreezeOff, "mnuFreezeOff")
        '
        'mnuLogo
        '
        Me.mnuLogo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogoSel})
        Me.mnuLogo.Name = "mnuLogo"
        resources.ApplyResources(Me.mnuLogo, "mnuLogo")
        '
        'mnuLogoSel
        '
        Me.mnuLogoSel.Name = "mnuLogoSel"
        resources.ApplyResources(Me.mnuLogoSel, "mnuLogoSel")
        '
        'mnuOption
        '
        Me.mnuOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptTopmost, Me.ToolStripSeparator6, Me.mnuOptSkin, Me.mnuOptButton, Me.ToolStripSeparator7, Me.mnuOptUseAssist, Me.ToolStripSeparator8, Me.mnuOptDevSel, Me.mnuOptCommSettings})
        Me.mnuOption.Name = "mnuOption"
        resources.ApplyResources(Me.mnuOption, "mnuOption")
        '
        'mnuOptTopmost
        '
        Me.mnuOptTopmost.Name = "mnuOptTopmost"
        resources.ApplyResources(Me.mnuOptTopmost, "mnuOptTopmost")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'mnuOptSkin
        '
        Me.mnuOptSkin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptSkinRemote, Me.mnuOptSkinToolbar})
        Me.mnuOptSkin.Name = "mnuOptSkin"
        resources.ApplyResources(Me.mnuOptSkin, "mnuOptSkin")
        '
        'mnuOptSkinRemote
        '
        Me.mnuOptSkinRemote.Name = "mnuOptSkinRemote"
        resources.ApplyResources(Me.mnuOptSkinRemote, "mnuOptSkinRemote")
        '
        'mnuOptSkinToolbar
        '
        Me.mnuOptSkinToolbar.Name = "mnuOptSkinToolbar"
        resources.ApplyResources(Me.mnuOptSkinToolbar, "mnuOptSkinToolbar")
        '
        'mnuOptButton
        '
        Me.mnuOptButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptBtnLarge, Me.mnuOptBtnSmall})
        Me.mnuOptButton.Name = "mnuOptButton"
        resources.ApplyResources(Me.mnuOptButton, "mnuOptButton")
        '
        'mnuOptBtnLarge
        '
        Me.mnuOptBtnLarge.Name = "mnuOptBtnLarge"
        resources.ApplyResources(Me.mnuOptBtnLarge, "mnuOptBtnLarge")
        '
        'mnuOptBtnSmall
        '
        Me.mnuOptBtnSmall.Name = "mnuOptBtnSmall"
        resources.ApplyResources(Me.mnuOptBtnSmall, "mnuOptBtnSmall")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'mnuOptUseAssist
        '
        Me.mnuOptUseAssist.Name = "mnuOptUseAssist"
        resources.ApplyResources(Me.mnuOptUseAssist, "mnuOptUseAssist")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'mnuOptDevSel
        '
        Me.mnuOptDevSel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptDevSelDdcCi, Me.mnuOptDevSelLan, Me.mnuOptDevSelSerial, Me.mnuOptDevSelWinUSB})
        Me.mnuOptDevSel.Name = "mnuOptDevSel"
        resources.ApplyResources(Me.mnuOptDevSel, "mnuOptDevSel")
        '
        'mnuOptDevSelDdcCi
        '
        Me.mnuOptDevSelDdcCi.Name = "mnuOptDevSelDdcCi"
        resources.ApplyResources(Me.mnuOptDevSelDdcCi, "mnuOptDevSelDdcCi")
        '
        'mnuOptDevSelLan
        '
        Me.mnuOptDevSelLan.Name = "mnuOptDevSelLan"
        resources.ApplyResources(Me.mnuOptDevSelLan, "mnuOptDevSelLan")
        '
        'mnuOptDevSelSerial
        '
        Me.mnuOptDevSelSerial.Name = "mnuOptDevSelSerial"
        resources.ApplyResources(Me.mnuOptDevSelSerial, "mnuOptDevSelSerial")
        '
        'mnuOptDevSelWinUSB
        '
        Me.mnuOptDevSelWinUSB.Name = "mnuOptDevSelWinUSB"
        resources.ApplyResources(Me.mnuOptDevSelWinUSB, "mnuOptDevSelWinUSB")
        '
        'mnuOptCommSettings
        '
        Me.mnuOptCommSettings.Name = "mnuOptCommSettings"
        resources.ApplyResources(Me.mnuOptCommSettings, "mnuOptCommSettings")
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHlpHelp, Me.mnuHlpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuHlpHelp
        '
        Me.mnuHlpHelp.Name = "mnuHlpHelp"
        resources.ApplyResources(Me.mnuHlpHelp, "mnuHlpHelp")
        '
        'mnuHlpAbout
        '
        Me.mnuHlpAbout.Name = "mnuHlpAbout"
        resources.ApplyResources(Me.mnuHlpAbout, "mnuHlpAbout")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'mnuCancel
        '
        Me.mnuCancel.Name = "mnuCancel"
        resources.ApplyResources(Me.mnuCancel, "mnuCancel")
        '
        'mnuEnd
        '
        Me.mnuEnd.Name = "mnuEnd"
        resources.ApplyResources(Me.mnuEnd, "mnuEnd")
        '
        'imgCheckedIcons
        '
        Me.imgCheckedIcons.ImageStream = CType(resources.GetObject("imgCheckedIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCheckedIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgCheckedIcons.Images.SetKeyName(0, "CheckedDot.ico")
        '
        'MainControlForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainControlForm"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.ctxTaskTrayMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsktrayNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ctxTaskTrayMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuHideToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHideRemote As System.Windows.Forms.ToolStripMenuItem
End Class
