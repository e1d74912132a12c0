Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdSalt.Name = "cmdSalt"
        Me.cmdSalt.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalt.TabIndex = 50
        Me.cmdSalt.Text = "Salt/Hash Test"
        Me.cmdSalt.UseVisualStyleBackColor = True
        Me.zzzMultiPack.Location = New System.Drawing.Point(482, 357)
        Me.zzzMultiPack.Name = "zzzMultiPack"
        Me.zzzMultiPack.Size = New System.Drawing.Size(116, 22)
        Me.zzzMultiPack.TabIndex = 49
        Me.zzzMultiPack.Text = "Multi Packet"
        Me.zzzMultiPack.UseVisualStyleBackColor = True
        Me.cmdBroadcastBurst.Location = New System.Drawing.Point(191, 435)
        Me.cmdBroadcastBurst.Name = "cmdBroadcastBurst"
        Me.cmdBroadcastBurst.Size = New System.Drawing.Size(114, 23)
        Me.cmdBroadcastBurst.TabIndex = 48
        Me.cmdBroadcastBurst.Text = "Broadcast Burst"
        Me.cmdBroadcastBurst.UseVisualStyleBackColor = True
        Me.chkBurstRpt.AutoSize = True
        Me.chkBurstRpt.Location = New System.Drawing.Point(282, 412)
        Me.chkBurstRpt.Name = "chkBurstRpt"
        Me.chkBurstRpt.Size = New System.Drawing.Size(78, 16)
        Me.chkBurstRpt.TabIndex = 47
        Me.chkBurstRpt.Text = "Repeat Burst"
        Me.chkBurstRpt.UseVisualStyleBackColor = True
        Me.cmdMultiCst.Location = New System.Drawing.Point(191, 407)
        Me.cmdMultiCst.Name = "cmdMultiCst"
        Me.cmdMultiCst.Size = New System.Drawing.Size(85, 25)
        Me.cmdMultiCst.TabIndex = 46
        Me.cmdMultiCst.Text = "Multcast Burst"
        Me.cmdMultiCst.UseVisualStyleBackColor = True
        Me.cmdRxUpgrade.Location = New System.Drawing.Point(39, 405)
        Me.cmdRxUpgrade.Name = "cmdRxUpgrade"
        Me.cmdRxUpgrade.Size = New System.Drawing.Size(78, 28)
        Me.cmdRxUpgrade.TabIndex = 45
        Me.cmdRxUpgrade.Text = "Rx Upgrade"
        Me.cmdRxUpgrade.UseVisualStyleBackColor = True
        Me.chkTestC2.AutoSize = True
        Me.chkTestC2.Checked = True
        Me.chkTestC2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTestC2.Location = New System.Drawing.Point(491, 433)
        Me.chkTestC2.Name = "chkTestC2"
        Me.chkTestC2.Size = New System.Drawing.Size(41, 16)
        Me.chkTestC2.TabIndex = 44
        Me.chkTestC2.Text = "loop"
        Me.chkTestC2.UseVisualStyleBackColor = True
        Me.zzzzBtnC2.Location = New System.Drawing.Point(481, 393)
        Me.zzzzBtnC2.Name = "zzzzBtnC2"
        Me.zzzzBtnC2.Size = New System.Drawing.Size(107, 23)
        Me.zzzzBtnC2.TabIndex = 43
        Me.zzzzBtnC2.Tag = "0"
        Me.zzzzBtnC2.Text = "SL test"
        Me.zzzzBtnC2.UseVisualStyleBackColor = True
        Me.chkclrkPSonMax.AutoSize = True
        Me.chkclrkPSonMax.Checked = True
        Me.chkclrkPSonMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkclrkPSonMax.Location = New System.Drawing.Point(481, 193)
        Me.chkclrkPSonMax.Name = "chkclrkPSonMax"
        Me.chkclrkPSonMax.Size = New System.Drawing.Size(105, 16)
        Me.chkclrkPSonMax.TabIndex = 42
        Me.chkclrkPSonMax.Text = "Pause on MAX Val."
        Me.chkclrkPSonMax.UseVisualStyleBackColor = True
        Me.txtClrk2.Location = New System.Drawing.Point(481, 167)
        Me.txtClrk2.Name = "txtClrk2"
        Me.txtClrk2.Size = New System.Drawing.Size(128, 17)
        Me.txtClrk2.TabIndex = 41
        Me.txtClrk1.Location = New System.Drawing.Point(481, 141)
        Me.txtClrk1.Name = "txtClrk1"
        Me.txtClrk1.Size = New System.Drawing.Size(128, 17)
        Me.txtClrk1.TabIndex = 40
        Me.chkClark.AutoSize = True
        Me.chkClark.Checked = True
        Me.chkClark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClark.Location = New System.Drawing.Point(545, 108)
        Me.chkClark.Name = "chkClark"
        Me.chkClark.Size = New System.Drawing.Size(41, 16)
        Me.chkClark.TabIndex = 39
        Me.chkClark.Text = "loop"
        Me.chkClark.UseVisualStyleBackColor = True
        Me.zzzcmdClark.Location = New System.Drawing.Point(517, 66)
        Me.zzzcmdClark.Name = "zzzcmdClark"
        Me.zzzcmdClark.Size = New System.Drawing.Size(77, 36)
        Me.zzzcmdClark.TabIndex = 38
        Me.zzzcmdClark.Text = "Dawsons pk testing"
        Me.zzzcmdClark.UseVisualStyleBackColor = True
        Me.chkDontProc.AutoSize = True
        Me.chkDontProc.Location = New System.Drawing.Point(501, 304)
        Me.chkDontProc.Name = "chkDontProc"
        Me.chkDontProc.Size = New System.Drawing.Size(106, 16)
        Me.chkDontProc.TabIndex = 37
        Me.chkDontProc.Text = "Dont Proc Rcv Pkts"
        Me.chkDontProc.UseVisualStyleBackColor = True
        Me.zzzDebugLoopPK.Location = New System.Drawing.Point(481, 246)
        Me.zzzDebugLoopPK.Name = "zzzDebugLoopPK"
        Me.zzzDebugLoopPK.Size = New System.Drawing.Size(141, 21)
        Me.zzzDebugLoopPK.TabIndex = 36
        Me.zzzDebugLoopPK.Text = "Loop packet"
        Me.zzzDebugLoopPK.UseVisualStyleBackColor = True
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(46, 308)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 12)
        Me.Label37.TabIndex = 35
        Me.Label37.Text = "Resp. Time"
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(190, 308)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 12)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "Max."
        Me.lblMaxTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxTime.Location = New System.Drawing.Point(151, 285)
        Me.lblMaxTime.Name = "lblMaxTime"
        Me.lblMaxTime.Size = New System.Drawing.Size(126, 20)
        Me.lblMaxTime.TabIndex = 33
        Me.lblMaxTime.Text = "0"
        Me.lblMaxTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkERpause.AutoSize = True
        Me.chkERpause.Location = New System.Drawing.Point(19, 153)
        Me.chkERpause.Name = "chkERpause"
        Me.chkERpause.Size = New System.Drawing.Size(76, 16)
        Me.chkERpause.TabIndex = 32
        Me.chkERpause.Text = "Pause on Err"
        Me.chkERpause.UseVisualStyleBackColor = True
        Me.chkAbort.AutoSize = True
        Me.chkAbort.Location = New System.Drawing.Point(21, 119)
        Me.chkAbort.Name = "chkAbort"
        Me.chkAbort.Size = New System.Drawing.Size(37, 16)
        Me.chkAbort.TabIndex = 31
        Me.chkAbort.Text = "run"
        Me.chkAbort.UseVisualStyleBackColor = True
        Me.lblDebugTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebugTime.Location = New System.Drawing.Point(19, 285)
        Me.lblDebugTime.Name = "lblDebugTime"
        Me.lblDebugTime.Size = New System.Drawing.Size(126, 20)
        Me.lblDebugTime.TabIndex = 30
        Me.lblDebugTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRun.AutoSize = True
        Me.chkRun.Checked = True
        Me.chkRun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRun.Location = New System.Drawing.Point(19, 85)
        Me.chkRun.Name = "chkRun"
        Me.chkRun.Size = New System.Drawing.Size(74, 16)
        Me.chkRun.TabIndex = 4
        Me.chkRun.Text = "NOT! Pause"
        Me.chkRun.UseVisualStyleBackColor = True
        Me.txtLoopCnt.Location = New System.Drawing.Point(361, 285)
        Me.txtLoopCnt.Name = "txtLoopCnt"
        Me.txtLoopCnt.Size = New System.Drawing.Size(108, 17)
        Me.txtLoopCnt.TabIndex = 3
        Me.txtLoopCnt.Text = "10"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(387, 308)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Loop Count"
        Me.txtTest.Location = New System.Drawing.Point(139, 46)
        Me.txtTest.Multiline = True
        Me.txtTest.Name = "txtTest"
        Me.txtTest.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTest.Size = New System.Drawing.Size(331, 183)
        Me.txtTest.TabIndex = 1
        Me.cmdTest.Location = New System.Drawing.Point(19, 33)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(71, 21)
        Me.cmdTest.TabIndex = 0
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        Me.tabHW.Controls.Add(Me.cmdHWget)
        Me.tabHW.Controls.Add(Me.fraHWstatus)
        Me.tabHW.Controls.Add(Me.fraHWoutputs)
        Me.tabHW.Controls.Add(Me.fraHWinputs)
        Me.tabHW.Location = New System.Drawing.Point(4, 18)
        Me.tabHW.Name = "tabHW"
        Me.tabHW.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHW.Size = New System.Drawing.Size(643, 505)
        Me.tabHW.TabIndex = 7
        Me.tabHW.Text = "Hardware Config."
        Me.tabHW.UseVisualStyleBackColor = True
        Me.cmdHWget.Location = New System.Drawing.Point(529, 451)
        Me.cmdHWget.Name = "cmdHWget"
        Me.cmdHWget.Size = New System.Drawing.Size(57, 22)
        Me.cmdHWget.TabIndex = 3
        Me.cmdHWget.Text = "Get"
        Me.cmdHWget.UseVisualStyleBackColor = True
        Me.fraHWstatus.Controls.Add(Me.rtxtStat)
        Me.fraHWstatus.Location = New System.Drawing.Point(61, 295)
        Me.fraHWstatus.Name = "fraHWstatus"
        Me.fraHWstatus.Size = New System.Drawing.Size(437, 178)
        Me.fraHWstatus.TabIndex = 2
        Me.fraHWstatus.TabStop = False
        Me.fraHWstatus.Text = "Status"
        Me.rtxtStat.Location = New System.Drawing.Point(16, 17)
        Me.rtxtStat.Name = "rtxtStat"
        Me.rtxtStat.ReadOnly = True
        Me.rtxtStat.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtxtStat.Size = New System.Drawing.Size(397, 151)
        Me.rtxtStat.TabIndex = 0
        Me.rtxtStat.Text = ""
        Me.fraHWoutputs.Controls.Add(Me.cmdHWoutSet)
        Me.fraHWoutputs.Controls.Add(Me.Label77)
        Me.fraHWoutputs.Controls.Add(Me.Label78)
        Me.fraHWoutputs.Controls.Add(Me.Label79)
        Me.fraHWoutputs.Controls.Add(Me.cboHWoutActv)
        Me.fraHWoutputs.Controls.Add(Me.cboHWoutFunc)
        Me.fraHWoutputs.Controls.Add(Me.cboHWoutpNo)
        Me.fraHWoutputs.Location = New System.Drawing.Point(56, 173)
        Me.fraHWoutputs.Name = "fraHWoutputs"
        Me.fraHWoutputs.Size = New System.Drawing.Size(442, 116)
        Me.fraHWoutputs.TabIndex = 1
        Me.fraHWoutputs.TabStop = False
        Me.fraHWoutputs.Text = "Outputs"
        Me.cmdHWoutSet.Location = New System.Drawing.Point(370, 86)
        Me.cmdHWoutSet.Name = "cmdHWoutSet"
        Me.cmdHWoutSet.Size = New System.Drawing.Size(63, 20)
        Me.cmdHWoutSet.TabIndex = 12
        Me.cmdHWoutSet.Text = "Set"
        Me.cmdHWoutSet.UseVisualStyleBackColor = True
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(300, 30)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(33, 12)
        Me.Label77.TabIndex = 11
        Me.Label77.Text = "Active"
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(139, 30)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(41, 12)
        Me.Label78.TabIndex = 10
        Me.Label78.Text = "Function"
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(60, 30)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(40, 12)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "Output #"
        Me.cboHWoutActv.FormattingEnabled = True
        Me.cboHWoutActv.Items.AddRange(New Object() {"0: Low", "1: High"})
        Me.cboHWoutActv.Location = New System.Drawing.Point(309, 59)
        Me.cboHWoutActv.Name = "cboHWoutActv"
        Me.cboHWoutActv.Size = New System.Drawing.Size(61, 17)
        Me.cboHWoutActv.TabIndex = 8
        Me.cboHWoutFunc.FormattingEnabled = True
        Me.cboHWoutFunc.Location = New System.Drawing.Point(142, 59)
        Me.cboHWoutFunc.Name = "cboHWoutFunc"
        Me.cboHWoutFunc.Size = New System.Drawing.Size(161, 17)
        Me.cboHWoutFunc.TabIndex = 7
        Me.cboHWoutpNo.FormattingEnabled = True
        Me.cboHWoutpNo.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboHWoutpNo.Location = New System.Drawing.Point(63, 59)
        Me.cboHWoutpNo.Name = "cboHWoutpNo"
        Me.cboHWoutpNo.Size = New System.Drawing.Size(55, 17)
        Me.cboHWoutpNo.TabIndex = 6
        Me.fraHWinputs.Controls.Add(Me.cmdHWinpSet)
        Me.fraHWinputs.Controls.Add(Me.Label76)
        Me.fraHWinputs.Controls.Add(Me.Label75)
        Me.fraHWinputs.Controls.Add(Me.Label74)
        Me.fraHWinputs.Controls.Add(Me.cboInpActv)
        Me.fraHWinputs.Controls.Add(Me.cboHWinpFunc)
        Me.fraHWinputs.Controls.Add(Me.cboHWinpNo)
        Me.fraHWinputs.Location = New System.Drawing.Point(56, 25)
        Me.fraHWinputs.Name = "fraHWinputs"
        Me.fraHWinputs.Size = New System.Drawing.Size(442, 112)
        Me.fraHWinputs.TabIndex = 0
        Me.fraHWinputs.TabStop = False
        Me.fraHWinputs.Text = "Inputs"
        Me.cmdHWinpSet.Location = New System.Drawing.Point(370, 81)
        Me.cmdHWinpSet.Name = "cmdHWinpSet"
        Me.cmdHWinpSet.Size = New System.Drawing.Size(63, 20)
        Me.cmdHWinpSet.TabIndex = 9
        Me.cmdHWinpSet.Text = "Set"
        Me.cmdHWinpSet.UseVisualStyleBackColor = True
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(300, 32)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(33, 12)
        Me.Label76.TabIndex = 8
        Me.Label76.Text = "Active"
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(139, 32)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(41, 12)
        Me.Label75.TabIndex = 7
        Me.Label75.Text = "Function"
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(60, 32)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(33, 12)
        Me.Label74.TabIndex = 6
        Me.Label74.Text = "Input #"
        Me.cboInpActv.FormattingEnabled = True
        Me.cboInpActv.Items.AddRange(New Object() {"0: Low", "1: High"})
        Me.cboInpActv.Location = New System.Drawing.Point(309, 58)
        Me.cboInpActv.Name = "cboInpActv"
        Me.cboInpActv.Size = New System.Drawing.Size(61, 17)
        Me.cboInpActv.TabIndex = 5
        Me.cboHWinpFunc.FormattingEnabled = True
        Me.cboHWinpFunc.Location = New System.Drawing.Point(142, 58)
        Me.cboHWinpFunc.Name = "cboHWinpFunc"
        Me.cboHWinpFunc.Size = New System.Drawing.Size(161, 17)
        Me.cboHWinpFunc.TabIndex = 4
        Me.cboHWinpNo.FormattingEnabled = True
        Me.cboHWinpNo.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboHWinpNo.Location = New System.Drawing.Point(63, 58)
        Me.cboHWinpNo.Name = "cboHWinpNo"
        Me.cboHWinpNo.Size = New System.Drawing.Size(55, 17)
        Me.cboHWinpNo.TabIndex = 3
        Me.GroupBox1.Controls.Add(Me.nupdnPort)
        Me.GroupBox1.Controls.Add(Me.cboIPAddy)
        Me.GroupBox1.Controls.Add(Me.radProtoUDP)
        Me.GroupBox1.Controls.Add(Me.radProtoTCP)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmdConnect)
        Me.GroupBox1.Controls.Add(Me.txtPortNo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(384, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 73)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection"
        Me.nupdnPort.Location = New System.Drawing.Point(186, 19)
        Me.nupdnPort.Maximum = New Decimal(New Integer() {503, 0, 0, 0})
        Me.nupdnPort.Minimum = New Decimal(New Integer() {502, 0, 0, 0})
        Me.nupdnPort.Name = "nupdnPort"
        Me.nupdnPort.Size = New System.Drawing.Size(16, 17)
        Me.nupdnPort.TabIndex = 15
        Me.nupdnPort.Value = New Decimal(New Integer() {502, 0, 0, 0})
        Me.cboIPAddy.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIPAddy.FormattingEnabled = True
        Me.cboIPAddy.Location = New System.Drawing.Point(12, 18)
        Me.cboIPAddy.MaxDropDownItems = 100
        Me.cboIPAddy.Name = "cboIPAddy"
        Me.cboIPAddy.Size = New System.Drawing.Size(132, 20)
        Me.cboIPAddy.TabIndex = 14
        Me.radProtoUDP.AutoSize = True
        Me.radProtoUDP.Enabled = False
        Me.radProtoUDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radProtoUDP.Location = New System.Drawing.Point(260, 50)
        Me.radProtoUDP.Name = "radProtoUDP"
        Me.radProtoUDP.Size = New System.Drawing.Size(47, 17)
        Me.radProtoUDP.TabIndex = 6
        Me.radProtoUDP.Text = "UDP"
        Me.radProtoUDP.UseVisualStyleBackColor = True
        Me.radProtoTCP.AutoSize = True
        Me.radProtoTCP.Checked = True
        Me.radProtoTCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radProtoTCP.Location = New System.Drawing.Point(208, 50)
        Me.radProtoTCP.Name = "radProtoTCP"
        Me.radProtoTCP.Size = New System.Drawing.Size(44, 17)
        Me.radProtoTCP.TabIndex = 5
        Me.radProtoTCP.TabStop = True
        Me.radProtoTCP.Text = "TCP"
        Me.radProtoTCP.UseVisualStyleBackColor = True
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(154, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Port"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "IP Address"
        Me.cmdConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdConnect.Location = New System.Drawing.Point(211, 19)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(75, 20)
        Me.cmdConnect.TabIndex = 2
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = True
        Me.txtPortNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortNo.Location = New System.Drawing.Point(146, 19)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(40, 18)
        Me.txtPortNo.TabIndex = 1
        Me.txtPortNo.Text = "503"
        Me.txtPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tDelay.Interval = 1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.mnuUpgrade, Me.UtilitiesMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(710, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadUserPgmToolStripMenuItem, Me.UpgradeMCodeFirmwareToolStripMenuItem, Me.SaveUsrDataTypMenuItem, Me.ToolStripSeparator1, Me.mnuSettingsSave, Me.mnuSettingsOpen, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        Me.DownloadUserPgmToolStripMenuItem.Name = "DownloadUserPgmToolStripMenuItem"
        Me.DownloadUserPgmToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.DownloadUserPgmToolStripMenuItem.Text = "Download user pgm."
        Me.DownloadUserPgmToolStripMenuItem.Visible = False
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Name = "UpgradeMCodeFirmwareToolStripMenuItem"
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Text = "Upgrade MCode firmware"
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Visible = False
        Me.SaveUsrDataTypMenuItem.Name = "SaveUsrDataTypMenuItem"
        Me.SaveUsrDataTypMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SaveUsrDataTypMenuItem.Text = "Save EIP User Defined Data Types"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(245, 6)
        Me.mnuSettingsSave.Name = "mnuSettingsSave"
        Me.mnuSettingsSave.Size = New System.Drawing.Size(248, 22)
        Me.mnuSettingsSave.Text = "Save user settings"
        Me.mnuSettingsOpen.Name = "mnuSettingsOpen"
        Me.mnuSettingsOpen.Size = New System.Drawing.Size(248, 22)
        Me.mnuSettingsOpen.Text = "Open user settings"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(245, 6)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEIPPNIOLegacyMode, Me.ToolStripSeparator3, Me.mnuFont_UPoint, Me.mnuFontUPixel, Me.mnuCryptoDisable})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        Me.mnuEIPPNIOLegacyMode.Name = "mnuEIPPNIOLegacyMode"
        Me.mnuEIPPNIOLegacyMode.Size = New System.Drawing.Size(194, 22)
        Me.mnuEIPPNIOLegacyMode.Text = "EIP_PNIO legacy mode"
        Me.mnuEIPPNIOLegacyMode.Visible = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(191, 6)
        Me.mnuFont_UPoint.Checked = True
        Me.mnuFont_UPoint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFont_UPoint.Name = "mnuFont_UPoint"
        Me.mnuFont_UPoint.Size = New System.Drawing.Size(194, 22)
        Me.mnuFont_UPoint.Text = "Font unit: Point"
        Me.mnuFontUPixel.Name = "mnuFontUPixel"
        Me.mnuFontUPixel.Size = New System.Drawing.Size(194, 22)
        Me.mnuFontUPixel.Text = "Font unit: Pixel"
        Me.mnuCryptoDisable.Checked = True
        Me.mnuCryptoDisable.CheckOnClick = True
        Me.mnuCryptoDisable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuCryptoDisable.Enabled = False
        Me.mnuCryptoDisable.Name = "mnuCryptoDisable"
        Me.mnuCryptoDisable.Size = New System.Drawing.Size(194, 22)
        Me.mnuCryptoDisable.Text = "Cyber security disable"
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PacketWatchToolStripMenuItem, Me.mnuGatewatSyncVisb, Me.mnuTFTPserver, Me.mnuEnableBroadcast, Me.mnuLMDremap, Me.Profinet32bitIOCustomCheckToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        Me.PacketWatchToolStripMenuItem.Name = "PacketWatchToolStripMenuItem"
        Me.PacketWatchToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.PacketWatchToolStripMenuItem.Text = "Packet Watch"
        Me.mnuGatewatSyncVisb.Name = "mnuGatewatSyncVisb"
        Me.mnuGatewatSyncVisb.Size = New System.Drawing.Size(293, 22)
        Me.mnuGatewatSyncVisb.Text = "Gateway Sync"
        Me.mnuTFTPserver.Name = "mnuTFTPserver"
        Me.mnuTFTPserver.Size = New System.Drawing.Size(293, 22)
        Me.mnuTFTPserver.Text = "TFTP Server"
        Me.mnuEnableBroadcast.Name = "mnuEnableBroadcast"
        Me.mnuEnableBroadcast.Size = New System.Drawing.Size(293, 22)
        Me.mnuEnableBroadcast.Text = "Broadcast IP request of non Profinet units"
        Me.mnuLMDremap.Name = "mnuLMDremap"
        Me.mnuLMDremap.Size = New System.Drawing.Size(293, 22)
        Me.mnuLMDremap.Text = "Encoder Remap Utility"
        Me.Profinet32bitIOCustomCheckToolStripMenuItem.Name = "Profinet32bitIOCustomCheckToolStripMenuItem"
        Me.Profinet32bitIOCustomCheckToolStripMenuItem.Size = New System.Drawing.Size(293, 22)
        Me.Profinet32bitIOCustomCheckToolStripMenuItem.Text = "Profinet 32byte IO custom check"
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(67, 20)
        Me.mnuUpgrade.Text = "Upgrade!"
        Me.UtilitiesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPulseAndDirectionInterfaceMenuItem, Me.mnuMotionControlInterfaceMenuItem, Me.mnuCANopenInterfaceMenuItem})
        Me.UtilitiesMenuItem.Name = "UtilitiesMenuItem"
        Me.UtilitiesMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.UtilitiesMenuItem.Text = "Utilities"
        Me.mnuPulseAndDirectionInterfaceMenuItem.Name = "mnuPulseAndDirectionInterfaceMenuItem"
        Me.mnuPulseAndDirectionInterfaceMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.mnuPulseAndDirectionInterfaceMenuItem.Text = "Pulse and Direction Interface"
        Me.mnuMotionControlInterfaceMenuItem.Enabled = False
        Me.mnuMotionControlInterfaceMenuItem.Name = "mnuMotionControlInterfaceMenuItem"
        Me.mnuMotionControlInterfaceMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.mnuMotionControlInterfaceMenuItem.Text = "Motion Terminal Interface"
        Me.mnuCANopenInterfaceMenuItem.Enabled = False
        Me.mnuCANopenInterfaceMenuItem.Name = "mnuCANopenInterfaceMenuItem"
        Me.mnuCANopenInterfaceMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.mnuCANopenInterfaceMenuItem.Text = "CANopen Interface"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.ofdOpenApp.ReadOnlyChecked = True
        Me.ofdOpenApp.RestoreDirectory = True
        Me.ofdOpenApp.ShowReadOnly = True
        Me.ofdOpenApp.Title = "Select Application to Download"
        Me.ofdOpenTftpdFileName.ReadOnlyChecked = True
        Me.ofdOpenTftpdFileName.RestoreDirectory = True
        Me.ofdOpenTftpdFileName.ShowReadOnly = True
        Me.ofdOpenTftpdFileName.Title = "Select Upgrade *.S19 filename "
        Me.ofdOpenTftpdServer.ReadOnlyChecked = True
        Me.ofdOpenTftpdServer.RestoreDirectory = True
        Me.ofdOpenTftpdServer.ShowReadOnly = True
        Me.ofdOpenTftpdServer.Title = "Select Tftpd Server 'tftpd32.exe'"
        Me.sfdSaveFile.CheckPathExists = False
        Me.sfdSaveFile.CreatePrompt = True
        Me.fraNIC.Controls.Add(Me.lblNICdesc)
        Me.fraNIC.Controls.Add(Me.cmdSelectNIC)
        Me.fraNIC.Controls.Add(Me.cmdRefNICs)
        Me.fraNIC.Controls.Add(Me.cboNICs)
        Me.fraNIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fraNIC.Location = New System.Drawing.Point(46, 33)
        Me.fraNIC.Name = "fraNIC"
        Me.fraNIC.Size = New System.Drawing.Size(332, 73)
        Me.fraNIC.TabIndex = 14
        Me.fraNIC.TabStop = False
        Me.fraNIC.Text = "Adapter (NIC)"
        Me.lblNICdesc.Location = New System.Drawing.Point(9, 47)
        Me.lblNICdesc.Name = "lblNICdesc"
        Me.lblNICdesc.Size = New System.Drawing.Size(300, 23)
        Me.lblNICdesc.TabIndex = 3
        Me.cmdSelectNIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSelectNIC.Location = New System.Drawing.Point(246, 21)
        Me.cmdSelectNIC.Name = "cmdSelectNIC"
        Me.cmdSelectNIC.Size = New System.Drawing.Size(60, 21)
        Me.cmdSelectNIC.TabIndex = 2
        Me.cmdSelectNIC.Text = "Select"
        Me.cmdSelectNIC.UseVisualStyleBackColor = True
        Me.cmdRefNICs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdRefNICs.Location = New System.Drawing.Point(159, 21)
        Me.cmdRefNICs.Name = "cmdRefNICs"
        Me.cmdRefNICs.Size = New System.Drawing.Size(60, 21)
        Me.cmdRefNICs.TabIndex = 1
        Me.cmdRefNICs.Text = "Refresh"
        Me.cmdRefNICs.UseVisualStyleBackColor = True
        Me.cboNICs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICs.FormattingEnabled = True
        Me.cboNICs.Location = New System.Drawing.Point(12, 21)
        Me.cboNICs.Name = "cboNICs"
        Me.cboNICs.Size = New System.Drawing.Size(131, 20)
        Me.cboNICs.TabIndex = 0
        Me.ofdOpenUpgrade.ReadOnlyChecked = True
        Me.ofdOpenUpgrade.RestoreDirectory = True
        Me.ofdOpenUpgrade.ShowReadOnly = True
        Me.ofdOpenUpgrade.Title = "Select Firmware File to Download"
        Me.Button1.Location = New System.Drawing.Point(14, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 21)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(710, 677)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.fraNIC)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.txtConnectBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CyriRio EtherNet/IP - MODBUS/TCP - MCode/TCP CFG GUI"
        Me.tabMain.ResumeLayout(False)
        Me.tabManMDbus.ResumeLayout(False)
        Me.tabManMDbus.PerformLayout()
        Me.fraRecvm.ResumeLayout(False)
        Me.fraRecvm.PerformLayout()
        Me.tabSEM.ResumeLayout(False)
        Me.tabSEM.PerformLayout()
        Me.tabMODBUS.ResumeLayout(False)
        Me.tabMDbus.ResumeLayout(False)
        Me.tabDVID.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabMotion.ResumeLayout(False)
        Me.tabMotion.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabIO.ResumeLayout(False)
        Me.tabIO.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.fraModel.ResumeLayout(False)
        Me.fraModel.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.fraWC1.ResumeLayout(False)
        Me.fraWC1.PerformLayout()
        Me.tabConfig.ResumeLayout(False)
        Me.fraCC700.ResumeLayout(False)
        Me.fraCC700.PerformLayout()
        Me.fraEthVER.ResumeLayout(False)
        Me.fraEthVER.PerformLayout()
        Me.fraTftpdFile.ResumeLayout(False)
        Me.fraTftpdFile.PerformLayout()
        Me.fraTftpd.ResumeLayout(False)
        Me.fraTftpd.PerformLayout()
        Me.fraBroadcast.ResumeLayout(False)
        Me.fraBroadcast.PerformLayout()
        Me.fraIPaddy.ResumeLayout(False)
        Me.fraIPaddy.PerformLayout()
        Me.fraApp.ResumeLayout(False)
        Me.fraMAC.ResumeLayout(False)
        Me.fraMAC.PerformLayout()
        Me.tabEIP.ResumeLayout(False)
        Me.fraEIPtggl.ResumeLayout(False)
        Me.fraTCP_INAC_TMO.ResumeLayout(False)
        Me.fraTCP_INAC_TMO.PerformLayout()
        Me.fraIOtest.ResumeLayout(False)
        Me.fraIOtest.PerformLayout()
        Me.fraAssyObj.ResumeLayout(False)
        Me.fraAssyObj.PerformLayout()
        Me.fraIns112.ResumeLayout(False)
        Me.fraIns112.PerformLayout()
        Me.fraIns100.ResumeLayout(False)
        Me.fraIns100.PerformLayout()
        Me.tabPNIO.ResumeLayout(False)
        Me.tabPNIO.PerformLayout()
        Me.fraRISSslot.ResumeLayout(False)
        Me.fraPNIOtest.ResumeLayout(False)
        Me.fraPNIOdata.ResumeLayout(False)
        Me.tabIOdata.ResumeLayout(False)
        Me.tabIOouts.ResumeLayout(False)
        Me.tabIOouts.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.tabIOins.ResumeLayout(False)
        Me.tabIOins.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tabDevTest.ResumeLayout(False)
        Me.tabDevTest.PerformLayout()
        Me.tabHW.ResumeLayout(False)
        Me.fraHWstatus.ResumeLayout(False)
        Me.fraHWoutputs.ResumeLayout(False)
        Me.fraHWoutputs.PerformLayout()
        Me.fraHWinputs.ResumeLayout(False)
        Me.fraHWinputs.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupdnPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.fraNIC.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
