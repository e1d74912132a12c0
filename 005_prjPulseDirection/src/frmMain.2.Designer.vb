Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.nupdnHCb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHCb
        '
        Me.txtHCb.BackColor = System.Drawing.SystemColors.Window
        Me.txtHCb.Location = New System.Drawing.Point(30, 169)
        Me.txtHCb.Name = "txtHCb"
        Me.txtHCb.ReadOnly = True
        Me.txtHCb.Size = New System.Drawing.Size(50, 21)
        Me.txtHCb.TabIndex = 20
        Me.txtHCb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnRCb
        '
        Me.nupdnRCb.Location = New System.Drawing.Point(79, 109)
        Me.nupdnRCb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnRCb.Name = "nupdnRCb"
        Me.nupdnRCb.Size = New System.Drawing.Size(16, 21)
        Me.nupdnRCb.TabIndex = 19
        Me.nupdnRCb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtRCb
        '
        Me.txtRCb.BackColor = System.Drawing.SystemColors.Window
        Me.txtRCb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtRCb.Location = New System.Drawing.Point(30, 109)
        Me.txtRCb.Name = "txtRCb"
        Me.txtRCb.ReadOnly = True
        Me.txtRCb.Size = New System.Drawing.Size(50, 21)
        Me.txtRCb.TabIndex = 18
        Me.txtRCb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEAb
        '
        Me.lblEAb.AutoSize = True
        Me.lblEAb.Location = New System.Drawing.Point(266, 147)
        Me.lblEAb.Name = "lblEAb"
        Me.lblEAb.Size = New System.Drawing.Size(143, 15)
        Me.lblEAb.TabIndex = 13
        Me.lblEAb.Text = "Enable input active when"
        '
        'lblFMb
        '
        Me.lblFMb.AutoSize = True
        Me.lblFMb.Location = New System.Drawing.Point(266, 87)
        Me.lblFMb.Name = "lblFMb"
        Me.lblFMb.Size = New System.Drawing.Size(99, 15)
        Me.lblFMb.TabIndex = 11
        Me.lblFMb.Text = "Motion input filter"
        '
        'lblCMb
        '
        Me.lblCMb.AutoSize = True
        Me.lblCMb.Location = New System.Drawing.Point(266, 28)
        Me.lblCMb.Name = "lblCMb"
        Me.lblCMb.Size = New System.Drawing.Size(73, 15)
        Me.lblCMb.TabIndex = 9
        Me.lblCMb.Text = "Clock mode"
        '
        'lblHTb
        '
        Me.lblHTb.AutoSize = True
        Me.lblHTb.Location = New System.Drawing.Point(27, 209)
        Me.lblHTb.Name = "lblHTb"
        Me.lblHTb.Size = New System.Drawing.Size(136, 15)
        Me.lblHTb.TabIndex = 7
        Me.lblHTb.Text = "Hold current delay (mS)"
        '
        'lblHCb
        '
        Me.lblHCb.AutoSize = True
        Me.lblHCb.Location = New System.Drawing.Point(27, 147)
        Me.lblHCb.Name = "lblHCb"
        Me.lblHCb.Size = New System.Drawing.Size(74, 15)
        Me.lblHCb.TabIndex = 5
        Me.lblHCb.Text = "Hold current"
        '
        'lblRCb
        '
        Me.lblRCb.AutoSize = True
        Me.lblRCb.Location = New System.Drawing.Point(27, 87)
        Me.lblRCb.Name = "lblRCb"
        Me.lblRCb.Size = New System.Drawing.Size(71, 15)
        Me.lblRCb.TabIndex = 3
        Me.lblRCb.Text = "Run current"
        '
        'lblMSELb
        '
        Me.lblMSELb.AutoSize = True
        Me.lblMSELb.Location = New System.Drawing.Point(27, 28)
        Me.lblMSELb.Name = "lblMSELb"
        Me.lblMSELb.Size = New System.Drawing.Size(118, 15)
        Me.lblMSELb.TabIndex = 1
        Me.lblMSELb.Text = "Microstep resolution"
        '
        'ssbProgBar
        '
        Me.ssbProgBar.Location = New System.Drawing.Point(687, 507)
        Me.ssbProgBar.Name = "ssbProgBar"
        Me.ssbProgBar.Size = New System.Drawing.Size(314, 10)
        Me.ssbProgBar.TabIndex = 32
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tbgAccuStep)
        Me.tabMain.Controls.Add(Me.tbgComm)
        Me.tabMain.Controls.Add(Me.tbgIO)
        Me.tabMain.Controls.Add(Me.tbgMotion)
        Me.tabMain.Controls.Add(Me.tbgDeviceID)
        Me.tabMain.Controls.Add(Me.tbgFactory)
        Me.tabMain.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tabMain.ItemSize = New System.Drawing.Size(99, 21)
        Me.tabMain.Location = New System.Drawing.Point(12, 139)
        Me.tabMain.Multiline = True
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.ShowToolTips = True
        Me.tabMain.Size = New System.Drawing.Size(994, 354)
        Me.tabMain.TabIndex = 31
        '
        'tbgAccuStep
        '
        Me.tbgAccuStep.BackColor = System.Drawing.SystemColors.Control
        Me.tbgAccuStep.Controls.Add(Me.TabAccuStep)
        Me.tbgAccuStep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbgAccuStep.Location = New System.Drawing.Point(4, 25)
        Me.tbgAccuStep.Name = "tbgAccuStep"
        Me.tbgAccuStep.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgAccuStep.Size = New System.Drawing.Size(986, 325)
        Me.tbgAccuStep.TabIndex = 0
        Me.tbgAccuStep.Text = "Hybrid settings"
        Me.tbgAccuStep.ToolTipText = "HMT configurtion"
        '
        'TabAccuStep
        '
        Me.TabAccuStep.Controls.Add(Me.TabAccuSETUP)
        Me.TabAccuStep.Controls.Add(Me.TabAccuOperation)
        Me.TabAccuStep.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.TabAccuStep.Location = New System.Drawing.Point(16, 18)
        Me.TabAccuStep.Name = "TabAccuStep"
        Me.TabAccuStep.SelectedIndex = 0
        Me.TabAccuStep.Size = New System.Drawing.Size(946, 287)
        Me.TabAccuStep.TabIndex = 2
        '
        'TabAccuSETUP
        '
        Me.TabAccuSETUP.BackColor = System.Drawing.SystemColors.Control
        Me.TabAccuSETUP.Controls.Add(Me.fraST)
        Me.TabAccuSETUP.Controls.Add(Me.fraCAL)
        Me.TabAccuSETUP.Controls.Add(Me.fraHMT)
        Me.TabAccuSETUP.Location = New System.Drawing.Point(4, 24)
        Me.TabAccuSETUP.Name = "TabAccuSETUP"
        Me.TabAccuSETUP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAccuSETUP.Size = New System.Drawing.Size(938, 259)
        Me.TabAccuSETUP.TabIndex = 0
        Me.TabAccuSETUP.Text = "Setup / Status"
        '
        'fraST
        '
        Me.fraST.Controls.Add(Me.Label34)
        Me.fraST.Controls.Add(Me.chkST128)
        Me.fraST.Controls.Add(Me.chkST64)
        Me.fraST.Controls.Add(Me.chkST32)
        Me.fraST.Controls.Add(Me.chkST16)
        Me.fraST.Controls.Add(Me.chkST8)
        Me.fraST.Controls.Add(Me.chkST4)
        Me.fraST.Controls.Add(Me.chkST2)
        Me.fraST.Controls.Add(Me.chkST1)
        Me.fraST.Controls.Add(Me.txtST)
        Me.fraST.Controls.Add(Me.Label24)
        Me.fraST.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fraST.Location = New System.Drawing.Point(271, 15)
        Me.fraST.Name = "fraST"
        Me.fraST.Size = New System.Drawing.Size(438, 229)
        Me.fraST.TabIndex = 42
        Me.fraST.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial Narrow", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label34.Location = New System.Drawing.Point(108, 43)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 15)
        Me.Label34.TabIndex = 52
        Me.Label34.Text = "Read Only"
        '
        'chkST128
        '
        Me.chkST128.AutoCheck = False
        Me.chkST128.AutoSize = True
        Me.chkST128.Location = New System.Drawing.Point(76, 185)
        Me.chkST128.Name = "chkST128"
        Me.chkST128.Size = New System.Drawing.Size(137, 19)
        Me.chkST128.TabIndex = 51
        Me.chkST128.Tag = "128"
        Me.chkST128.Text = "Calibration Finished"
        Me.chkST128.UseVisualStyleBackColor = True
        '
        'chkST64
        '
        Me.chkST64.AutoCheck = False
        Me.chkST64.AutoSize = True
        Me.chkST64.Location = New System.Drawing.Point(76, 167)
        Me.chkST64.Name = "chkST64"
        Me.chkST64.Size = New System.Drawing.Size(155, 19)
        Me.chkST64.TabIndex = 50
        Me.chkST64.Tag = "64"
        Me.chkST64.Text = "Encoder Resolution OK"
        Me.chkST64.UseVisualStyleBackColor = True
        '
        'chkST32
        '
        Me.chkST32.AutoCheck = False
        Me.chkST32.AutoSize = True
        Me.chkST32.Location = New System.Drawing.Point(76, 149)
        Me.chkST32.Name = "chkST32"
        Me.chkST32.Size = New System.Drawing.Size(144, 19)
        Me.chkST32.TabIndex = 49
        Me.chkST32.Tag = "32"
        Me.chkST32.Text = "Encoder Direction OK"
        Me.chkST32.UseVisualStyleBackColor = True
        '
        'chkST16
        '
        Me.chkST16.AutoCheck = False
        Me.chkST16.AutoSize = True
        Me.chkST16.Location = New System.Drawing.Point(76, 131)
        Me.chkST16.Name = "chkST16"
        Me.chkST16.Size = New System.Drawing.Size(92, 19)
        Me.chkST16.TabIndex = 48
        Me.chkST16.Tag = "16"
        Me.chkST16.Text = "H.M.T. Active"
        Me.chkST16.UseVisualStyleBackColor = True
        '
        'chkST8
        '
        Me.chkST8.AutoCheck = False
        Me.chkST8.AutoSize = True
        Me.chkST8.Location = New System.Drawing.Point(76, 113)
        Me.chkST8.Name = "chkST8"
        Me.chkST8.Size = New System.Drawing.Size(152, 19)
        Me.chkST8.TabIndex = 47
        Me.chkST8.Tag = "8"
        Me.chkST8.Text = "Locked Rotor Time Out"
        Me.chkST8.UseVisualStyleBackColor = True
        '
        'chkST4
        '
        Me.chkST4.AutoCheck = False
        Me.chkST4.AutoSize = True
        Me.chkST4.Location = New System.Drawing.Point(76, 95)
        Me.chkST4.Name = "chkST4"
        Me.chkST4.Size = New System.Drawing.Size(217, 19)
        Me.chkST4.TabIndex = 46
        Me.chkST4.Tag = "4"
        Me.chkST4.Text = "Position Error Counter at Maximum"
        Me.chkST4.UseVisualStyleBackColor = True
        '
        'chkST2
        '
        Me.chkST2.AutoCheck = False
        Me.chkST2.AutoSize = True
        Me.chkST2.Location = New System.Drawing.Point(76, 77)
        Me.chkST2.Name = "chkST2"
        Me.chkST2.Size = New System.Drawing.Size(172, 19)
        Me.chkST2.TabIndex = 45
        Me.chkST2.Tag = "2"
        Me.chkST2.Text = "Position Error >= Lag Limit"
        Me.chkST2.UseVisualStyleBackColor = True
        '
        'chkST1
        '
        Me.chkST1.AutoCheck = False
        Me.chkST1.AutoSize = True
        Me.chkST1.Location = New System.Drawing.Point(76, 59)
        Me.chkST1.Name = "chkST1"
        Me.chkST1.Size = New System.Drawing.Size(179, 19)
        Me.chkST1.TabIndex = 44
        Me.chkST1.Tag = "1"
        Me.chkST1.Text = "Position Error >= Lead Limit"
        Me.chkST1.UseVisualStyleBackColor = True
        '
        'txtST
        '
        Me.txtST.BackColor = System.Drawing.SystemColors.Window
        Me.txtST.Location = New System.Drawing.Point(326, 18)
        Me.txtST.Name = "txtST"
        Me.txtST.ReadOnly = True
        Me.txtST.Size = New System.Drawing.Size(73, 21)
        Me.txtST.TabIndex = 43
        Me.txtST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(46, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(210, 15)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Hybrid Motion Technology Status (ST)"
        '
        'fraCAL
        '
        Me.fraCAL.Controls.Add(Me.cmdSC0)
        Me.fraCAL.Controls.Add(Me.Label16)
        Me.fraCAL.Controls.Add(Me.txtCA2)
        Me.fraCAL.Controls.Add(Me.nupdnCA2)
        Me.fraCAL.Controls.Add(Me.Label21)
        Me.fraCAL.Controls.Add(Me.txtCA)
        Me.fraCAL.Controls.Add(Me.nupdnCT)
        Me.fraCAL.Controls.Add(Me.nupdnCA)
        Me.fraCAL.Controls.Add(Me.txtCT)
        Me.fraCAL.Controls.Add(Me.Label22)
        Me.fraCAL.Controls.Add(Me.Label23)
        Me.fraCAL.Controls.Add(Me.txtCC)
        Me.fraCAL.Controls.Add(Me.nupdnCC)
        Me.fraCAL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCAL.Location = New System.Drawing.Point(819, 217)
        Me.fraCAL.Name = "fraCAL"
        Me.fraCAL.Size = New System.Drawing.Size(108, 27)
        Me.fraCAL.TabIndex = 30
        Me.fraCAL.TabStop = False
        Me.fraCAL.Text = "Calibration"
        Me.fraCAL.Visible = False
        '
        'cmdSC0
        '
        Me.cmdSC0.Location = New System.Drawing.Point(22, 187)
        Me.cmdSC0.Name = "cmdSC0"
        Me.cmdSC0.Size = New System.Drawing.Size(155, 27)
        Me.cmdSC0.TabIndex = 29
        Me.cmdSC0.Text = "Start Calibration"
        Me.cmdSC0.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(82, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(8, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = ","
        '
        'txtCA2
        '
        Me.txtCA2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCA2.Location = New System.Drawing.Point(92, 49)
        Me.txtCA2.Name = "txtCA2"
        Me.txtCA2.ReadOnly = True
        Me.txtCA2.Size = New System.Drawing.Size(23, 21)
        Me.txtCA2.TabIndex = 24
        Me.txtCA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnCA2
        '
        Me.nupdnCA2.Location = New System.Drawing.Point(115, 49)
        Me.nupdnCA2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCA2.Name = "nupdnCA2"
        Me.nupdnCA2.Size = New System.Drawing.Size(15, 21)
        Me.nupdnCA2.TabIndex = 25
        Me.nupdnCA2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(41, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, 15)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Calibration mode"
        '
        'txtCA
        '
        Me.txtCA.BackColor = System.Drawing.SystemColors.Window
        Me.txtCA.Location = New System.Drawing.Point(40, 49)
        Me.txtCA.Name = "txtCA"
        Me.txtCA.ReadOnly = True
        Me.txtCA.Size = New System.Drawing.Size(26, 21)
        Me.txtCA.TabIndex = 16
        Me.txtCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnCT
        '
        Me.nupdnCT.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnCT.Location = New System.Drawing.Point(112, 149)
        Me.nupdnCT.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nupdnCT.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnCT.Name = "nupdnCT"
        Me.nupdnCT.Size = New System.Drawing.Size(18, 21)
        Me.nupdnCT.TabIndex = 23
        Me.nupdnCT.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nupdnCA
        '
        Me.nupdnCA.Location = New System.Drawing.Point(66, 49)
        Me.nupdnCA.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCA.Name = "nupdnCA"
        Me.nupdnCA.Size = New System.Drawing.Size(15, 21)
        Me.nupdnCA.TabIndex = 17
        Me.nupdnCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nupdnCA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCT
        '
        Me.txtCT.BackColor = System.Drawing.SystemColors.Window
        Me.txtCT.Location = New System.Drawing.Point(42, 149)
        Me.txtCT.Name = "txtCT"
        Me.txtCT.Size = New System.Drawing.Size(73, 21)
        Me.txtCT.TabIndex = 22
        Me.txtCT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(41, 83)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 15)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Calibration current"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(41, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 15)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Calibration time"
        '
        'txtCC
        '
        Me.txtCC.BackColor = System.Drawing.SystemColors.Window
        Me.txtCC.Location = New System.Drawing.Point(40, 102)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.ReadOnly = True
        Me.txtCC.Size = New System.Drawing.Size(73, 21)
        Me.txtCC.TabIndex = 19
        Me.txtCC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnCC
        '
        Me.nupdnCC.Location = New System.Drawing.Point(110, 102)
        Me.nupdnCC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCC.Name = "nupdnCC"
        Me.nupdnCC.Size = New System.Drawing.Size(18, 21)
        Me.nupdnCC.TabIndex = 20
        Me.nupdnCC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'fraHMT
        '
        Me.fraHMT.Controls.Add(Me.Label2)
        Me.fraHMT.Controls.Add(Me.txtAS)
        Me.fraHMT.Controls.Add(Me.nupdnEL)
        Me.fraHMT.Controls.Add(Me.nupdnAS)
        Me.fraHMT.Controls.Add(Me.txtEL)
        Me.fraHMT.Controls.Add(Me.Label19)
        Me.fraHMT.Controls.Add(Me.cmdSC1)
        Me.fraHMT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fraHMT.Location = New System.Drawing.Point(37, 15)
        Me.fraHMT.Name = "fraHMT"
        Me.fraHMT.Size = New System.Drawing.Size(202, 229)
        Me.fraHMT.TabIndex = 26
        Me.fraHMT.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "HMT mode setting"
        '
        'txtAS
        '
        Me.txtAS.BackColor = System.Drawing.SystemColors.Window
        Me.txtAS.Location = New System.Drawing.Point(44, 58)
        Me.txtAS.Name = "txtAS"
        Me.txtAS.ReadOnly = True
        Me.txtAS.Size = New System.Drawing.Size(73, 21)
        Me.txtAS.TabIndex = 7
        Me.txtAS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnEL
        '
        Me.nupdnEL.Enabled = False
        Me.nupdnEL.Location = New System.Drawing.Point(114, 130)
        Me.nupdnEL.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nupdnEL.Name = "nupdnEL"
        Me.nupdnEL.Size = New System.Drawing.Size(18, 21)
        Me.nupdnEL.TabIndex = 11
        Me.nupdnEL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnAS
        '
        Me.nupdnAS.Location = New System.Drawing.Point(114, 58)
        Me.nupdnAS.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnAS.Name = "nupdnAS"
        Me.nupdnAS.Size = New System.Drawing.Size(18, 21)
        Me.nupdnAS.TabIndex = 8
        Me.nupdnAS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtEL
        '
        Me.txtEL.BackColor = System.Drawing.SystemColors.Window
        Me.txtEL.Enabled = False
        Me.txtEL.Location = New System.Drawing.Point(44, 130)
        Me.txtEL.Name = "txtEL"
        Me.txtEL.ReadOnly = True
        Me.txtEL.Size = New System.Drawing.Size(73, 21)
        Me.txtEL.TabIndex = 10
        Me.txtEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(41, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 15)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Encoder line count"
        '
        'cmdSC1
        '
        Me.cmdSC1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSC1.Location = New System.Drawing.Point(20, 183)
        Me.cmdSC1.Name = "cmdSC1"
        Me.cmdSC1.Size = New System.Drawing.Size(157, 27)
        Me.cmdSC1.TabIndex = 28
        Me.cmdSC1.Text = "Configuration Test"
        Me.cmdSC1.UseVisualStyleBackColor = True
        '
        'TabAccuOperation
        '
        Me.TabAccuOperation.BackColor = System.Drawing.SystemColors.Control
        Me.TabAccuOperation.Controls.Add(Me.nupdnSS)
        Me.TabAccuOperation.Controls.Add(Me.txtSS)
        Me.TabAccuOperation.Controls.Add(Me.lblSS)
        Me.TabAccuOperation.Controls.Add(Me.fraTorque)
        Me.TabAccuOperation.Controls.Add(Me.chkMU)
        Me.TabAccuOperation.Controls.Add(Me.cmdCF)
        Me.TabAccuOperation.Controls.Add(Me.nupdnMF)
        Me.TabAccuOperation.Controls.Add(Me.txtMF)
        Me.TabAccuOperation.Controls.Add(Me.lblMF)
        Me.TabAccuOperation.Controls.Add(Me.nupdnMU)
        Me.TabAccuOperation.Controls.Add(Me.txtMU)
        Me.TabAccuOperation.Controls.Add(Me.lblMU)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLT)
        Me.TabAccuOperation.Controls.Add(Me.txtLT)
        Me.TabAccuOperation.Controls.Add(Me.Label31)
        Me.TabAccuOperation.Controls.Add(Me.lblCF)
        Me.TabAccuOperation.Controls.Add(Me.txtLR)
        Me.TabAccuOperation.Controls.Add(Me.lblLR)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLG)
        Me.TabAccuOperation.Controls.Add(Me.txtLG)
        Me.TabAccuOperation.Controls.Add(Me.Label28)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLD)
        Me.TabAccuOperation.Controls.Add(Me.txtLD)
        Me.TabAccuOperation.Controls.Add(Me.Label27)
        Me.TabAccuOperation.Controls.Add(Me.txtLL)
        Me.TabAccuOperation.Controls.Add(Me.lblLL)
        Me.TabAccuOperation.Controls.Add(Me.nupdnCB)
        Me.TabAccuOperation.Controls.Add(Me.txtCB)
        Me.TabAccuOperation.Controls.Add(Me.Label25)
        Me.TabAccuOperation.Location = New System.Drawing.Point(4, 24)
        Me.TabAccuOperation.Name = "TabAccuOperation"
        Me.TabAccuOperation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAccuOperation.Size = New System.Drawing.Size(938, 259)
        Me.TabAccuOperation.TabIndex = 1
        Me.TabAccuOperation.Text = "Operation"
        '
        'nupdnSS
        '
        Me.nupdnSS.Enabled = False
        Me.nupdnSS.Location = New System.Drawing.Point(616, 130)
        Me.nupdnSS.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnSS.Name = "nupdnSS"
        Me.nupdnSS.Size = New System.Drawing.Size(18, 21)
        Me.nupdnSS.TabIndex = 41
        Me.nupdnSS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSS
        '
        Me.txtSS.BackColor = System.Drawing.SystemColors.Window
        Me.txtSS.Enabled = False
        Me.txtSS.Location = New System.Drawing.Point(514, 130)
        Me.txtSS.Name = "txtSS"
        Me.txtSS.Size = New System.Drawing.Size(103, 21)
        Me.txtSS.TabIndex = 40
        Me.txtSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSS
        '
        Me.lblSS.AutoSize = True
        Me.lblSS.Enabled = False
        Me.lblSS.Location = New System.Drawing.Point(511, 112)
        Me.lblSS.Name = "lblSS"
        Me.lblSS.Size = New System.Drawing.Size(151, 15)
        Me.lblSS.TabIndex = 39
        Me.lblSS.Text = "Torque speed (steps/sec.)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'fraTorque
        '
        Me.fraTorque.Controls.Add(Me.lblVF)
        Me.fraTorque.Controls.Add(Me.nupdnVF)
        Me.fraTorque.Controls.Add(Me.txtVF)
        Me.fraTorque.Controls.Add(Me.nupdnTQ)
        Me.fraTorque.Controls.Add(Me.txtTQ)
        Me.fraTorque.Controls.Add(Me.Label69)
        Me.fraTorque.Controls.Add(Me.txtT)
        Me.fraTorque.Controls.Add(Me.lblT)
        Me.fraTorque.Enabled = False
        Me.fraTorque.Location = New System.Drawing.Point(701, 6)
        Me.fraTorque.Name = "fraTorque"
        Me.fraTorque.Size = New System.Drawing.Size(192, 209)
        Me.fraTorque.TabIndex = 38
        Me.fraTorque.TabStop = False
        '
        'lblVF
        '
        Me.lblVF.AutoSize = True
        Me.lblVF.Location = New System.Drawing.Point(4, 124)
        Me.lblVF.Name = "lblVF"
        Me.lblVF.Size = New System.Drawing.Size(176, 15)
        Me.lblVF.TabIndex = 37
        Me.lblVF.Text = "Torque mode velocity read filter"
        '
        'nupdnVF
        '
        Me.nupdnVF.Location = New System.Drawing.Point(115, 147)
        Me.nupdnVF.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupdnVF.Name = "nupdnVF"
        Me.nupdnVF.Size = New System.Drawing.Size(18, 21)
        Me.nupdnVF.TabIndex = 36
        Me.nupdnVF.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtVF
        '
        Me.txtVF.BackColor = System.Drawing.SystemColors.Window
        Me.txtVF.Location = New System.Drawing.Point(45, 147)
        Me.txtVF.Name = "txtVF"
        Me.txtVF.ReadOnly = True
        Me.txtVF.Size = New System.Drawing.Size(73, 21)
        Me.txtVF.TabIndex = 35
        Me.txtVF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnTQ
        '
        Me.nupdnTQ.Location = New System.Drawing.Point(84, 29)
        Me.nupdnTQ.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnTQ.Name = "nupdnTQ"
        Me.nupdnTQ.Size = New System.Drawing.Size(18, 21)
        Me.nupdnTQ.TabIndex = 34
        Me.nupdnTQ.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'txtTQ
        '
        Me.txtTQ.BackColor = System.Drawing.SystemColors.Window
        Me.txtTQ.Location = New System.Drawing.Point(45, 29)
        Me.txtTQ.Name = "txtTQ"
        Me.txtTQ.ReadOnly = True
        Me.txtTQ.Size = New System.Drawing.Size(42, 21)
        Me.txtTQ.TabIndex = 33
        Me.txtTQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(42, 11)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(77, 15)
        Me.Label69.TabIndex = 32
        Me.Label69.Text = "Set torque %"
        '
        'txtT
        '
        Me.txtT.BackColor = System.Drawing.SystemColors.Window
        Me.txtT.Location = New System.Drawing.Point(45, 78)
        Me.txtT.Name = "txtT"
        Me.txtT.ReadOnly = True
        Me.txtT.Size = New System.Drawing.Size(57, 21)
        Me.txtT.TabIndex = 31
        Me.txtT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblT
        '
        Me.lblT.AutoSize = True
        Me.lblT.Location = New System.Drawing.Point(42, 59)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(126, 15)
        Me.lblT.TabIndex = 30
        Me.lblT.Text = "Current torque setting"
        '
        'chkMU
        '
        Me.chkMU.AutoSize = True
        Me.chkMU.Location = New System.Drawing.Point(514, 65)
        Me.chkMU.Name = "chkMU"
        Me.chkMU.Size = New System.Drawing.Size(144, 19)
        Me.chkMU.TabIndex = 37
        Me.chkMU.Text = "Clear error cnt. on set"
        Me.chkMU.UseVisualStyleBackColor = True
        '
        'cmdCF
        '
        Me.cmdCF.Location = New System.Drawing.Point(283, 189)
        Me.cmdCF.Name = "cmdCF"
        Me.cmdCF.Size = New System.Drawing.Size(131, 26)
        Me.cmdCF.TabIndex = 36
        Me.cmdCF.Text = "Clear Locked Rotor"
        Me.cmdCF.UseVisualStyleBackColor = True
        '
        'nupdnMF
        '
        Me.nupdnMF.Increment = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nupdnMF.Location = New System.Drawing.Point(355, 35)
        Me.nupdnMF.Maximum = New Decimal(New Integer() {4800000, 0, 0, 0})
        Me.nupdnMF.Name = "nupdnMF"
        Me.nupdnMF.Size = New System.Drawing.Size(18, 21)
        Me.nupdnMF.TabIndex = 35
        Me.nupdnMF.Value = New Decimal(New Integer() {306, 0, 0, 0})
        '
        'txtMF
        '
        Me.txtMF.BackColor = System.Drawing.SystemColors.Window
        Me.txtMF.Location = New System.Drawing.Point(283, 35)
        Me.txtMF.Name = "txtMF"
        Me.txtMF.Size = New System.Drawing.Size(73, 21)
        Me.txtMF.TabIndex = 34
        Me.txtMF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMF
        '
        Me.lblMF.AutoSize = True
        Me.lblMF.Location = New System.Drawing.Point(282, 17)
        Me.lblMF.Name = "lblMF"
        Me.lblMF.Size = New System.Drawing.Size(139, 15)
        Me.lblMF.TabIndex = 33
        Me.lblMF.Text = "Step make up frequency"
        '
        'nupdnMU
        '
        Me.nupdnMU.Location = New System.Drawing.Point(657, 36)
        Me.nupdnMU.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnMU.Name = "nupdnMU"
        Me.nupdnMU.Size = New System.Drawing.Size(18, 21)
        Me.nupdnMU.TabIndex = 32
        Me.nupdnMU.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMU
        '
        Me.txtMU.BackColor = System.Drawing.SystemColors.Window
        Me.txtMU.Location = New System.Drawing.Point(514, 36)
        Me.txtMU.Name = "txtMU"
        Me.txtMU.ReadOnly = True
        Me.txtMU.Size = New System.Drawing.Size(144, 21)
        Me.txtMU.TabIndex = 31
        Me.txtMU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMU
        '
        Me.lblMU.AutoSize = True
        Me.lblMU.Location = New System.Drawing.Point(511, 17)
        Me.lblMU.Name = "lblMU"
        Me.lblMU.Size = New System.Drawing.Size(88, 15)
        Me.lblMU.TabIndex = 30
        Me.lblMU.Text = "Make up mode"
        '
        'nupdnLT
        '
        Me.nupdnLT.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnLT.Location = New System.Drawing.Point(355, 84)
        Me.nupdnLT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnLT.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnLT.Name = "nupdnLT"
        Me.nupdnLT.Size = New System.Drawing.Size(18, 21)
        Me.nupdnLT.TabIndex = 29
        Me.nupdnLT.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtLT
        '
        Me.txtLT.BackColor = System.Drawing.SystemColors.Window
        Me.txtLT.Location = New System.Drawing.Point(283, 84)
        Me.txtLT.Name = "txtLT"
        Me.txtLT.Size = New System.Drawing.Size(73, 21)
        Me.txtLT.TabIndex = 28
        Me.txtLT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(282, 65)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(119, 15)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "Locked rotor timeout"
        '
        'lblCF
        '
        Me.lblCF.AutoSize = True
        Me.lblCF.Location = New System.Drawing.Point(282, 162)
        Me.lblCF.Name = "lblCF"
        Me.lblCF.Size = New System.Drawing.Size(104, 15)
        Me.lblCF.TabIndex = 24
        Me.lblCF.Text = "Clear locked rotor"
        '
        'txtLR
        '
        Me.txtLR.BackColor = System.Drawing.SystemColors.Window
        Me.txtLR.Location = New System.Drawing.Point(283, 131)
        Me.txtLR.Name = "txtLR"
        Me.txtLR.ReadOnly = True
        Me.txtLR.Size = New System.Drawing.Size(73, 21)
        Me.txtLR.TabIndex = 22
        Me.txtLR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLR
        '
        Me.lblLR.AutoSize = True
        Me.lblLR.Location = New System.Drawing.Point(282, 112)
        Me.lblLR.Name = "lblLR"
        Me.lblLR.Size = New System.Drawing.Size(98, 15)
        Me.lblLR.TabIndex = 21
        Me.lblLR.Text = "Locked rotor flag"
        '
        'nupdnLG
        '
        Me.nupdnLG.Increment = New Decimal(New Integer() {12800, 0, 0, 0})
        Me.nupdnLG.Location = New System.Drawing.Point(120, 186)
        Me.nupdnLG.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nupdnLG.Name = "nupdnLG"
        Me.nupdnLG.Size = New System.Drawing.Size(18, 21)
        Me.nupdnLG.TabIndex = 20
        Me.nupdnLG.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtLG
        '
        Me.txtLG.BackColor = System.Drawing.SystemColors.Window
        Me.txtLG.Location = New System.Drawing.Point(50, 186)
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Size = New System.Drawing.Size(73, 21)
        Me.txtLG.TabIndex = 19
        Me.txtLG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(48, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 15)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Position lag limit"
        '
        'nupdnLD
        '
        Me.nupdnLD.Increment = New Decimal(New Integer() {12800, 0, 0, 0})
        Me.nupdnLD.Location = New System.Drawing.Point(120, 131)
        Me.nupdnLD.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nupdnLD.Name = "nupdnLD"
        Me.nupdnLD.Size = New System.Drawing.Size(18, 21)
        Me.nupdnLD.TabIndex = 17
        Me.nupdnLD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtLD
        '
        Me.txtLD.BackColor = System.Drawing.SystemColors.Window
        Me.txtLD.Location = New System.Drawing.Point(50, 131)
        Me.txtLD.Name = "txtLD"
        Me.txtLD.Size = New System.Drawing.Size(73, 21)
        Me.txtLD.TabIndex = 16
        Me.txtLD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(47, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(105, 15)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "Position lead limit"
        '
        'txtLL
        '
        Me.txtLL.BackColor = System.Drawing.SystemColors.Window
        Me.txtLL.Location = New System.Drawing.Point(50, 84)
        Me.txtLL.Name = "txtLL"
        Me.txtLL.ReadOnly = True
        Me.txtLL.Size = New System.Drawing.Size(88, 21)
        Me.txtLL.TabIndex = 13
        Me.txtLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLL
        '
        Me.lblLL.AutoSize = True
        Me.lblLL.Location = New System.Drawing.Point(47, 65)
        Me.lblLL.Name = "lblLL"
        Me.lblLL.Size = New System.Drawing.Size(138, 15)
        Me.lblLL.TabIndex = 12
        Me.lblLL.Text = "Position lead / lag count"
        '
        'nupdnCB
        '
        Me.nupdnCB.Location = New System.Drawing.Point(120, 36)
        Me.nupdnCB.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnCB.Name = "nupdnCB"
        Me.nupdnCB.Size = New System.Drawing.Size(18, 21)
        Me.nupdnCB.TabIndex = 11
        Me.nupdnCB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCB
        '
        Me.txtCB.BackColor = System.Drawing.SystemColors.Window
        Me.txtCB.Location = New System.Drawing.Point(50, 36)
        Me.txtCB.Name = "txtCB"
        Me.txtCB.ReadOnly = True
        Me.txtCB.Size = New System.Drawing.Size(73, 21)
        Me.txtCB.TabIndex = 10
        Me.txtCB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(47, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(92, 15)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Control bounds"
        '
        'tbgComm
        '
        Me.tbgComm.BackColor = System.Drawing.SystemColors.Control
        Me.tbgComm.Controls.Add(Me.Label6)
        Me.tbgComm.Controls.Add(Me.nupdnEM)
        Me.tbgComm.Controls.Add(Me.fraES)
        Me.tbgComm.Controls.Add(Me.txtEM)
        Me.tbgComm.Controls.Add(Me.nupdnBD)
        Me.tbgComm.Controls.Add(Me.txtBD)
        Me.tbgComm.Controls.Add(Me.fraQD)
        Me.tbgComm.Controls.Add(Me.fraPY)
        Me.tbgComm.Controls.Add(Me.fraDG)
        Me.tbgComm.Controls.Add(Me.fraCheckSum)
        Me.tbgComm.Controls.Add(Me.fraContC)
        Me.tbgComm.Controls.Add(Me.txtDN)
        Me.tbgComm.Controls.Add(Me.Label5)
        Me.tbgComm.Controls.Add(Me.Label1)
        Me.tbgComm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tbgComm.Location = New System.Drawing.Point(4, 25)
        Me.tbgComm.Name = "tbgComm"
        Me.tbgComm.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgComm.Size = New System.Drawing.Size(986, 325)
        Me.tbgComm.TabIndex = 1
        Me.tbgComm.Text = "Comm. settings"
        Me.tbgComm.ToolTipText = "Serial communication configuration"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(298, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Echo mode"
        '
        'nupdnEM
        '
        Me.nupdnEM.Location = New System.Drawing.Point(470, 43)
        Me.nupdnEM.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnEM.Name = "nupdnEM"
        Me.nupdnEM.Size = New System.Drawing.Size(17, 21)
        Me.nupdnEM.TabIndex = 1
        Me.nupdnEM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'fraES
        '
        Me.fraES.Controls.Add(Me.radES3)
        Me.fraES.Controls.Add(Me.radES2)
        Me.fraES.Controls.Add(Me.radES1)
        Me.fraES.Controls.Add(Me.radES0)
        Me.fraES.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraES.Location = New System.Drawing.Point(301, 232)
        Me.fraES.Name = "fraES"
        Me.fraES.Size = New System.Drawing.Size(573, 51)
        Me.fraES.TabIndex = 30
        Me.fraES.TabStop = False
        Me.fraES.Text = "Escape mode"
        '
        'radES3
        '
        Me.radES3.AutoSize = True
        Me.radES3.Location = New System.Drawing.Point(429, 19)
        Me.radES3.Name = "radES3"
        Me.radES3.Size = New System.Drawing.Size(119, 19)
        Me.radES3.TabIndex = 5
        Me.radES3.Text = "Addressable Esc"
        Me.radES3.UseVisualStyleBackColor = True
        '
        'radES2
        '
        Me.radES2.AutoSize = True
        Me.radES2.Location = New System.Drawing.Point(266, 19)
        Me.radES2.Name = "radES2"
        Me.radES2.Size = New System.Drawing.Size(135, 19)
        Me.radES2.TabIndex = 4
        Me.radES2.Text = "Addressable <Ctl>E"
        Me.radES2.UseVisualStyleBackColor = True
        '
        'radES1
        '
        Me.radES1.AutoSize = True
        Me.radES1.Checked = True
        Me.radES1.Location = New System.Drawing.Point(153, 19)
        Me.radES1.Name = "radES1"
        Me.radES1.Size = New System.Drawing.Size(73, 19)
        Me.radES1.TabIndex = 3
        Me.radES1.TabStop = True
        Me.radES1.Text = "Esc(dflt.)"
        Me.radES1.UseVisualStyleBackColor = True
        '
        'radES0
        '
        Me.radES0.AutoSize = True
        Me.radES0.Location = New System.Drawing.Point(49, 19)
        Me.radES0.Name = "radES0"
        Me.radES0.Size = New System.Drawing.Size(66, 19)
        Me.radES0.TabIndex = 2
        Me.radES0.Text = "<Ctrl>E"
        Me.radES0.UseVisualStyleBackColor = True
        '
        'txtEM
        '
        Me.txtEM.BackColor = System.Drawing.SystemColors.Window
        Me.txtEM.Location = New System.Drawing.Point(301, 43)
        Me.txtEM.Name = "txtEM"
        Me.txtEM.ReadOnly = True
        Me.txtEM.Size = New System.Drawing.Size(170, 21)
        Me.txtEM.TabIndex = 0
        '
        'nupdnBD
        '
        Me.nupdnBD.Location = New System.Drawing.Point(110, 44)
        Me.nupdnBD.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupdnBD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnBD.Name = "nupdnBD"
        Me.nupdnBD.Size = New System.Drawing.Size(19, 21)
        Me.nupdnBD.TabIndex = 22
        Me.nupdnBD.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtBD
        '
        Me.txtBD.BackColor = System.Drawing.SystemColors.Window
        Me.txtBD.Location = New System.Drawing.Point(26, 44)
        Me.txtBD.Name = "txtBD"
        Me.txtBD.ReadOnly = True
        Me.txtBD.Size = New System.Drawing.Size(86, 21)
        Me.txtBD.TabIndex = 29
        '
        'fraQD
        '
        Me.fraQD.Controls.Add(Me.radQDdis)
        Me.fraQD.Controls.Add(Me.radQDenb)
        Me.fraQD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQD.Location = New System.Drawing.Point(26, 154)
        Me.fraQD.Name = "fraQD"
        Me.fraQD.Size = New System.Drawing.Size(208, 51)
        Me.fraQD.TabIndex = 28
        Me.fraQD.TabStop = False
        Me.fraQD.Text = "Queued"
        '
        'radQDdis
        '
        Me.radQDdis.AutoSize = True
        Me.radQDdis.Checked = True
        Me.radQDdis.Location = New System.Drawing.Point(109, 19)
        Me.radQDdis.Name = "radQDdis"
    End Sub
End Class
