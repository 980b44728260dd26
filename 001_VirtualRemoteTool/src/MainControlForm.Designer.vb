Partial Class MainControlForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuShowRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssistExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPower As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFreeze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPowerOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPowerOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPicMuteOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPicMuteOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSndMuteOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSndMuteOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOsdMuteOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOsdMuteOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAVMute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFreezeOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFreezeOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogoSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptTopmost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptSkin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptSkinRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptSkinToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptBtnLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptBtnSmall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptUseAssist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptDevSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelDdcCi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelLan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptCommSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHlpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHlpAbout As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuInput1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput2 As System.Windows.Forms.ToolStripMenuItem

End Class
