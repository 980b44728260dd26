<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoteForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RemoteForm))
		Me.tipToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.ctxRemoteMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuReconnect = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAssistExecute = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptTopmost = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuOptSkin = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptSkinRemote = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptSkinToolbar = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptButton = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptBtnLarge = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptBtnSmall = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuOptUseAssist = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuOptDevSel = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptDevSelDdcCi = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptDevSelLan = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptDevSelSerial = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptDevSelWinUSB = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptCommSettings = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHlpHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHlpAbout = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem
		Me.lblConnectInf = New System.Windows.Forms.Label
		Me.picConnectedArea = New System.Windows.Forms.PictureBox
		Me.tmrEventTimer = New System.Windows.Forms.Timer(Me.components)
		Me.tipRemoteFormToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.imgCheckedIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.ctxRemoteMenuStrip.SuspendLayout()
		CType(Me.picConnectedArea, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tipToolTip
		'
		Me.tipToolTip.AutoPopDelay = 5000
		Me.tipToolTip.InitialDelay = 500
		Me.tipToolTip.ReshowDelay = 500
		'
		'ctxRemoteMenuStrip
		'
		Me.ctxRemoteMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHide, Me.mnuReconnect, Me.mnuAssistExecute, Me.ToolStripSeparator1, Me.mnuOption, Me.mnuHelp, Me.ToolStripSeparator2, Me.mnuCancel, Me.mnuEnd})
		Me.ctxRemoteMenuStrip.Name = "ctxRemoteMenuStrip"
		Me.ctxRemoteMenuStrip.ShowImageMargin = False
		resources.ApplyResources(Me.ctxRemoteMenuStrip, "ctxRemoteMenuStrip")
		'
		'mnuHide
		'
		Me.mnuHide.Name = "mnuHide"
		resources.ApplyResources(Me.mnuHide, "mnuHide")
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
		'mnuOption
		'
		Me.mnuOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptTopmost, Me.ToolStripSeparator3, Me.mnuOptSkin, Me.mnuOptButton, Me.ToolStripSeparator4, Me.mnuOptUseAssist, Me.ToolStripSeparator5, Me.mnuOptDevSel, Me.mnuOptCommSettings})
		Me.mnuOption.Name = "mnuOption"
		resources.ApplyResources(Me.mnuOption, "mnuOption")
		'
		'mnuOptTopmost
		'
		Me.mnuOptTopmost.Name = "mnuOptTopmost"
		resources.ApplyResources(Me.mnuOptTopmost, "mnuOptTopmost")
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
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
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
		'
		'mnuOptUseAssist
		'
		Me.mnuOptUseAssist.Name = "mnuOptUseAssist"
		resources.ApplyResources(Me.mnuOptUseAssist, "mnuOptUseAssist")
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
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
		'lblConnectInf
		'
		Me.lblConnectInf.AutoEllipsis = True
		Me.lblConnectInf.BackColor = System.Drawing.Color.Black
		resources.ApplyResources(Me.lblConnectInf, "lblConnectInf")
		Me.lblConnectInf.ForeColor = System.Drawing.Color.White
		Me.lblConnectInf.Name = "lblConnectInf"
		Me.lblConnectInf.UseMnemonic = False
		'
		'picConnectedArea
		'
		resources.ApplyResources(Me.picConnectedArea, "picConnectedArea")
		Me.picConnectedArea.Name = "picConnectedArea"
		Me.picConnectedArea.TabStop = False
		'
		'tmrEventTimer
		'
		Me.tmrEventTimer.Interval = 50
		'
		'imgCheckedIcons
		'
		Me.imgCheckedIcons.ImageStream = CType(resources.GetObject("imgCheckedIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgCheckedIcons.TransparentColor = System.Drawing.Color.Transparent
		Me.imgCheckedIcons.Images.SetKeyName(0, "CheckedDot.ico")
		'
		'RemoteForm
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ControlBox = False
		Me.Controls.Add(Me.picConnectedArea)
		Me.Controls.Add(Me.lblConnectInf)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.Name = "RemoteForm"
		Me.ShowInTaskbar = False
		Me.ctxRemoteMenuStrip.ResumeLayout(False)
		CType(Me.picConnectedArea, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

    End Sub
    Friend WithEvents tipToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tmrEventTimer As System.Windows.Forms.Timer
    Friend WithEvents ctxRemoteMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReconnect As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuAssistExecute As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHlpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHlpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptTopmost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptSkin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptSkinRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptSkinToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptBtnLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptBtnSmall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptUseAssist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptCommSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblConnectInf As System.Windows.Forms.Label
    Friend WithEvents mnuOptDevSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelDdcCi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelLan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptDevSelSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picConnectedArea As System.Windows.Forms.PictureBox
    Friend WithEvents tipRemoteFormToolTip As System.Windows.Forms.ToolTip
	Friend WithEvents imgCheckedIcons As System.Windows.Forms.ImageList
	Friend WithEvents mnuOptDevSelWinUSB As System.Windows.Forms.ToolStripMenuItem
End Class
