Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'cmdTFaddywrite
        '
        Me.cmdTFaddywrite.Location = New System.Drawing.Point(173, 12)
        Me.cmdTFaddywrite.Name = "cmdTFaddywrite"
        Me.cmdTFaddywrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdTFaddywrite.TabIndex = 17
        Me.cmdTFaddywrite.Text = "Write"
        Me.cmdTFaddywrite.UseVisualStyleBackColor = True
        '
        'txtTFaddy0
        '
        Me.txtTFaddy0.Location = New System.Drawing.Point(132, 19)
        Me.txtTFaddy0.Name = "txtTFaddy0"
        Me.txtTFaddy0.Size = New System.Drawing.Size(35, 17)
        Me.txtTFaddy0.TabIndex = 16
        '
        'txtTFaddy1
        '
        Me.txtTFaddy1.Location = New System.Drawing.Point(91, 19)
        Me.txtTFaddy1.Name = "txtTFaddy1"
        Me.txtTFaddy1.Size = New System.Drawing.Size(35, 17)
        Me.txtTFaddy1.TabIndex = 15
        '
        'txtTFaddy2
        '
        Me.txtTFaddy2.Location = New System.Drawing.Point(50, 19)
        Me.txtTFaddy2.Name = "txtTFaddy2"
        Me.txtTFaddy2.Size = New System.Drawing.Size(35, 17)
        Me.txtTFaddy2.TabIndex = 14
        '
        'txtTFaddy3
        '
        Me.txtTFaddy3.Location = New System.Drawing.Point(9, 19)
        Me.txtTFaddy3.Name = "txtTFaddy3"
        Me.txtTFaddy3.Size = New System.Drawing.Size(35, 17)
        Me.txtTFaddy3.TabIndex = 13
        '
        'fraBroadcast
        '
        Me.fraBroadcast.Controls.Add(Me.lblBroadcastLabel)
        Me.fraBroadcast.Controls.Add(Me.txtBroadcastAddy)
        Me.fraBroadcast.Controls.Add(Me.cmdClearBroadcast)
        Me.fraBroadcast.Controls.Add(Me.txtBroadcast)
        Me.fraBroadcast.Controls.Add(Me.cmdUDP_Brdcst)
        Me.fraBroadcast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fraBroadcast.Location = New System.Drawing.Point(20, 395)
        Me.fraBroadcast.Name = "fraBroadcast"
        Me.fraBroadcast.Size = New System.Drawing.Size(497, 95)
        Me.fraBroadcast.TabIndex = 2
        Me.fraBroadcast.TabStop = False
        Me.fraBroadcast.Text = "Broadcast (Retrieve IP and serial no. of units on the network upon power up if ap" & _
            "plicable.) "
        '
        'lblBroadcastLabel
        '
        Me.lblBroadcastLabel.Enabled = False
        Me.lblBroadcastLabel.Location = New System.Drawing.Point(327, 11)
        Me.lblBroadcastLabel.Name = "lblBroadcastLabel"
        Me.lblBroadcastLabel.Size = New System.Drawing.Size(60, 39)
        Me.lblBroadcastLabel.TabIndex = 41
        Me.lblBroadcastLabel.Text = "Broadcast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address"
        Me.lblBroadcastLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBroadcastAddy
        '
        Me.txtBroadcastAddy.Enabled = False
        Me.txtBroadcastAddy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtBroadcastAddy.Location = New System.Drawing.Point(387, 21)
        Me.txtBroadcastAddy.Name = "txtBroadcastAddy"
        Me.txtBroadcastAddy.Size = New System.Drawing.Size(104, 18)
        Me.txtBroadcastAddy.TabIndex = 40
        Me.txtBroadcastAddy.Text = "255.255.255.255"
        Me.txtBroadcastAddy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdClearBroadcast
        '
        Me.cmdClearBroadcast.Location = New System.Drawing.Point(322, 59)
        Me.cmdClearBroadcast.Name = "cmdClearBroadcast"
        Me.cmdClearBroadcast.Size = New System.Drawing.Size(54, 23)
        Me.cmdClearBroadcast.TabIndex = 39
        Me.cmdClearBroadcast.Text = "Clear"
        Me.cmdClearBroadcast.UseVisualStyleBackColor = True
        '
        'txtBroadcast
        '
        Me.txtBroadcast.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtBroadcast.Location = New System.Drawing.Point(13, 21)
        Me.txtBroadcast.Multiline = True
        Me.txtBroadcast.Name = "txtBroadcast"
        Me.txtBroadcast.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBroadcast.Size = New System.Drawing.Size(303, 61)
        Me.txtBroadcast.TabIndex = 38
        '
        'cmdUDP_Brdcst
        '
        Me.cmdUDP_Brdcst.Enabled = False
        Me.cmdUDP_Brdcst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdUDP_Brdcst.Location = New System.Drawing.Point(387, 59)
        Me.cmdUDP_Brdcst.Name = "cmdUDP_Brdcst"
        Me.cmdUDP_Brdcst.Size = New System.Drawing.Size(107, 23)
        Me.cmdUDP_Brdcst.TabIndex = 37
        Me.cmdUDP_Brdcst.Text = "UDP Broadcast"
        Me.cmdUDP_Brdcst.UseVisualStyleBackColor = True
        '
        'fraIPaddy
        '
        Me.fraIPaddy.Controls.Add(Me.cmdPNIO_dn_help)
        Me.fraIPaddy.Controls.Add(Me.lblPNIOdn)
        Me.fraIPaddy.Controls.Add(Me.txtPNIOdn)
        Me.fraIPaddy.Controls.Add(Me.cmdProfiDn)
        Me.fraIPaddy.Controls.Add(Me.fraApp)
        Me.fraIPaddy.Controls.Add(Me.Label42)
        Me.fraIPaddy.Controls.Add(Me.cmdGatwayWrite)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY0)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY1)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY2)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY3)
        Me.fraIPaddy.Controls.Add(Me.cmdAltSEMportWR)
        Me.fraIPaddy.Controls.Add(Me.lblSEMport)
        Me.fraIPaddy.Controls.Add(Me.txtSEMaltPort)
        Me.fraIPaddy.Controls.Add(Me.Label38)
        Me.fraIPaddy.Controls.Add(Me.cmdSubMSKwrite)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk0)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk1)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk2)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk3)
        Me.fraIPaddy.Controls.Add(Me.Label35)
        Me.fraIPaddy.Controls.Add(Me.cmdIPaddywrite)
        Me.fraIPaddy.Controls.Add(Me.cmdIPaddyread)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy0)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy1)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy2)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy3)
        Me.fraIPaddy.Location = New System.Drawing.Point(17, 82)
        Me.fraIPaddy.Name = "fraIPaddy"
        Me.fraIPaddy.Size = New System.Drawing.Size(288, 307)
        Me.fraIPaddy.TabIndex = 1
        Me.fraIPaddy.TabStop = False
        Me.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
        '
        'cmdPNIO_dn_help
        '
        Me.cmdPNIO_dn_help.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cmdPNIO_dn_help.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPNIO_dn_help.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdPNIO_dn_help.Location = New System.Drawing.Point(227, 281)
        Me.cmdPNIO_dn_help.Name = "cmdPNIO_dn_help"
        Me.cmdPNIO_dn_help.Size = New System.Drawing.Size(33, 20)
        Me.cmdPNIO_dn_help.TabIndex = 2
        Me.cmdPNIO_dn_help.Text = "?"
        Me.cmdPNIO_dn_help.UseVisualStyleBackColor = False
        '
        'lblPNIOdn
        '
        Me.lblPNIOdn.AutoSize = True
        Me.lblPNIOdn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPNIOdn.Location = New System.Drawing.Point(14, 262)
        Me.lblPNIOdn.Name = "lblPNIOdn"
        Me.lblPNIOdn.Size = New System.Drawing.Size(108, 12)
        Me.lblPNIOdn.TabIndex = 57
        Me.lblPNIOdn.Text = "Profinet IO Device Name"
        '
        'txtPNIOdn
        '
        Me.txtPNIOdn.Location = New System.Drawing.Point(14, 281)
        Me.txtPNIOdn.MaxLength = 32
        Me.txtPNIOdn.Name = "txtPNIOdn"
        Me.txtPNIOdn.Size = New System.Drawing.Size(153, 17)
        Me.txtPNIOdn.TabIndex = 56
        '
        'cmdProfiDn
        '
        Me.cmdProfiDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdProfiDn.Location = New System.Drawing.Point(178, 282)
        Me.cmdProfiDn.Name = "cmdProfiDn"
        Me.cmdProfiDn.Size = New System.Drawing.Size(43, 19)
        Me.cmdProfiDn.TabIndex = 55
        Me.cmdProfiDn.Text = "Write"
        Me.cmdProfiDn.UseVisualStyleBackColor = True
        '
        'fraApp
        '
        Me.fraApp.Controls.Add(Me.cmdSetApp)
        Me.fraApp.Controls.Add(Me.cboApp)
        Me.fraApp.Enabled = False
        Me.fraApp.Location = New System.Drawing.Point(6, 194)
        Me.fraApp.Name = "fraApp"
        Me.fraApp.Size = New System.Drawing.Size(215, 65)
        Me.fraApp.TabIndex = 6
        Me.fraApp.TabStop = False
        Me.fraApp.Text = "Application Protocol"
        '
        'cmdSetApp
        '
        Me.cmdSetApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSetApp.Location = New System.Drawing.Point(129, 29)
        Me.cmdSetApp.Name = "cmdSetApp"
        Me.cmdSetApp.Size = New System.Drawing.Size(33, 20)
        Me.cmdSetApp.TabIndex = 1
        Me.cmdSetApp.Text = "Set"
        Me.cmdSetApp.UseVisualStyleBackColor = True
        '
        'cboApp
        '
        Me.cboApp.FormattingEnabled = True
        Me.cboApp.Location = New System.Drawing.Point(6, 30)
        Me.cboApp.Name = "cboApp"
        Me.cboApp.Size = New System.Drawing.Size(117, 17)
        Me.cboApp.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(16, 142)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 13)
        Me.Label42.TabIndex = 49
        Me.Label42.Text = "Gateway IP (DEC.)"
        '
        'cmdGatwayWrite
        '
        Me.cmdGatwayWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdGatwayWrite.Location = New System.Drawing.Point(178, 119)
        Me.cmdGatwayWrite.Name = "cmdGatwayWrite"
        Me.cmdGatwayWrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdGatwayWrite.TabIndex = 53
        Me.cmdGatwayWrite.Text = "Write"
        Me.cmdGatwayWrite.UseVisualStyleBackColor = True
        '
        'txtGateWY0
        '
        Me.txtGateWY0.Location = New System.Drawing.Point(137, 119)
        Me.txtGateWY0.Name = "txtGateWY0"
        Me.txtGateWY0.Size = New System.Drawing.Size(35, 17)
        Me.txtGateWY0.TabIndex = 52
        '
        'txtGateWY1
        '
        Me.txtGateWY1.Location = New System.Drawing.Point(96, 119)
        Me.txtGateWY1.Name = "txtGateWY1"
        Me.txtGateWY1.Size = New System.Drawing.Size(35, 17)
        Me.txtGateWY1.TabIndex = 51
        '
        'txtGateWY2
        '
        Me.txtGateWY2.Location = New System.Drawing.Point(55, 119)
        Me.txtGateWY2.Name = "txtGateWY2"
        Me.txtGateWY2.Size = New System.Drawing.Size(35, 17)
        Me.txtGateWY2.TabIndex = 50
        '
        'txtGateWY3
        '
        Me.txtGateWY3.Location = New System.Drawing.Point(14, 119)
        Me.txtGateWY3.Name = "txtGateWY3"
        Me.txtGateWY3.Size = New System.Drawing.Size(35, 17)
        Me.txtGateWY3.TabIndex = 48
        '
        'cmdAltSEMportWR
        '
        Me.cmdAltSEMportWR.Enabled = False
        Me.cmdAltSEMportWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAltSEMportWR.Location = New System.Drawing.Point(178, 163)
        Me.cmdAltSEMportWR.Name = "cmdAltSEMportWR"
        Me.cmdAltSEMportWR.Size = New System.Drawing.Size(43, 19)
        Me.cmdAltSEMportWR.TabIndex = 47
        Me.cmdAltSEMportWR.Text = "Write"
        Me.cmdAltSEMportWR.UseVisualStyleBackColor = True
        '
        'lblSEMport
        '
        Me.lblSEMport.AutoSize = True
        Me.lblSEMport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblSEMport.Location = New System.Drawing.Point(76, 167)
        Me.lblSEMport.Name = "lblSEMport"
        Me.lblSEMport.Size = New System.Drawing.Size(93, 13)
        Me.lblSEMport.TabIndex = 46
        Me.lblSEMport.Text = "Alternate VELLENO Port"
        '
        'txtSEMaltPort
        '
        Me.txtSEMaltPort.Location = New System.Drawing.Point(14, 163)
        Me.txtSEMaltPort.Name = "txtSEMaltPort"
        Me.txtSEMaltPort.Size = New System.Drawing.Size(47, 17)
        Me.txtSEMaltPort.TabIndex = 45
        Me.txtSEMaltPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(16, 93)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(103, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Subnet Mask (DEC.)"
        '
        'cmdSubMSKwrite
        '
        Me.cmdSubMSKwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSubMSKwrite.Location = New System.Drawing.Point(178, 70)
        Me.cmdSubMSKwrite.Name = "cmdSubMSKwrite"
        Me.cmdSubMSKwrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdSubMSKwrite.TabIndex = 17
        Me.cmdSubMSKwrite.Text = "Write"
        Me.cmdSubMSKwrite.UseVisualStyleBackColor = True
        '
        'txtSubMsk0
        '
        Me.txtSubMsk0.Location = New System.Drawing.Point(137, 70)
        Me.txtSubMsk0.Name = "txtSubMsk0"
        Me.txtSubMsk0.Size = New System.Drawing.Size(35, 17)
        Me.txtSubMsk0.TabIndex = 16
        '
        'txtSubMsk1
        '
        Me.txtSubMsk1.Location = New System.Drawing.Point(96, 70)
        Me.txtSubMsk1.Name = "txtSubMsk1"
        Me.txtSubMsk1.Size = New System.Drawing.Size(35, 17)
        Me.txtSubMsk1.TabIndex = 15
        '
        'txtSubMsk2
        '
        Me.txtSubMsk2.Location = New System.Drawing.Point(55, 70)
        Me.txtSubMsk2.Name = "txtSubMsk2"
        Me.txtSubMsk2.Size = New System.Drawing.Size(35, 17)
        Me.txtSubMsk2.TabIndex = 14
        '
        'txtSubMsk3
        '
        Me.txtSubMsk3.Location = New System.Drawing.Point(14, 70)
        Me.txtSubMsk3.Name = "txtSubMsk3"
        Me.txtSubMsk3.Size = New System.Drawing.Size(35, 17)
        Me.txtSubMsk3.TabIndex = 13
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(16, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 13)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "IP (DEC.)"
        '
        'cmdIPaddywrite
        '
        Me.cmdIPaddywrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdIPaddywrite.Location = New System.Drawing.Point(178, 25)
        Me.cmdIPaddywrite.Name = "cmdIPaddywrite"
        Me.cmdIPaddywrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdIPaddywrite.TabIndex = 12
        Me.cmdIPaddywrite.Text = "Write"
        Me.cmdIPaddywrite.UseVisualStyleBackColor = True
        '
        'cmdIPaddyread
        '
        Me.cmdIPaddyread.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdIPaddyread.Location = New System.Drawing.Point(227, 79)
        Me.cmdIPaddyread.Name = "cmdIPaddyread"
        Me.cmdIPaddyread.Size = New System.Drawing.Size(58, 42)
        Me.cmdIPaddyread.TabIndex = 44
        Me.cmdIPaddyread.Text = "Read" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  All"
        Me.cmdIPaddyread.UseVisualStyleBackColor = True
        '
        'txtIPaddy0
        '
        Me.txtIPaddy0.Location = New System.Drawing.Point(137, 24)
        Me.txtIPaddy0.Name = "txtIPaddy0"
        Me.txtIPaddy0.Size = New System.Drawing.Size(35, 17)
        Me.txtIPaddy0.TabIndex = 11
        '
        'txtIPaddy1
        '
        Me.txtIPaddy1.Location = New System.Drawing.Point(96, 24)
        Me.txtIPaddy1.Name = "txtIPaddy1"
        Me.txtIPaddy1.Size = New System.Drawing.Size(35, 17)
        Me.txtIPaddy1.TabIndex = 10
        '
        'txtIPaddy2
        '
        Me.txtIPaddy2.Location = New System.Drawing.Point(55, 24)
        Me.txtIPaddy2.Name = "txtIPaddy2"
        Me.txtIPaddy2.Size = New System.Drawing.Size(35, 17)
        Me.txtIPaddy2.TabIndex = 9
        '
        'txtIPaddy3
        '
        Me.txtIPaddy3.Location = New System.Drawing.Point(14, 24)
        Me.txtIPaddy3.Name = "txtIPaddy3"
        Me.txtIPaddy3.Size = New System.Drawing.Size(35, 17)
        Me.txtIPaddy3.TabIndex = 8
        '
        'fraMAC
        '
        Me.fraMAC.Controls.Add(Me.cmdCalcCK)
        Me.fraMAC.Controls.Add(Me.chkEIPenb)
        Me.fraMAC.Controls.Add(Me.txtSigCkSumL)
        Me.fraMAC.Controls.Add(Me.txtSigCkSumH)
        Me.fraMAC.Controls.Add(Me.txtSigName)
        Me.fraMAC.Controls.Add(Me.Label34)
        Me.fraMAC.Controls.Add(Me.txtMACaddy5)
        Me.fraMAC.Controls.Add(Me.txtMACaddy4)
        Me.fraMAC.Controls.Add(Me.txtMACaddy3)
        Me.fraMAC.Controls.Add(Me.txtMACaddy2)
        Me.fraMAC.Controls.Add(Me.txtMACaddy1)
        Me.fraMAC.Controls.Add(Me.Label33)
        Me.fraMAC.Controls.Add(Me.txtUnLockMAC)
        Me.fraMAC.Controls.Add(Me.cmdWriteMAC)
        Me.fraMAC.Controls.Add(Me.cmdReadMAC)
        Me.fraMAC.Controls.Add(Me.txtMACaddy0)
        Me.fraMAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMAC.Location = New System.Drawing.Point(17, 5)
        Me.fraMAC.Name = "fraMAC"
        Me.fraMAC.Size = New System.Drawing.Size(288, 67)
        Me.fraMAC.TabIndex = 0
        Me.fraMAC.TabStop = False
        Me.fraMAC.Text = "MAC Address"
        '
        'cmdCalcCK
        '
        Me.cmdCalcCK.Location = New System.Drawing.Point(385, 44)
        Me.cmdCalcCK.Name = "cmdCalcCK"
        Me.cmdCalcCK.Size = New System.Drawing.Size(70, 19)
        Me.cmdCalcCK.TabIndex = 67
        Me.cmdCalcCK.Text = "Calc CKSM"
        Me.cmdCalcCK.UseVisualStyleBackColor = True
        '
        'chkEIPenb
        '
        Me.chkEIPenb.AutoSize = True
        Me.chkEIPenb.Checked = True
        Me.chkEIPenb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEIPenb.Location = New System.Drawing.Point(480, 44)
        Me.chkEIPenb.Name = "chkEIPenb"
        Me.chkEIPenb.Size = New System.Drawing.Size(73, 16)
        Me.chkEIPenb.TabIndex = 66
        Me.chkEIPenb.Text = "EtherNet/IP"
        Me.chkEIPenb.UseVisualStyleBackColor = True
        '
        'txtSigCkSumL
        '
        Me.txtSigCkSumL.Enabled = False
        Me.txtSigCkSumL.Location = New System.Drawing.Point(532, 17)
        Me.txtSigCkSumL.Name = "txtSigCkSumL"
        Me.txtSigCkSumL.Size = New System.Drawing.Size(38, 17)
        Me.txtSigCkSumL.TabIndex = 65
        Me.txtSigCkSumL.Text = "255"
        '
        'txtSigCkSumH
        '
        Me.txtSigCkSumH.Enabled = False
        Me.txtSigCkSumH.Location = New System.Drawing.Point(489, 17)
        Me.txtSigCkSumH.Name = "txtSigCkSumH"
        Me.txtSigCkSumH.Size = New System.Drawing.Size(38, 17)
        Me.txtSigCkSumH.TabIndex = 64
        Me.txtSigCkSumH.Text = "255"
        '
        'txtSigName
        '
        Me.txtSigName.Enabled = False
        Me.txtSigName.Location = New System.Drawing.Point(446, 17)
        Me.txtSigName.Name = "txtSigName"
        Me.txtSigName.Size = New System.Drawing.Size(38, 17)
        Me.txtSigName.TabIndex = 63
        Me.txtSigName.Text = "255"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(22, 50)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = " (DEC.)"
        '
        'txtMACaddy5
        '
        Me.txtMACaddy5.Location = New System.Drawing.Point(18, 27)
        Me.txtMACaddy5.Name = "txtMACaddy5"
        Me.txtMACaddy5.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy5.TabIndex = 0
        '
        'txtMACaddy4
        '
        Me.txtMACaddy4.Location = New System.Drawing.Point(49, 27)
        Me.txtMACaddy4.Name = "txtMACaddy4"
        Me.txtMACaddy4.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy4.TabIndex = 1
        '
        'txtMACaddy3
        '
        Me.txtMACaddy3.Location = New System.Drawing.Point(80, 27)
        Me.txtMACaddy3.Name = "txtMACaddy3"
        Me.txtMACaddy3.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy3.TabIndex = 2
        '
        'txtMACaddy2
        '
        Me.txtMACaddy2.Location = New System.Drawing.Point(111, 27)
        Me.txtMACaddy2.Name = "txtMACaddy2"
        Me.txtMACaddy2.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy2.TabIndex = 3
        '
        'txtMACaddy1
        '
        Me.txtMACaddy1.Location = New System.Drawing.Point(142, 27)
        Me.txtMACaddy1.Name = "txtMACaddy1"
        Me.txtMACaddy1.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy1.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(307, 45)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 12)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Unlock Code"
        '
        'txtUnLockMAC
        '
        Me.txtUnLockMAC.Location = New System.Drawing.Point(300, 17)
        Me.txtUnLockMAC.Name = "txtUnLockMAC"
        Me.txtUnLockMAC.Size = New System.Drawing.Size(79, 17)
        Me.txtUnLockMAC.TabIndex = 6
        '
        'cmdWriteMAC
        '
        Me.cmdWriteMAC.Location = New System.Drawing.Point(385, 18)
        Me.cmdWriteMAC.Name = "cmdWriteMAC"
        Me.cmdWriteMAC.Size = New System.Drawing.Size(43, 19)
        Me.cmdWriteMAC.TabIndex = 7
        Me.cmdWriteMAC.Text = "Write"
        Me.cmdWriteMAC.UseVisualStyleBackColor = True
        '
        'cmdReadMAC
        '
        Me.cmdReadMAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdReadMAC.Location = New System.Drawing.Point(204, 27)
        Me.cmdReadMAC.Name = "cmdReadMAC"
        Me.cmdReadMAC.Size = New System.Drawing.Size(43, 19)
        Me.cmdReadMAC.TabIndex = 61
        Me.cmdReadMAC.Text = "Read"
        Me.cmdReadMAC.UseVisualStyleBackColor = True
        '
        'txtMACaddy0
        '
        Me.txtMACaddy0.Location = New System.Drawing.Point(173, 27)
        Me.txtMACaddy0.Name = "txtMACaddy0"
        Me.txtMACaddy0.Size = New System.Drawing.Size(25, 17)
        Me.txtMACaddy0.TabIndex = 5
        '
        'tabEIP
        '
        Me.tabEIP.Controls.Add(Me.fraEIPtggl)
        Me.tabEIP.Controls.Add(Me.fraTCP_INAC_TMO)
        Me.tabEIP.Controls.Add(Me.fraIOtest)
        Me.tabEIP.Controls.Add(Me.fraAssyObj)
        Me.tabEIP.Location = New System.Drawing.Point(4, 18)
        Me.tabEIP.Name = "tabEIP"
        Me.tabEIP.Size = New System.Drawing.Size(643, 505)
        Me.tabEIP.TabIndex = 5
        Me.tabEIP.Text = "E.I.P."
        Me.tabEIP.UseVisualStyleBackColor = True
        '
        'fraEIPtggl
        '
        Me.fraEIPtggl.Controls.Add(Me.cmdEIPtgglSET)
        Me.fraEIPtggl.Controls.Add(Me.cmdEIPtgglGET)
        Me.fraEIPtggl.Controls.Add(Me.cboEIP_tggl)
        Me.fraEIPtggl.Location = New System.Drawing.Point(242, 454)
        Me.fraEIPtggl.Name = "fraEIPtggl"
        Me.fraEIPtggl.Size = New System.Drawing.Size(236, 48)
        Me.fraEIPtggl.TabIndex = 7
        Me.fraEIPtggl.TabStop = False
        Me.fraEIPtggl.Text = "Toggle bits mode"
        '
        'cmdEIPtgglSET
        '
        Me.cmdEIPtgglSET.Location = New System.Drawing.Point(174, 16)
        Me.cmdEIPtgglSET.Name = "cmdEIPtgglSET"
        Me.cmdEIPtgglSET.Size = New System.Drawing.Size(49, 20)
        Me.cmdEIPtgglSET.TabIndex = 6
        Me.cmdEIPtgglSET.Text = "Set"
        Me.cmdEIPtgglSET.UseVisualStyleBackColor = True
        '
        'cmdEIPtgglGET
        '
        Me.cmdEIPtgglGET.Location = New System.Drawing.Point(115, 16)
        Me.cmdEIPtgglGET.Name = "cmdEIPtgglGET"
        Me.cmdEIPtgglGET.Size = New System.Drawing.Size(49, 20)
        Me.cmdEIPtgglGET.TabIndex = 5
        Me.cmdEIPtgglGET.Text = "Get"
        Me.cmdEIPtgglGET.UseVisualStyleBackColor = True
        '
        'cboEIP_tggl
        '
        Me.cboEIP_tggl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEIP_tggl.FormattingEnabled = True
        Me.cboEIP_tggl.Location = New System.Drawing.Point(11, 20)
        Me.cboEIP_tggl.Name = "cboEIP_tggl"
        Me.cboEIP_tggl.Size = New System.Drawing.Size(55, 17)
        Me.cboEIP_tggl.TabIndex = 1
        '
        'fraTCP_INAC_TMO
        '
        Me.fraTCP_INAC_TMO.Controls.Add(Me.Label68)
        Me.fraTCP_INAC_TMO.Controls.Add(Me.cmdTCP_TMO_set)
        Me.fraTCP_INAC_TMO.Controls.Add(Me.cmdTCP_TMO_get)
        Me.fraTCP_INAC_TMO.Controls.Add(Me.cboTCP_TMO)
        Me.fraTCP_INAC_TMO.Location = New System.Drawing.Point(242, 400)
        Me.fraTCP_INAC_TMO.Name = "fraTCP_INAC_TMO"
        Me.fraTCP_INAC_TMO.Size = New System.Drawing.Size(236, 48)
        Me.fraTCP_INAC_TMO.TabIndex = 6
        Me.fraTCP_INAC_TMO.TabStop = False
        Me.fraTCP_INAC_TMO.Text = "TCP Socket inactivity timeout"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(72, 23)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(24, 12)
        Me.Label68.TabIndex = 5
        Me.Label68.Text = "Sec."
        '
        'cmdTCP_TMO_set
        '
        Me.cmdTCP_TMO_set.Location = New System.Drawing.Point(174, 18)
        Me.cmdTCP_TMO_set.Name = "cmdTCP_TMO_set"
        Me.cmdTCP_TMO_set.Size = New System.Drawing.Size(49, 20)
        Me.cmdTCP_TMO_set.TabIndex = 4
        Me.cmdTCP_TMO_set.Text = "Set"
        Me.cmdTCP_TMO_set.UseVisualStyleBackColor = True
        '
        'cmdTCP_TMO_get
        '
        Me.cmdTCP_TMO_get.Location = New System.Drawing.Point(115, 18)
        Me.cmdTCP_TMO_get.Name = "cmdTCP_TMO_get"
        Me.cmdTCP_TMO_get.Size = New System.Drawing.Size(49, 20)
        Me.cmdTCP_TMO_get.TabIndex = 3
        Me.cmdTCP_TMO_get.Text = "Get"
        Me.cmdTCP_TMO_get.UseVisualStyleBackColor = True
        '
        'cboTCP_TMO
        '
        Me.cboTCP_TMO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTCP_TMO.FormattingEnabled = True
        Me.cboTCP_TMO.Location = New System.Drawing.Point(11, 18)
        Me.cboTCP_TMO.Name = "cboTCP_TMO"
        Me.cboTCP_TMO.Size = New System.Drawing.Size(55, 17)
        Me.cboTCP_TMO.TabIndex = 0
        '
        'fraIOtest
        '
        Me.fraIOtest.Controls.Add(Me.lblImpWR)
        Me.fraIOtest.Controls.Add(Me.Label73)
        Me.fraIOtest.Controls.Add(Me.cboNoImpWR)
        Me.fraIOtest.Controls.Add(Me.cboIOtest)
        Me.fraIOtest.Controls.Add(Me.cmdSetIOtest)
        Me.fraIOtest.Controls.Add(Me.cmdGetIOtest)
        Me.fraIOtest.Location = New System.Drawing.Point(15, 400)
        Me.fraIOtest.Name = "fraIOtest"
        Me.fraIOtest.Size = New System.Drawing.Size(221, 89)
        Me.fraIOtest.TabIndex = 5
        Me.fraIOtest.TabStop = False
        Me.fraIOtest.Text = "I/O Implicit connection tests"
        '
        'lblImpWR
        '
        Me.lblImpWR.AutoSize = True
        Me.lblImpWR.Location = New System.Drawing.Point(81, 61)
        Me.lblImpWR.Name = "lblImpWR"
        Me.lblImpWR.Size = New System.Drawing.Size(53, 12)
        Me.lblImpWR.TabIndex = 6
        Me.lblImpWR.Text = "Imp. Writes"
        Me.lblImpWR.Visible = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(81, 23)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 5
        Me.Label73.Text = "Halt Motion"
        '
        'cboNoImpWR
        '
        Me.cboNoImpWR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNoImpWR.FormattingEnabled = True
        Me.cboNoImpWR.Location = New System.Drawing.Point(8, 57)
        Me.cboNoImpWR.Name = "cboNoImpWR"
        Me.cboNoImpWR.Size = New System.Drawing.Size(64, 17)
        Me.cboNoImpWR.TabIndex = 4
        Me.cboNoImpWR.Visible = False
        '
        'cboIOtest
        '
        Me.cboIOtest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIOtest.FormattingEnabled = True
        Me.cboIOtest.Location = New System.Drawing.Point(8, 19)
        Me.cboIOtest.Name = "cboIOtest"
        Me.cboIOtest.Size = New System.Drawing.Size(64, 17)
        Me.cboIOtest.TabIndex = 3
        '
        'cmdSetIOtest
        '
        Me.cmdSetIOtest.Location = New System.Drawing.Point(148, 56)
        Me.cmdSetIOtest.Name = "cmdSetIOtest"
        Me.cmdSetIOtest.Size = New System.Drawing.Size(49, 20)
        Me.cmdSetIOtest.TabIndex = 2
        Me.cmdSetIOtest.Text = "Set"
        Me.cmdSetIOtest.UseVisualStyleBackColor = True
        '
        'cmdGetIOtest
        '
        Me.cmdGetIOtest.Location = New System.Drawing.Point(149, 19)
        Me.cmdGetIOtest.Name = "cmdGetIOtest"
        Me.cmdGetIOtest.Size = New System.Drawing.Size(49, 20)
        Me.cmdGetIOtest.TabIndex = 1
        Me.cmdGetIOtest.Text = "Get"
        Me.cmdGetIOtest.UseVisualStyleBackColor = True
        '
        'fraAssyObj
        '
        Me.fraAssyObj.Controls.Add(Me.lblEIPwarning)
        Me.fraAssyObj.Controls.Add(Me.cmdSetAsyObj)
        Me.fraAssyObj.Controls.Add(Me.cmdGetAsyObj)
        Me.fraAssyObj.Controls.Add(Me.fraIns112)
        Me.fraAssyObj.Controls.Add(Me.fraIns100)
        Me.fraAssyObj.Location = New System.Drawing.Point(13, 41)
        Me.fraAssyObj.Name = "fraAssyObj"
        Me.fraAssyObj.Size = New System.Drawing.Size(613, 346)
        Me.fraAssyObj.TabIndex = 2
        Me.fraAssyObj.TabStop = False
        Me.fraAssyObj.Text = "Assembly Object (0x04)"
        '
        'lblEIPwarning
        '
        Me.lblEIPwarning.AutoSize = True
        Me.lblEIPwarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEIPwarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEIPwarning.ForeColor = System.Drawing.Color.Red
        Me.lblEIPwarning.Location = New System.Drawing.Point(390, 34)
        Me.lblEIPwarning.Name = "lblEIPwarning"
        Me.lblEIPwarning.Size = New System.Drawing.Size(204, 18)
        Me.lblEIPwarning.TabIndex = 2
        Me.lblEIPwarning.Text = "Valid for E.I.P. Devices Only"
        '
        'cmdSetAsyObj
        '
        Me.cmdSetAsyObj.Enabled = False
        Me.cmdSetAsyObj.Location = New System.Drawing.Point(528, 306)
        Me.cmdSetAsyObj.Name = "cmdSetAsyObj"
        Me.cmdSetAsyObj.Size = New System.Drawing.Size(66, 27)
        Me.cmdSetAsyObj.TabIndex = 4
        Me.cmdSetAsyObj.Text = "Set"
        Me.cmdSetAsyObj.UseVisualStyleBackColor = True
        '
        'cmdGetAsyObj
        '
        Me.cmdGetAsyObj.Location = New System.Drawing.Point(423, 306)
        Me.cmdGetAsyObj.Name = "cmdGetAsyObj"
        Me.cmdGetAsyObj.Size = New System.Drawing.Size(66, 27)
        Me.cmdGetAsyObj.TabIndex = 3
        Me.cmdGetAsyObj.Text = "Get"
        Me.cmdGetAsyObj.UseVisualStyleBackColor = True
        '
        'fraIns112
        '
        Me.fraIns112.Controls.Add(Me.Label66)
        Me.fraIns112.Controls.Add(Me.cboAOins112_14)
        Me.fraIns112.Controls.Add(Me.Label65)
        Me.fraIns112.Controls.Add(Me.Label64)
        Me.fraIns112.Controls.Add(Me.Label63)
        Me.fraIns112.Controls.Add(Me.Label62)
        Me.fraIns112.Controls.Add(Me.Label61)
        Me.fraIns112.Controls.Add(Me.Label60)
        Me.fraIns112.Controls.Add(Me.Label59)
        Me.fraIns112.Controls.Add(Me.Label58)
        Me.fraIns112.Controls.Add(Me.Label57)
        Me.fraIns112.Controls.Add(Me.Label56)
        Me.fraIns112.Controls.Add(Me.Label55)
        Me.fraIns112.Controls.Add(Me.Label54)
        Me.fraIns112.Controls.Add(Me.Label53)
        Me.fraIns112.Controls.Add(Me.Label52)
        Me.fraIns112.Controls.Add(Me.cboAOins112_13)
        Me.fraIns112.Controls.Add(Me.cboAOins112_12)
        Me.fraIns112.Controls.Add(Me.cboAOins112_11)
        Me.fraIns112.Controls.Add(Me.cboAOins112_10)
        Me.fraIns112.Controls.Add(Me.cboAOins112_9)
        Me.fraIns112.Controls.Add(Me.cboAOins112_8)
        Me.fraIns112.Controls.Add(Me.cboAOins112_7)
        Me.fraIns112.Controls.Add(Me.cboAOins112_6)
        Me.fraIns112.Controls.Add(Me.cboAOins112_5)
        Me.fraIns112.Controls.Add(Me.cboAOins112_4)
        Me.fraIns112.Controls.Add(Me.cboAOins112_3)
        Me.fraIns112.Controls.Add(Me.cboAOins112_2)
        Me.fraIns112.Controls.Add(Me.cboAOins112_1)
        Me.fraIns112.Controls.Add(Me.cboAOins112_0)
        Me.fraIns112.Location = New System.Drawing.Point(243, 74)
        Me.fraIns112.Name = "fraIns112"
        Me.fraIns112.Size = New System.Drawing.Size(351, 217)
        Me.fraIns112.TabIndex = 1
        Me.fraIns112.TabStop = False
        Me.fraIns112.Text = "Instance 112 - Output (O -> T)"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(289, 239)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(33, 12)
        Me.Label66.TabIndex = 30
        Me.Label66.Text = "USINT"
        Me.Label66.Visible = False
        '
        'cboAOins112_14
        '
        Me.cboAOins112_14.Enabled = False
        Me.cboAOins112_14.FormattingEnabled = True
        Me.cboAOins112_14.Location = New System.Drawing.Point(188, 231)
        Me.cboAOins112_14.Name = "cboAOins112_14"
        Me.cboAOins112_14.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_14.TabIndex = 29
        Me.cboAOins112_14.Text = "pad"
        Me.cboAOins112_14.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(289, 197)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(27, 12)
        Me.Label65.TabIndex = 28
        Me.Label65.Text = "UINT"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(289, 169)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(33, 12)
        Me.Label64.TabIndex = 27
        Me.Label64.Text = "USINT"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(289, 142)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 12)
        Me.Label63.TabIndex = 26
        Me.Label63.Text = "USINT"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(289, 115)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 12)
        Me.Label62.TabIndex = 25
        Me.Label62.Text = "DINT"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(289, 88)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(27, 12)
        Me.Label61.TabIndex = 24
        Me.Label61.Text = "DINT"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(287, 61)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(27, 12)
        Me.Label60.TabIndex = 23
        Me.Label60.Text = "DINT"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(287, 271)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(33, 12)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "USINT"
        Me.Label59.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(287, 34)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 12)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "USINT"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(120, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 12)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "USINT"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(120, 142)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(33, 12)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "USINT"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(120, 115)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(27, 12)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "DINT"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(120, 88)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 12)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "DINT"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(120, 61)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(27, 12)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "DINT"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(120, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(27, 12)
        Me.Label52.TabIndex = 15
        Me.Label52.Text = "DINT"
        '
        'cboAOins112_13
        '
        Me.cboAOins112_13.Enabled = False
        Me.cboAOins112_13.FormattingEnabled = True
        Me.cboAOins112_13.Location = New System.Drawing.Point(147, 189)
        Me.cboAOins112_13.Name = "cboAOins112_13"
        Me.cboAOins112_13.Size = New System.Drawing.Size(127, 17)
        Me.cboAOins112_13.TabIndex = 14
        '
        'cboAOins112_12
        '
        Me.cboAOins112_12.FormattingEnabled = True
        Me.cboAOins112_12.Location = New System.Drawing.Point(188, 161)
        Me.cboAOins112_12.Name = "cboAOins112_12"
        Me.cboAOins112_12.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_12.TabIndex = 13
        '
        'cboAOins112_11
        '
        Me.cboAOins112_11.FormattingEnabled = True
        Me.cboAOins112_11.Location = New System.Drawing.Point(188, 134)
        Me.cboAOins112_11.Name = "cboAOins112_11"
        Me.cboAOins112_11.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_11.TabIndex = 12
        '
        'cboAOins112_10
        '
        Me.cboAOins112_10.FormattingEnabled = True
        Me.cboAOins112_10.Location = New System.Drawing.Point(188, 107)
        Me.cboAOins112_10.Name = "cboAOins112_10"
        Me.cboAOins112_10.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_10.TabIndex = 11
        '
        'cboAOins112_9
        '
        Me.cboAOins112_9.FormattingEnabled = True
        Me.cboAOins112_9.Location = New System.Drawing.Point(188, 80)
        Me.cboAOins112_9.Name = "cboAOins112_9"
        Me.cboAOins112_9.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_9.TabIndex = 10
        '
        'cboAOins112_8
        '
        Me.cboAOins112_8.FormattingEnabled = True
        Me.cboAOins112_8.Location = New System.Drawing.Point(188, 53)
        Me.cboAOins112_8.Name = "cboAOins112_8"
        Me.cboAOins112_8.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_8.TabIndex = 9
        '
        'cboAOins112_7
        '
        Me.cboAOins112_7.Enabled = False
        Me.cboAOins112_7.FormattingEnabled = True
        Me.cboAOins112_7.Location = New System.Drawing.Point(188, 263)
        Me.cboAOins112_7.Name = "cboAOins112_7"
        Me.cboAOins112_7.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_7.TabIndex = 8
        Me.cboAOins112_7.Text = "pad"
        Me.cboAOins112_7.Visible = False
        '
        'cboAOins112_6
        '
        Me.cboAOins112_6.FormattingEnabled = True
        Me.cboAOins112_6.Location = New System.Drawing.Point(188, 26)
        Me.cboAOins112_6.Name = "cboAOins112_6"
        Me.cboAOins112_6.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_6.TabIndex = 7
        '
        'cboAOins112_5
        '
        Me.cboAOins112_5.FormattingEnabled = True
        Me.cboAOins112_5.Location = New System.Drawing.Point(21, 161)
        Me.cboAOins112_5.Name = "cboAOins112_5"
        Me.cboAOins112_5.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_5.TabIndex = 6
        '
        'cboAOins112_4
        '
        Me.cboAOins112_4.FormattingEnabled = True
        Me.cboAOins112_4.Location = New System.Drawing.Point(21, 134)
        Me.cboAOins112_4.Name = "cboAOins112_4"
        Me.cboAOins112_4.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_4.TabIndex = 5
        '
        'cboAOins112_3
        '
        Me.cboAOins112_3.FormattingEnabled = True
        Me.cboAOins112_3.Location = New System.Drawing.Point(21, 107)
        Me.cboAOins112_3.Name = "cboAOins112_3"
        Me.cboAOins112_3.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_3.TabIndex = 4
        '
        'cboAOins112_2
        '
        Me.cboAOins112_2.BackColor = System.Drawing.SystemColors.Window
        Me.cboAOins112_2.FormattingEnabled = True
        Me.cboAOins112_2.Location = New System.Drawing.Point(21, 80)
        Me.cboAOins112_2.Name = "cboAOins112_2"
        Me.cboAOins112_2.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_2.TabIndex = 3
        '
        'cboAOins112_1
        '
        Me.cboAOins112_1.FormattingEnabled = True
        Me.cboAOins112_1.Location = New System.Drawing.Point(21, 53)
        Me.cboAOins112_1.Name = "cboAOins112_1"
        Me.cboAOins112_1.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_1.TabIndex = 2
        '
        'cboAOins112_0
        '
        Me.cboAOins112_0.FormattingEnabled = True
        Me.cboAOins112_0.Location = New System.Drawing.Point(21, 26)
        Me.cboAOins112_0.Name = "cboAOins112_0"
        Me.cboAOins112_0.Size = New System.Drawing.Size(86, 17)
        Me.cboAOins112_0.TabIndex = 1
        '
        'fraIns100
        '
        Me.fraIns100.Controls.Add(Me.zzzButton3)
        Me.fraIns100.Controls.Add(Me.zzzzDebug)
        Me.fraIns100.Controls.Add(Me.Label51)
        Me.fraIns100.Controls.Add(Me.Label50)
        Me.fraIns100.Controls.Add(Me.Label49)
        Me.fraIns100.Controls.Add(Me.Label48)
        Me.fraIns100.Controls.Add(Me.Label47)
        Me.fraIns100.Controls.Add(Me.Label46)
        Me.fraIns100.Controls.Add(Me.Label45)
        Me.fraIns100.Controls.Add(Me.Label44)
        Me.fraIns100.Controls.Add(Me.cboAOins100_7)
        Me.fraIns100.Controls.Add(Me.cboAOins100_6)
        Me.fraIns100.Controls.Add(Me.cboAOins100_5)
        Me.fraIns100.Controls.Add(Me.cboAOins100_4)
        Me.fraIns100.Controls.Add(Me.cboAOins100_3)
        Me.fraIns100.Controls.Add(Me.cboAOins100_2)
        Me.fraIns100.Controls.Add(Me.cboAOins100_1)
        Me.fraIns100.Controls.Add(Me.cboAOins100_0)
        Me.fraIns100.Location = New System.Drawing.Point(22, 74)
        Me.fraIns100.Name = "fraIns100"
        Me.fraIns100.Size = New System.Drawing.Size(201, 214)
        Me.fraIns100.TabIndex = 0
        Me.fraIns100.TabStop = False
        Me.fraIns100.Text = "Instance 100 - Input (T->O)"
        '
        'zzzButton3
        '
        Me.zzzButton3.Location = New System.Drawing.Point(138, 264)
        Me.zzzButton3.Name = "zzzButton3"
        Me.zzzButton3.Size = New System.Drawing.Size(35, 17)
        Me.zzzButton3.TabIndex = 17
        Me.zzzButton3.Text = "Button3"
        Me.zzzButton3.UseVisualStyleBackColor = True
        Me.zzzButton3.Visible = False
        '
        'zzzzDebug
        '
        Me.zzzzDebug.Location = New System.Drawing.Point(69, 259)
        Me.zzzzDebug.Name = "zzzzDebug"
        Me.zzzzDebug.Size = New System.Drawing.Size(49, 23)
        Me.zzzzDebug.TabIndex = 16
        Me.zzzzDebug.Text = "test"
        Me.zzzzDebug.UseVisualStyleBackColor = True
        Me.zzzzDebug.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(125, 177)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(27, 12)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "DINT"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(125, 150)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 12)
        Me.Label50.TabIndex = 14
        Me.Label50.Text = "DINT"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(125, 123)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(27, 12)
        Me.Label49.TabIndex = 13
        Me.Label49.Text = "DINT"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(125, 231)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(33, 12)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "USINT"
        '
    End Sub

End Class
