Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'radQDdis
        '
        radQDdis.Size = New System.Drawing.Size(68, 19)
        radQDdis.TabIndex = 3
        radQDdis.TabStop = True
        radQDdis.Text = "Disable"
        radQDdis.UseVisualStyleBackColor = True
        '
        'radQDenb
        '
        radQDenb.AutoSize = True
        radQDenb.Location = New System.Drawing.Point(37, 19)
        radQDenb.Name = "radQDenb"
        radQDenb.Size = New System.Drawing.Size(64, 19)
        radQDenb.TabIndex = 2
        radQDenb.Text = "Enable"
        radQDenb.UseVisualStyleBackColor = True
        '
        'fraPY
        '
        fraPY.Controls.Add(Me.radPYdis)
        fraPY.Controls.Add(Me.radPYenb)
        fraPY.ForeColor = System.Drawing.SystemColors.ControlText
        fraPY.Location = New System.Drawing.Point(26, 83)
        fraPY.Name = "fraPY"
        fraPY.Size = New System.Drawing.Size(208, 51)
        fraPY.TabIndex = 27
        fraPY.TabStop = False
        fraPY.Text = "Party mode"
        '
        'radPYdis
        '
        radPYdis.AutoSize = True
        radPYdis.Checked = True
        radPYdis.Location = New System.Drawing.Point(109, 21)
        radPYdis.Name = "radPYdis"
        radPYdis.Size = New System.Drawing.Size(68, 19)
        radPYdis.TabIndex = 3
        radPYdis.TabStop = True
        radPYdis.Text = "Disable"
        radPYdis.UseVisualStyleBackColor = True
        '
        'radPYenb
        '
        radPYenb.AutoSize = True
        radPYenb.Location = New System.Drawing.Point(37, 21)
        radPYenb.Name = "radPYenb"
        radPYenb.Size = New System.Drawing.Size(64, 19)
        radPYenb.TabIndex = 2
        radPYenb.Text = "Enable"
        radPYenb.UseVisualStyleBackColor = True
        '
        'fraDG
        '
        fraDG.Controls.Add(Me.radDGdis)
        fraDG.Controls.Add(Me.radDGenb)
        fraDG.ForeColor = System.Drawing.SystemColors.ControlText
        fraDG.Location = New System.Drawing.Point(26, 225)
        fraDG.Name = "fraDG"
        fraDG.Size = New System.Drawing.Size(208, 51)
        fraDG.TabIndex = 25
        fraDG.TabStop = False
        fraDG.Text = "Global response"
        '
        'radDGdis
        '
        radDGdis.AutoSize = True
        radDGdis.Checked = True
        radDGdis.Location = New System.Drawing.Point(109, 21)
        radDGdis.Name = "radDGdis"
        radDGdis.Size = New System.Drawing.Size(68, 19)
        radDGdis.TabIndex = 1
        radDGdis.TabStop = True
        radDGdis.Text = "Disable"
        radDGdis.UseVisualStyleBackColor = True
        '
        'radDGenb
        '
        radDGenb.AutoSize = True
        radDGenb.Location = New System.Drawing.Point(37, 21)
        radDGenb.Name = "radDGenb"
        radDGenb.Size = New System.Drawing.Size(64, 19)
        radDGenb.TabIndex = 0
        radDGenb.Text = "Enable"
        radDGenb.UseVisualStyleBackColor = True
        '
        'fraCheckSum
        '
        fraCheckSum.Controls.Add(Me.radCK2)
        fraCheckSum.Controls.Add(Me.radCK1)
        fraCheckSum.Controls.Add(Me.radCKoff)
        fraCheckSum.ForeColor = System.Drawing.SystemColors.ControlText
        fraCheckSum.Location = New System.Drawing.Point(301, 154)
        fraCheckSum.Name = "fraCheckSum"
        fraCheckSum.Size = New System.Drawing.Size(312, 51)
        fraCheckSum.TabIndex = 24
        fraCheckSum.TabStop = False
        fraCheckSum.Text = "Check sum"
        '
        'radCK2
        '
        radCK2.AutoSize = True
        radCK2.Location = New System.Drawing.Point(192, 19)
        radCK2.Name = "radCK2"
        radCK2.Size = New System.Drawing.Size(65, 19)
        radCK2.TabIndex = 2
        radCK2.Text = "Mode 2"
        radCK2.UseVisualStyleBackColor = True
        '
        'radCK1
        '
        radCK1.AutoSize = True
        radCK1.Location = New System.Drawing.Point(117, 19)
        radCK1.Name = "radCK1"
        radCK1.Size = New System.Drawing.Size(65, 19)
        radCK1.TabIndex = 1
        radCK1.Text = "Mode 1"
        radCK1.UseVisualStyleBackColor = True
        '
        'radCKoff
        '
        radCKoff.AutoSize = True
        radCKoff.Checked = True
        radCKoff.Location = New System.Drawing.Point(49, 19)
        radCKoff.Name = "radCKoff"
        radCKoff.Size = New System.Drawing.Size(40, 19)
        radCKoff.TabIndex = 0
        radCKoff.TabStop = True
        radCKoff.Text = "Off"
        radCKoff.UseVisualStyleBackColor = True
        '
        'fraContC
        '
        fraContC.Controls.Add(Me.radCntCaddy)
        fraContC.Controls.Add(Me.radCntCdis)
        fraContC.Controls.Add(Me.radCntCenb)
        fraContC.ForeColor = System.Drawing.SystemColors.ControlText
        fraContC.Location = New System.Drawing.Point(301, 83)
        fraContC.Name = "fraContC"
        fraContC.Size = New System.Drawing.Size(312, 51)
        fraContC.TabIndex = 23
        fraContC.TabStop = False
        fraContC.Text = "Control-C behavior"
        '
        'radCntCaddy
        '
        radCntCaddy.AutoSize = True
        radCntCaddy.Location = New System.Drawing.Point(192, 21)
        radCntCaddy.Name = "radCntCaddy"
        radCntCaddy.Size = New System.Drawing.Size(95, 19)
        radCntCaddy.TabIndex = 2
        radCntCaddy.Text = "Addressable"
        radCntCaddy.UseVisualStyleBackColor = True
        '
        'radCntCdis
        '
        radCntCdis.AutoSize = True
        radCntCdis.Location = New System.Drawing.Point(117, 21)
        radCntCdis.Name = "radCntCdis"
        radCntCdis.Size = New System.Drawing.Size(68, 19)
        radCntCdis.TabIndex = 1
        radCntCdis.Text = "Disable"
        radCntCdis.UseVisualStyleBackColor = True
        '
        'radCntCenb
        '
        radCntCenb.AutoSize = True
        radCntCenb.Checked = True
        radCntCenb.Location = New System.Drawing.Point(49, 21)
        radCntCenb.Name = "radCntCenb"
        radCntCenb.Size = New System.Drawing.Size(64, 19)
        radCntCenb.TabIndex = 0
        radCntCenb.TabStop = True
        radCntCenb.Text = "Enable"
        radCntCenb.UseVisualStyleBackColor = True
        '
        'txtDN
        '
        txtDN.Location = New System.Drawing.Point(589, 40)
        txtDN.MaxLength = 1
        txtDN.Name = "txtDN"
        txtDN.Size = New System.Drawing.Size(27, 21)
        txtDN.TabIndex = 21
        txtDN.Text = "!"
        txtDN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(505, 43)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(81, 15)
        Label5.TabIndex = 20
        Label5.Text = "Device Name"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(23, 25)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(60, 15)
        Label1.TabIndex = 19
        Label1.Text = "Baud rate"
        '
        'tbgIO
        '
        tbgIO.BackColor = System.Drawing.SystemColors.Control
        tbgIO.Controls.Add(Me.fraAO)
        tbgIO.Controls.Add(Me.fraCM)
        tbgIO.Controls.Add(Me.Label30)
        tbgIO.Controls.Add(Me.TabConfigIO)
        tbgIO.Location = New System.Drawing.Point(4, 25)
        tbgIO.Name = "tbgIO"
        tbgIO.Size = New System.Drawing.Size(986, 325)
        tbgIO.TabIndex = 2
        tbgIO.Text = "I/O settings"
        tbgIO.ToolTipText = "Input - output"
        '
        'fraAO
        '
        fraAO.Controls.Add(Me.TabAO)
        fraAO.ForeColor = System.Drawing.SystemColors.ControlText
        fraAO.Location = New System.Drawing.Point(766, 55)
        fraAO.Name = "fraAO"
        fraAO.Size = New System.Drawing.Size(202, 209)
        fraAO.TabIndex = 35
        fraAO.TabStop = False
        fraAO.Text = "Attn. output && LED2  (****)"
        '
        'TabAO
        '
        TabAO.Controls.Add(Me.TabAObyte0)
        TabAO.Controls.Add(Me.TabAObyte1)
        TabAO.Location = New System.Drawing.Point(16, 23)
        TabAO.Name = "TabAO"
        TabAO.SelectedIndex = 0
        TabAO.Size = New System.Drawing.Size(169, 180)
        TabAO.TabIndex = 0
        '
        'TabAObyte0
        '
        TabAObyte0.BackColor = System.Drawing.SystemColors.ControlLight
        TabAObyte0.Controls.Add(Me.chkAO1)
        TabAObyte0.Controls.Add(Me.chkAO2)
        TabAObyte0.Controls.Add(Me.chkAO4)
        TabAObyte0.Controls.Add(Me.chkAO8)
        TabAObyte0.Controls.Add(Me.chkAO128)
        TabAObyte0.Controls.Add(Me.chkAO16)
        TabAObyte0.Controls.Add(Me.chkAO32)
        TabAObyte0.Controls.Add(Me.chkAO64)
        TabAObyte0.Location = New System.Drawing.Point(4, 24)
        TabAObyte0.Name = "TabAObyte0"
        TabAObyte0.Padding = New System.Windows.Forms.Padding(3)
        TabAObyte0.Size = New System.Drawing.Size(161, 152)
        TabAObyte0.TabIndex = 0
        TabAObyte0.Text = "Byte 0"
        '
        'chkAO1
        '
        chkAO1.AutoSize = True
        chkAO1.Location = New System.Drawing.Point(6, 6)
        chkAO1.Name = "chkAO1"
        chkAO1.Size = New System.Drawing.Size(76, 19)
        chkAO1.TabIndex = 0
        chkAO1.Tag = "1"
        chkAO1.Text = "Error flag"
        chkAO1.UseVisualStyleBackColor = True
        '
        'chkAO2
        '
        chkAO2.AutoSize = True
        chkAO2.Location = New System.Drawing.Point(6, 23)
        chkAO2.Name = "chkAO2"
        chkAO2.Size = New System.Drawing.Size(94, 19)
        chkAO2.TabIndex = 1
        chkAO2.Tag = "2"
        chkAO2.Text = "Locked rotor"
        chkAO2.UseVisualStyleBackColor = True
        '
        'chkAO4
        '
        chkAO4.AutoSize = True
        chkAO4.Location = New System.Drawing.Point(6, 40)
        chkAO4.Name = "chkAO4"
        chkAO4.Size = New System.Drawing.Size(80, 19)
        chkAO4.TabIndex = 2
        chkAO4.Tag = "4"
        chkAO4.Text = "Lead limit"
        chkAO4.UseVisualStyleBackColor = True
        '
        'chkAO8
        '
        chkAO8.AutoSize = True
        chkAO8.Location = New System.Drawing.Point(6, 57)
        chkAO8.Name = "chkAO8"
        chkAO8.Size = New System.Drawing.Size(73, 19)
        chkAO8.TabIndex = 3
        chkAO8.Tag = "8"
        chkAO8.Text = "Lag limit"
        chkAO8.UseVisualStyleBackColor = True
        '
        'chkAO128
        '
        chkAO128.AutoSize = True
        chkAO128.Location = New System.Drawing.Point(6, 125)
        chkAO128.Name = "chkAO128"
        chkAO128.Size = New System.Drawing.Size(53, 19)
        chkAO128.TabIndex = 7
        chkAO128.Tag = "128"
        chkAO128.Text = "Fault"
        chkAO128.UseVisualStyleBackColor = True
        '
        'chkAO16
        '
        chkAO16.AutoSize = True
        chkAO16.Location = New System.Drawing.Point(6, 74)
        chkAO16.Name = "chkAO16"
        chkAO16.Size = New System.Drawing.Size(93, 19)
        chkAO16.TabIndex = 4
        chkAO16.Tag = "16"
        chkAO16.Text = "H.M.T. active"
        chkAO16.UseVisualStyleBackColor = True
        '
        'chkAO32
        '
        chkAO32.AutoSize = True
        chkAO32.Location = New System.Drawing.Point(6, 91)
        chkAO32.Name = "chkAO32"
        chkAO32.Size = New System.Drawing.Size(120, 19)
        chkAO32.TabIndex = 5
        chkAO32.Tag = "32"
        chkAO32.Text = "Calibration active"
        chkAO32.UseVisualStyleBackColor = True
        '
        'chkAO64
        '
        chkAO64.AutoSize = True
        chkAO64.Location = New System.Drawing.Point(6, 108)
        chkAO64.Name = "chkAO64"
        chkAO64.Size = New System.Drawing.Size(85, 19)
        chkAO64.TabIndex = 6
        chkAO64.Tag = "64"
        chkAO64.Text = "Over temp."
        chkAO64.UseVisualStyleBackColor = True
        '
        'TabAObyte1
        '
        TabAObyte1.BackColor = System.Drawing.SystemColors.Control
        TabAObyte1.Controls.Add(Me.chkAO16384)
        TabAObyte1.Controls.Add(Me.chkAO8192)
        TabAObyte1.Controls.Add(Me.chkAO4096)
        TabAObyte1.Controls.Add(Me.chkAO2048)
        TabAObyte1.Controls.Add(Me.chkAO1024)
        TabAObyte1.Controls.Add(Me.chkAO512)
        TabAObyte1.Controls.Add(Me.chkAO256)
        TabAObyte1.Location = New System.Drawing.Point(4, 22)
        TabAObyte1.Name = "TabAObyte1"
        TabAObyte1.Padding = New System.Windows.Forms.Padding(3)
        TabAObyte1.Size = New System.Drawing.Size(161, 154)
        TabAObyte1.TabIndex = 1
        TabAObyte1.Text = "Byte 1"
        '
        'chkAO16384
        '
        chkAO16384.AutoSize = True
        chkAO16384.Location = New System.Drawing.Point(6, 110)
        chkAO16384.Name = "chkAO16384"
        chkAO16384.Size = New System.Drawing.Size(87, 19)
        chkAO16384.TabIndex = 14
        chkAO16384.Tag = "16384"
        chkAO16384.Text = "Moving flag"
        chkAO16384.UseVisualStyleBackColor = True
        '
        'chkAO8192
        '
        chkAO8192.AutoSize = True
        chkAO8192.Location = New System.Drawing.Point(6, 92)
        chkAO8192.Name = "chkAO8192"
        chkAO8192.Size = New System.Drawing.Size(106, 19)
        chkAO8192.TabIndex = 13
        chkAO8192.Tag = "8192"
        chkAO8192.Text = "Warning temp."
        chkAO8192.UseVisualStyleBackColor = True
        '
        'chkAO4096
        '
        chkAO4096.AutoSize = True
        chkAO4096.Location = New System.Drawing.Point(6, 74)
        chkAO4096.Name = "chkAO4096"
        chkAO4096.Size = New System.Drawing.Size(125, 19)
        chkAO4096.TabIndex = 12
        chkAO4096.Tag = "4096"
        chkAO4096.Text = "Drive enable false"
        chkAO4096.UseVisualStyleBackColor = True
        '
        'chkAO2048
        '
        chkAO2048.AutoSize = True
        chkAO2048.Location = New System.Drawing.Point(6, 57)
        chkAO2048.Name = "chkAO2048"
        chkAO2048.Size = New System.Drawing.Size(112, 19)
        chkAO2048.TabIndex = 11
        chkAO2048.Tag = "2048"
        chkAO2048.Text = "Calibration fault"
        chkAO2048.UseVisualStyleBackColor = True
        '
        'chkAO1024
        '
        chkAO1024.AutoSize = True
        chkAO1024.Location = New System.Drawing.Point(6, 40)
        chkAO1024.Name = "chkAO1024"
        chkAO1024.Size = New System.Drawing.Size(109, 19)
        chkAO1024.TabIndex = 10
        chkAO1024.Tag = "1024"
        chkAO1024.Text = "Make up  active"
        chkAO1024.UseVisualStyleBackColor = True
        '
        'chkAO512
        '
        chkAO512.AutoSize = True
        chkAO512.Location = New System.Drawing.Point(6, 23)
        chkAO512.Name = "chkAO512"
        chkAO512.Size = New System.Drawing.Size(106, 19)
        chkAO512.TabIndex = 9
        chkAO512.Tag = "512"
        chkAO512.Text = "CurRed. active"
        chkAO512.UseVisualStyleBackColor = True
        '
        'chkAO256
        '
        chkAO256.AutoSize = True
        chkAO256.Location = New System.Drawing.Point(6, 6)
        chkAO256.Name = "chkAO256"
        chkAO256.Size = New System.Drawing.Size(96, 19)
        chkAO256.TabIndex = 8
        chkAO256.Tag = "256"
        chkAO256.Text = "At zero cross"
        chkAO256.UseVisualStyleBackColor = True
        '
        'fraCM
        '
        fraCM.Controls.Add(Me.txtWT)
        fraCM.Controls.Add(Me.nupdnWT)
        fraCM.Controls.Add(Me.lblWT)
        fraCM.Controls.Add(Me.fraCI)
        fraCM.Controls.Add(Me.fraIA)
        fraCM.Controls.Add(Me.nupdnFM)
        fraCM.Controls.Add(Me.lblEA)
        fraCM.Controls.Add(Me.txtFM)
        fraCM.Controls.Add(Me.nupdnFE)
        fraCM.Controls.Add(Me.Label14)
        fraCM.Controls.Add(Me.nupdnEA)
        fraCM.Controls.Add(Me.txtCW)
        fraCM.Controls.Add(Me.nupdnCW)
        fraCM.Controls.Add(Me.lblCW)
        fraCM.Controls.Add(Me.txtEA)
        fraCM.Controls.Add(Me.lblSP)
        fraCM.Controls.Add(Me.txtFE)
        fraCM.Controls.Add(Me.nupdnSP)
        fraCM.Controls.Add(Me.txtSP)
        fraCM.Controls.Add(Me.Label13)
        fraCM.Controls.Add(Me.nupdnID)
        fraCM.Controls.Add(Me.txtID)
        fraCM.Controls.Add(Me.lblID)
        fraCM.Controls.Add(Me.lblDD)
        fraCM.Controls.Add(Me.nupdnSD)
        fraCM.Controls.Add(Me.nupdnDD)
        fraCM.Controls.Add(Me.txtSD)
        fraCM.Controls.Add(Me.nupdnCM)
        fraCM.Controls.Add(Me.txtDD)
        fraCM.Controls.Add(Me.lblSD)
        fraCM.Controls.Add(Me.txtCM)
        fraCM.Controls.Add(Me.lblCM)
        fraCM.ForeColor = System.Drawing.SystemColors.ControlText
        fraCM.Location = New System.Drawing.Point(57, 55)
        fraCM.Name = "fraCM"
        fraCM.Size = New System.Drawing.Size(703, 209)
        fraCM.TabIndex = 34
        fraCM.TabStop = False
        '
        'txtWT
        '
        txtWT.BackColor = System.Drawing.SystemColors.Window
        txtWT.Location = New System.Drawing.Point(599, 31)
        txtWT.Name = "txtWT"
        txtWT.ReadOnly = True
        txtWT.Size = New System.Drawing.Size(52, 21)
        txtWT.TabIndex = 39
        txtWT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnWT
        '
        nupdnWT.Location = New System.Drawing.Point(647, 31)
        nupdnWT.Maximum = New Decimal(New Integer() {84, 0, 0, 0})
        nupdnWT.Name = "nupdnWT"
        nupdnWT.Size = New System.Drawing.Size(18, 21)
        nupdnWT.TabIndex = 40
        nupdnWT.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'lblWT
        '
        lblWT.AutoSize = True
        lblWT.Location = New System.Drawing.Point(596, 13)
        lblWT.Name = "lblWT"
        lblWT.Size = New System.Drawing.Size(87, 15)
        lblWT.TabIndex = 38
        lblWT.Text = "Warning temp."
        '
        'fraCI
        '
        fraCI.Controls.Add(Me.chkCI2)
        fraCI.Controls.Add(Me.chkCI1)
        fraCI.ForeColor = System.Drawing.SystemColors.ControlText
        fraCI.Location = New System.Drawing.Point(494, 129)
        fraCI.Name = "fraCI"
        fraCI.Size = New System.Drawing.Size(177, 67)
        fraCI.TabIndex = 36
        fraCI.TabStop = False
        fraCI.Text = "Clock inversions"
        '
        'chkCI2
        '
        chkCI2.AccessibleName = "chkCI2"
        chkCI2.AutoSize = True
        chkCI2.Location = New System.Drawing.Point(25, 42)
        chkCI2.Name = "chkCI2"
        chkCI2.Size = New System.Drawing.Size(116, 19)
        chkCI2.TabIndex = 1
        chkCI2.Tag = "2"
        chkCI2.Text = "Invert clock input"
        chkCI2.UseVisualStyleBackColor = True
        '
        'chkCI1
        '
        chkCI1.AccessibleName = "chkCI1"
        chkCI1.AutoSize = True
        chkCI1.Location = New System.Drawing.Point(25, 21)
        chkCI1.Name = "chkCI1"
        chkCI1.Size = New System.Drawing.Size(135, 19)
        chkCI1.TabIndex = 0
        chkCI1.Tag = "1"
        chkCI1.Text = "Invert direction input"
        chkCI1.UseVisualStyleBackColor = True
        '
        'fraIA
        '
        fraIA.Controls.Add(Me.chkIA)
        fraIA.ForeColor = System.Drawing.SystemColors.ControlText
        fraIA.Location = New System.Drawing.Point(494, 68)
        fraIA.Name = "fraIA"
        fraIA.Size = New System.Drawing.Size(177, 46)
        fraIA.TabIndex = 37
        fraIA.TabStop = False
        fraIA.Text = "Attention out"
        '
        'chkIA
        '
        chkIA.AutoSize = True
        chkIA.Location = New System.Drawing.Point(25, 17)
        chkIA.Name = "chkIA"
        chkIA.Size = New System.Drawing.Size(125, 19)
        chkIA.TabIndex = 0
        chkIA.Tag = "1"
        chkIA.Text = "Invert attention out"
        chkIA.UseVisualStyleBackColor = True
        '
        'nupdnFM
        '
        nupdnFM.Location = New System.Drawing.Point(426, 163)
        nupdnFM.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        nupdnFM.Name = "nupdnFM"
        nupdnFM.Size = New System.Drawing.Size(18, 21)
        nupdnFM.TabIndex = 3
        nupdnFM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblEA
        '
        lblEA.AutoSize = True
        lblEA.Location = New System.Drawing.Point(20, 13)
        lblEA.Name = "lblEA"
        lblEA.Size = New System.Drawing.Size(80, 15)
        lblEA.TabIndex = 20
        lblEA.Text = "Enable active"
        '
        'txtFM
        '
        txtFM.BackColor = System.Drawing.SystemColors.Window
        txtFM.Location = New System.Drawing.Point(289, 163)
        txtFM.Name = "txtFM"
        txtFM.ReadOnly = True
        txtFM.Size = New System.Drawing.Size(138, 21)
        txtFM.TabIndex = 2
        '
        'nupdnFE
        '
        nupdnFE.Location = New System.Drawing.Point(337, 119)
        nupdnFE.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nupdnFE.Name = "nupdnFE"
        nupdnFE.Size = New System.Drawing.Size(18, 21)
        nupdnFE.TabIndex = 2
        nupdnFE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(286, 144)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(99, 15)
        Label14.TabIndex = 0
        Label14.Text = "Motion input filter"
        '
        'nupdnEA
        '
        nupdnEA.Location = New System.Drawing.Point(71, 32)
        nupdnEA.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdnEA.Name = "nupdnEA"
        nupdnEA.Size = New System.Drawing.Size(18, 21)
        nupdnEA.TabIndex = 19
        nupdnEA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCW
        '
        txtCW.BackColor = System.Drawing.SystemColors.Window
        txtCW.Location = New System.Drawing.Point(494, 31)
        txtCW.Name = "txtCW"
        txtCW.ReadOnly = True
        txtCW.Size = New System.Drawing.Size(52, 21)
        txtCW.TabIndex = 3
        txtCW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnCW
        '
        nupdnCW.Location = New System.Drawing.Point(542, 31)
        nupdnCW.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nupdnCW.Name = "nupdnCW"
        nupdnCW.Size = New System.Drawing.Size(18, 21)
        nupdnCW.TabIndex = 5
        nupdnCW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCW
        '
        lblCW.AutoSize = True
        lblCW.Location = New System.Drawing.Point(491, 13)
        lblCW.Name = "lblCW"
        lblCW.Size = New System.Drawing.Size(70, 15)
        lblCW.TabIndex = 1
        lblCW.Text = "Clock width"
        '
        'txtEA
        '
        txtEA.BackColor = System.Drawing.SystemColors.Window
        txtEA.Location = New System.Drawing.Point(23, 32)
        txtEA.Name = "txtEA"
        txtEA.ReadOnly = True
        txtEA.Size = New System.Drawing.Size(52, 21)
        txtEA.TabIndex = 18
        txtEA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSP
        '
        lblSP.AutoSize = True
        lblSP.Location = New System.Drawing.Point(21, 57)
        lblSP.Name = "lblSP"
        lblSP.Size = New System.Drawing.Size(131, 15)
        lblSP.TabIndex = 17
        lblSP.Text = "Start/stop state polarity"
        '
        'txtFE
        '
        txtFE.BackColor = System.Drawing.SystemColors.Window
        txtFE.Location = New System.Drawing.Point(289, 119)
        txtFE.Name = "txtFE"
        txtFE.ReadOnly = True
        txtFE.Size = New System.Drawing.Size(52, 21)
        txtFE.TabIndex = 1
        txtFE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnSP
        '
        nupdnSP.Location = New System.Drawing.Point(71, 73)
        nupdnSP.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdnSP.Name = "nupdnSP"
        nupdnSP.Size = New System.Drawing.Size(18, 21)
        nupdnSP.TabIndex = 16
        nupdnSP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSP
        '
        txtSP.BackColor = System.Drawing.SystemColors.Window
        txtSP.Location = New System.Drawing.Point(23, 73)
        txtSP.Name = "txtSP"
        txtSP.ReadOnly = True
        txtSP.Size = New System.Drawing.Size(52, 21)
        txtSP.TabIndex = 15
        txtSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(286, 102)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(95, 15)
        Label13.TabIndex = 0
        Label13.Text = "Enable line filter"
        '
        'nupdnID
        '
        nupdnID.Location = New System.Drawing.Point(72, 119)
        nupdnID.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdnID.Name = "nupdnID"
        nupdnID.Size = New System.Drawing.Size(18, 21)
        nupdnID.TabIndex = 11
        nupdnID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtID
        '
        txtID.BackColor = System.Drawing.SystemColors.Window
        txtID.Location = New System.Drawing.Point(24, 119)
        txtID.Name = "txtID"
        txtID.ReadOnly = True
        txtID.Size = New System.Drawing.Size(52, 21)
        txtID.TabIndex = 10
        txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblID
        '
        lblID.AutoSize = True
        lblID.Location = New System.Drawing.Point(21, 102)
        lblID.Name = "lblID"
        lblID.Size = New System.Drawing.Size(86, 15)
        lblID.TabIndex = 9
        lblID.Text = "Invert direction"
        '
        'lblDD
        '
        lblDD.AutoSize = True
        lblDD.Location = New System.Drawing.Point(286, 13)
        lblDD.Name = "lblDD"
        lblDD.Size = New System.Drawing.Size(105, 15)
        lblDD.TabIndex = 8
        lblDD.Text = "Direction line filter"
        '
        'nupdnSD
        '
        nupdnSD.Location = New System.Drawing.Point(337, 73)
        nupdnSD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nupdnSD.Name = "nupdnSD"
        nupdnSD.Size = New System.Drawing.Size(18, 21)
        nupdnSD.TabIndex = 6
        nupdnSD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnDD
        '
        nupdnDD.Location = New System.Drawing.Point(337, 32)
        nupdnDD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nupdnDD.Name = "nupdnDD"
        nupdnDD.Size = New System.Drawing.Size(18, 21)
        nupdnDD.TabIndex = 7
        nupdnDD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSD
        '
        txtSD.BackColor = System.Drawing.SystemColors.Window
        txtSD.Location = New System.Drawing.Point(289, 73)
        txtSD.Name = "txtSD"
        txtSD.ReadOnly = True
        txtSD.Size = New System.Drawing.Size(51, 21)
        txtSD.TabIndex = 5
        txtSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnCM
        '
        nupdnCM.Location = New System.Drawing.Point(135, 163)
        nupdnCM.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        nupdnCM.Name = "nupdnCM"
        nupdnCM.Size = New System.Drawing.Size(18, 21)
        nupdnCM.TabIndex = 4
        nupdnCM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtDD
        '
        txtDD.BackColor = System.Drawing.SystemColors.Window
        txtDD.Location = New System.Drawing.Point(289, 32)
        txtDD.Name = "txtDD"
        txtDD.ReadOnly = True
        txtDD.Size = New System.Drawing.Size(52, 21)
        txtDD.TabIndex = 6
        txtDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSD
        '
        lblSD.AutoSize = True
        lblSD.Location = New System.Drawing.Point(286, 57)
        lblSD.Name = "lblSD"
        lblSD.Size = New System.Drawing.Size(108, 15)
        lblSD.TabIndex = 0
        lblSD.Text = "Start/stop line filter"
        '
        'txtCM
        '
        txtCM.BackColor = System.Drawing.SystemColors.Window
        txtCM.Location = New System.Drawing.Point(24, 163)
        txtCM.Name = "txtCM"
        txtCM.ReadOnly = True
        txtCM.Size = New System.Drawing.Size(114, 21)
        txtCM.TabIndex = 2
        txtCM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCM
        '
        lblCM.AutoSize = True
        lblCM.Location = New System.Drawing.Point(21, 144)
        lblCM.Name = "lblCM"
        lblCM.Size = New System.Drawing.Size(73, 15)
        lblCM.TabIndex = 0
        lblCM.Text = "Clock mode"
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.Location = New System.Drawing.Point(884, 302)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(96, 13)
        Label30.TabIndex = 31
        Label30.Text = "User I/O States"
        Label30.Visible = False
        '
        'TabConfigIO
        '
        TabConfigIO.Controls.Add(Me.tpgInputs)
        TabConfigIO.Controls.Add(Me.tpgOutputs)
        TabConfigIO.Enabled = False
        TabConfigIO.Location = New System.Drawing.Point(793, 194)
        TabConfigIO.Name = "TabConfigIO"
        TabConfigIO.SelectedIndex = 0
        TabConfigIO.Size = New System.Drawing.Size(193, 105)
        TabConfigIO.TabIndex = 30
        TabConfigIO.Visible = False
        '
        'tpgInputs
        '
        tpgInputs.BackColor = System.Drawing.SystemColors.ControlLight
        tpgInputs.Controls.Add(Me.txtI6)
        tpgInputs.Controls.Add(Me.Label46)
        tpgInputs.Controls.Add(Me.txtI5)
        tpgInputs.Controls.Add(Me.Label45)
        tpgInputs.Controls.Add(Me.txtI4)
        tpgInputs.Controls.Add(Me.Label44)
        tpgInputs.Controls.Add(Me.txtI3)
        tpgInputs.Controls.Add(Me.Label33)
        tpgInputs.Controls.Add(Me.txtI2)
        tpgInputs.Controls.Add(Me.Label32)
        tpgInputs.Controls.Add(Me.txtI1)
        tpgInputs.Controls.Add(Me.Label11)
        tpgInputs.Location = New System.Drawing.Point(4, 24)
        tpgInputs.Name = "tpgInputs"
        tpgInputs.Padding = New System.Windows.Forms.Padding(3)
        tpgInputs.Size = New System.Drawing.Size(185, 77)
        tpgInputs.TabIndex = 0
        tpgInputs.Text = "Drive Inputs"
        tpgInputs.UseVisualStyleBackColor = True
        '
        'txtI6
        '
        txtI6.BackColor = System.Drawing.SystemColors.Window
        txtI6.Location = New System.Drawing.Point(145, 48)
        txtI6.Name = "txtI6"
        txtI6.ReadOnly = True
        txtI6.Size = New System.Drawing.Size(26, 21)
        txtI6.TabIndex = 11
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(96, 51)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(54, 15)
        Label46.TabIndex = 10
        Label46.Text = "Int Temp"
        '
        'txtI5
        '
        txtI5.BackColor = System.Drawing.SystemColors.Window
        txtI5.Location = New System.Drawing.Point(145, 31)
        txtI5.Name = "txtI5"
        txtI5.ReadOnly = True
        txtI5.Size = New System.Drawing.Size(26, 21)
        txtI5.TabIndex = 9
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Location = New System.Drawing.Point(96, 34)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(49, 15)
        Label45.TabIndex = 8
        Label45.Text = "Ana Pol"
        '
        'txtI4
        '
        txtI4.BackColor = System.Drawing.SystemColors.Window
        txtI4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtI4.Location = New System.Drawing.Point(145, 14)
        txtI4.Name = "txtI4"
        txtI4.ReadOnly = True
        txtI4.Size = New System.Drawing.Size(26, 18)
        txtI4.TabIndex = 7
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(96, 17)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(45, 15)
        Label44.TabIndex = 6
        Label44.Text = "Analog"
        '
        'txtI3
        '
        txtI3.BackColor = System.Drawing.SystemColors.Window
        txtI3.Location = New System.Drawing.Point(64, 48)
        txtI3.Name = "txtI3"
        txtI3.ReadOnly = True
        txtI3.Size = New System.Drawing.Size(26, 21)
        txtI3.TabIndex = 5
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Location = New System.Drawing.Point(15, 51)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(46, 15)
        Label33.TabIndex = 4
        Label33.Text = "Enable"
        '
        'txtI2
        '
        txtI2.BackColor = System.Drawing.SystemColors.Window
        txtI2.Location = New System.Drawing.Point(64, 31)
        txtI2.Name = "txtI2"
        txtI2.ReadOnly = True
        txtI2.Size = New System.Drawing.Size(26, 21)
        txtI2.TabIndex = 3
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(15, 34)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(23, 15)
        Label32.TabIndex = 2
        Label32.Text = "Dir"
        '
        'txtI1
        '
        txtI1.BackColor = System.Drawing.SystemColors.Window
        txtI1.Location = New System.Drawing.Point(64, 14)
        txtI1.Name = "txtI1"
        txtI1.ReadOnly = True
        txtI1.Size = New System.Drawing.Size(26, 21)
        txtI1.TabIndex = 1
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(15, 17)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(32, 15)
        Label11.TabIndex = 0
        Label11.Text = "Step"
        '
        'tpgOutputs
        '
        tpgOutputs.BackColor = System.Drawing.SystemColors.ControlLight
        tpgOutputs.Controls.Add(Me.txtO2)
        tpgOutputs.Controls.Add(Me.Label67)
        tpgOutputs.Controls.Add(Me.txtO1)
        tpgOutputs.Controls.Add(Me.Label68)
        tpgOutputs.Location = New System.Drawing.Point(4, 22)
        tpgOutputs.Name = "tpgOutputs"
        tpgOutputs.Padding = New System.Windows.Forms.Padding(3)
        tpgOutputs.Size = New System.Drawing.Size(185, 79)
        tpgOutputs.TabIndex = 1
        tpgOutputs.Text = "Drive Outputs"
        tpgOutputs.UseVisualStyleBackColor = True
        '
        'txtO2
        '
        txtO2.BackColor = System.Drawing.SystemColors.Window
        txtO2.Location = New System.Drawing.Point(60, 41)
        txtO2.MaxLength = 1
        txtO2.Name = "txtO2"
        txtO2.Size = New System.Drawing.Size(26, 21)
        txtO2.TabIndex = 31
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Location = New System.Drawing.Point(11, 44)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(46, 15)
        Label67.TabIndex = 30
        Label67.Text = "En 10V"
        '
        'txtO1
        '
        txtO1.BackColor = System.Drawing.SystemColors.Window
        txtO1.Location = New System.Drawing.Point(60, 24)
        txtO1.MaxLength = 1
        txtO1.Name = "txtO1"
        txtO1.Size = New System.Drawing.Size(26, 21)
        txtO1.TabIndex = 29
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Location = New System.Drawing.Point(11, 27)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(37, 15)
        Label68.TabIndex = 28
        Label68.Text = "Atten."
        '
        'tbgMotion
        '
        tbgMotion.BackColor = System.Drawing.SystemColors.Control
        tbgMotion.Controls.Add(Me.TabMotion)
        tbgMotion.Location = New System.Drawing.Point(4, 25)
        tbgMotion.Name = "tbgMotion"
        tbgMotion.Size = New System.Drawing.Size(986, 325)
        tbgMotion.TabIndex = 3
        tbgMotion.Text = "Motion settings"
        tbgMotion.ToolTipText = "Motion configuration"
        '
        'TabMotion
        '
        TabMotion.Controls.Add(Me.tpgMotion1)
        TabMotion.Controls.Add(Me.tpgMotion2)
        TabMotion.Controls.Add(Me.tpgMotion3)
        TabMotion.Location = New System.Drawing.Point(16, 25)
        TabMotion.Name = "TabMotion"
        TabMotion.SelectedIndex = 0
        TabMotion.Size = New System.Drawing.Size(763, 278)
        TabMotion.TabIndex = 1
        '
        'tpgMotion1
        '
        tpgMotion1.BackColor = System.Drawing.SystemColors.ControlLight
        tpgMotion1.Controls.Add(Me.fraHCDT)
        tpgMotion1.Controls.Add(Me.fraDE)
        tpgMotion1.Controls.Add(Me.fraRCHC)
        tpgMotion1.Location = New System.Drawing.Point(4, 24)
        tpgMotion1.Name = "tpgMotion1"
        tpgMotion1.Padding = New System.Windows.Forms.Padding(3)
        tpgMotion1.Size = New System.Drawing.Size(755, 250)
        tpgMotion1.TabIndex = 0
        tpgMotion1.Text = "Motion"
        '
        'fraHCDT
        '
        fraHCDT.Controls.Add(Me.txtC2)
        fraHCDT.Controls.Add(Me.txtC1)
        fraHCDT.Controls.Add(Me.lblC2)
        fraHCDT.Controls.Add(Me.lblC1)
        fraHCDT.Controls.Add(Me.nupdnMT)
        fraHCDT.Controls.Add(Me.txtMT)
        fraHCDT.Controls.Add(Me.lblMT)
        fraHCDT.Controls.Add(Me.nupdnHT)
        fraHCDT.Controls.Add(Me.txtHT)
        fraHCDT.Controls.Add(Me.lblHT)
        fraHCDT.ForeColor = System.Drawing.SystemColors.ControlText
        fraHCDT.Location = New System.Drawing.Point(298, 11)
        fraHCDT.Name = "fraHCDT"
        fraHCDT.Size = New System.Drawing.Size(236, 219)
        fraHCDT.TabIndex = 5
        fraHCDT.TabStop = False
        '
        'txtC2
        '
        txtC2.BackColor = System.Drawing.SystemColors.Window
        txtC2.Location = New System.Drawing.Point(49, 180)
        txtC2.Name = "txtC2"
        txtC2.Size = New System.Drawing.Size(145, 21)
        txtC2.TabIndex = 11
        txtC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC1
        '
        txtC1.BackColor = System.Drawing.SystemColors.Window
        txtC1.Location = New System.Drawing.Point(49, 137)
        txtC1.Name = "txtC1"
        txtC1.Size = New System.Drawing.Size(145, 21)
        txtC1.TabIndex = 10
        txtC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC2
        '
        lblC2.AutoSize = True
        lblC2.Location = New System.Drawing.Point(46, 161)
        lblC2.Name = "lblC2"
        lblC2.Size = New System.Drawing.Size(93, 15)
        lblC2.TabIndex = 9
        lblC2.Text = "Encoder counts"
        '
        'lblC1
        '
        lblC1.AutoSize = True
        lblC1.Location = New System.Drawing.Point(46, 118)
        lblC1.Name = "lblC1"
        lblC1.Size = New System.Drawing.Size(77, 15)
        lblC1.TabIndex = 8
        lblC1.Text = "Motor counts"
        '
        'nupdnMT
        '
        nupdnMT.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        nupdnMT.Location = New System.Drawing.Point(125, 87)
        nupdnMT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        nupdnMT.Name = "nupdnMT"
        nupdnMT.Size = New System.Drawing.Size(19, 21)
        nupdnMT.TabIndex = 7
        nupdnMT.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMT
        '
        txtMT.Location = New System.Drawing.Point(49, 87)
        txtMT.Name = "txtMT"
        txtMT.Size = New System.Drawing.Size(79, 21)
        txtMT.TabIndex = 6
        txtMT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMT
        '
        lblMT.AutoSize = True
        lblMT.Location = New System.Drawing.Point(46, 66)
        lblMT.Name = "lblMT"
        lblMT.Size = New System.Drawing.Size(139, 15)
        lblMT.TabIndex = 5
        lblMT.Text = "Motor settling delay time"
        '
        'nupdnHT
        '
        nupdnHT.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        nupdnHT.Location = New System.Drawing.Point(125, 37)
        nupdnHT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        nupdnHT.Name = "nupdnHT"
        nupdnHT.Size = New System.Drawing.Size(19, 21)
        nupdnHT.TabIndex = 4
        nupdnHT.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHT
        '
        txtHT.Location = New System.Drawing.Point(49, 37)
        txtHT.Name = "txtHT"
        txtHT.Size = New System.Drawing.Size(79, 21)
        txtHT.TabIndex = 3
        txtHT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHT
        '
        lblHT.AutoSize = True
        lblHT.Location = New System.Drawing.Point(46, 18)
        lblHT.Name = "lblHT"
        lblHT.Size = New System.Drawing.Size(133, 15)
        lblHT.TabIndex = 2
        lblHT.Text = "Hold current delay time"
        '
        'fraDE
        '
        fraDE.Controls.Add(Me.Label8)
        fraDE.Controls.Add(Me.radDEdis)
        fraDE.Controls.Add(Me.radDEenb)
        fraDE.Controls.Add(Me.txtDE)
        fraDE.ForeColor = System.Drawing.SystemColors.ControlText
        fraDE.Location = New System.Drawing.Point(14, 11)
        fraDE.Name = "fraDE"
        fraDE.Size = New System.Drawing.Size(269, 219)
    End Sub
End Class
