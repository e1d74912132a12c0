Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.fraDE.TabIndex = 3
        Me.fraDE.TabStop = False
        Me.fraDE.Text = "Drive enable state  - (**)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(68, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Hardware switch"
        '
        'radDEdis
        '
        Me.radDEdis.AutoSize = True
        Me.radDEdis.Location = New System.Drawing.Point(71, 125)
        Me.radDEdis.Name = "radDEdis"
        Me.radDEdis.Size = New System.Drawing.Size(117, 19)
        Me.radDEdis.TabIndex = 3
        Me.radDEdis.TabStop = True
        Me.radDEdis.Text = "Software disable"
        Me.radDEdis.UseVisualStyleBackColor = True
        '
        'radDEenb
        '
        Me.radDEenb.AutoSize = True
        Me.radDEenb.Location = New System.Drawing.Point(71, 99)
        Me.radDEenb.Name = "radDEenb"
        Me.radDEenb.Size = New System.Drawing.Size(114, 19)
        Me.radDEenb.TabIndex = 2
        Me.radDEenb.TabStop = True
        Me.radDEenb.Text = "Software enable"
        Me.radDEenb.UseVisualStyleBackColor = True
        '
        'txtDE
        '
        Me.txtDE.BackColor = System.Drawing.SystemColors.Window
        Me.txtDE.Location = New System.Drawing.Point(71, 60)
        Me.txtDE.Name = "txtDE"
        Me.txtDE.ReadOnly = True
        Me.txtDE.Size = New System.Drawing.Size(78, 21)
        Me.txtDE.TabIndex = 1
        Me.txtDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraRCHC
        '
        Me.fraRCHC.Controls.Add(Me.nupdnMSEL)
        Me.fraRCHC.Controls.Add(Me.nupdnHC)
        Me.fraRCHC.Controls.Add(Me.nupdnRC)
        Me.fraRCHC.Controls.Add(Me.txtMSEL)
        Me.fraRCHC.Controls.Add(Me.txtHC)
        Me.fraRCHC.Controls.Add(Me.txtRC)
        Me.fraRCHC.Controls.Add(Me.Label12)
        Me.fraRCHC.Controls.Add(Me.lblHC)
        Me.fraRCHC.Controls.Add(Me.lblRC)
        Me.fraRCHC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRCHC.Location = New System.Drawing.Point(551, 11)
        Me.fraRCHC.Name = "fraRCHC"
        Me.fraRCHC.Size = New System.Drawing.Size(185, 219)
        Me.fraRCHC.TabIndex = 4
        Me.fraRCHC.TabStop = False
        '
        'nupdnMSEL
        '
        Me.nupdnMSEL.Location = New System.Drawing.Point(89, 137)
        Me.nupdnMSEL.Maximum = New Decimal(New Integer() {19, 0, 0, 0})
        Me.nupdnMSEL.Name = "nupdnMSEL"
        Me.nupdnMSEL.Size = New System.Drawing.Size(16, 21)
        Me.nupdnMSEL.TabIndex = 8
        Me.nupdnMSEL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnHC
        '
        Me.nupdnHC.Location = New System.Drawing.Point(89, 85)
        Me.nupdnHC.Name = "nupdnHC"
        Me.nupdnHC.Size = New System.Drawing.Size(16, 21)
        Me.nupdnHC.TabIndex = 7
        Me.nupdnHC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnRC
        '
        Me.nupdnRC.Location = New System.Drawing.Point(89, 37)
        Me.nupdnRC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnRC.Name = "nupdnRC"
        Me.nupdnRC.Size = New System.Drawing.Size(16, 21)
        Me.nupdnRC.TabIndex = 6
        Me.nupdnRC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMSEL
        '
        Me.txtMSEL.BackColor = System.Drawing.SystemColors.Window
        Me.txtMSEL.Location = New System.Drawing.Point(40, 137)
        Me.txtMSEL.Name = "txtMSEL"
        Me.txtMSEL.ReadOnly = True
        Me.txtMSEL.Size = New System.Drawing.Size(50, 21)
        Me.txtMSEL.TabIndex = 5
        Me.txtMSEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHC
        '
        Me.txtHC.BackColor = System.Drawing.SystemColors.Window
        Me.txtHC.Location = New System.Drawing.Point(40, 85)
        Me.txtHC.Name = "txtHC"
        Me.txtHC.ReadOnly = True
        Me.txtHC.Size = New System.Drawing.Size(50, 21)
        Me.txtHC.TabIndex = 4
        Me.txtHC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRC
        '
        Me.txtRC.BackColor = System.Drawing.SystemColors.Window
        Me.txtRC.Location = New System.Drawing.Point(40, 37)
        Me.txtRC.Name = "txtRC"
        Me.txtRC.ReadOnly = True
        Me.txtRC.Size = New System.Drawing.Size(50, 21)
        Me.txtRC.TabIndex = 3
        Me.txtRC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 15)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Microstep resolution"
        '
        'lblHC
        '
        Me.lblHC.AutoSize = True
        Me.lblHC.Location = New System.Drawing.Point(37, 66)
        Me.lblHC.Name = "lblHC"
        Me.lblHC.Size = New System.Drawing.Size(74, 15)
        Me.lblHC.TabIndex = 1
        Me.lblHC.Text = "Hold current"
        '
        'lblRC
        '
        Me.lblRC.AutoSize = True
        Me.lblRC.Location = New System.Drawing.Point(37, 18)
        Me.lblRC.Name = "lblRC"
        Me.lblRC.Size = New System.Drawing.Size(71, 15)
        Me.lblRC.TabIndex = 0
        Me.lblRC.Text = "Run current"
        '
        'tpgMotion2
        '
        Me.tpgMotion2.BackColor = System.Drawing.SystemColors.Control
        Me.tpgMotion2.Controls.Add(Me.fraAccDecl)
        Me.tpgMotion2.Location = New System.Drawing.Point(4, 22)
        Me.tpgMotion2.Name = "tpgMotion2"
        Me.tpgMotion2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgMotion2.Size = New System.Drawing.Size(755, 252)
        Me.tpgMotion2.TabIndex = 1
        Me.tpgMotion2.Text = "Velocity"
        '
        'fraAccDecl
        '
        Me.fraAccDecl.Controls.Add(Me.fraMotionFlags)
        Me.fraAccDecl.Controls.Add(Me.fraVEL)
        Me.fraAccDecl.Controls.Add(Me.nupdnVM)
        Me.fraAccDecl.Controls.Add(Me.txtVM)
        Me.fraAccDecl.Controls.Add(Me.Label39)
        Me.fraAccDecl.Controls.Add(Me.nupdnVI)
        Me.fraAccDecl.Controls.Add(Me.txtVI)
        Me.fraAccDecl.Controls.Add(Me.Label40)
        Me.fraAccDecl.Controls.Add(Me.nupdnD)
        Me.fraAccDecl.Controls.Add(Me.txtD)
        Me.fraAccDecl.Controls.Add(Me.Label18)
        Me.fraAccDecl.Controls.Add(Me.nupdnA)
        Me.fraAccDecl.Controls.Add(Me.txtA)
        Me.fraAccDecl.Controls.Add(Me.Label15)
        Me.fraAccDecl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAccDecl.Location = New System.Drawing.Point(21, 17)
        Me.fraAccDecl.Name = "fraAccDecl"
        Me.fraAccDecl.Size = New System.Drawing.Size(714, 217)
        Me.fraAccDecl.TabIndex = 6
        Me.fraAccDecl.TabStop = False
        '
        'fraMotionFlags
        '
        Me.fraMotionFlags.Controls.Add(Me.txtV)
        Me.fraMotionFlags.Controls.Add(Me.Label43)
        Me.fraMotionFlags.Controls.Add(Me.txtVC)
        Me.fraMotionFlags.Controls.Add(Me.Label42)
        Me.fraMotionFlags.Controls.Add(Me.txtMV)
        Me.fraMotionFlags.Controls.Add(Me.Label41)
        Me.fraMotionFlags.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMotionFlags.Location = New System.Drawing.Point(507, 19)
        Me.fraMotionFlags.Name = "fraMotionFlags"
        Me.fraMotionFlags.Size = New System.Drawing.Size(184, 161)
        Me.fraMotionFlags.TabIndex = 7
        Me.fraMotionFlags.TabStop = False
        Me.fraMotionFlags.Text = "Flags"
        '
        'txtV
        '
        Me.txtV.BackColor = System.Drawing.SystemColors.Window
        Me.txtV.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtV.Location = New System.Drawing.Point(54, 121)
        Me.txtV.Name = "txtV"
        Me.txtV.ReadOnly = True
        Me.txtV.Size = New System.Drawing.Size(76, 20)
        Me.txtV.TabIndex = 13
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(51, 102)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 15)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "Velocity"
        '
        'txtVC
        '
        Me.txtVC.BackColor = System.Drawing.SystemColors.Window
        Me.txtVC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtVC.Location = New System.Drawing.Point(54, 79)
        Me.txtVC.Name = "txtVC"
        Me.txtVC.ReadOnly = True
        Me.txtVC.Size = New System.Drawing.Size(40, 20)
        Me.txtVC.TabIndex = 11
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(51, 60)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 15)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "Velocity change"
        '
        'txtMV
        '
        Me.txtMV.BackColor = System.Drawing.SystemColors.Window
        Me.txtMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtMV.Location = New System.Drawing.Point(54, 37)
        Me.txtMV.Name = "txtMV"
        Me.txtMV.ReadOnly = True
        Me.txtMV.Size = New System.Drawing.Size(40, 20)
        Me.txtMV.TabIndex = 9
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(51, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(45, 15)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Moving"
        '
        'fraVEL
        '
        Me.fraVEL.BackColor = System.Drawing.SystemColors.Control
        Me.fraVEL.Controls.Add(Me.Label7)
        Me.fraVEL.Controls.Add(Me.lblSL)
        Me.fraVEL.Controls.Add(Me.cmdSL)
        Me.fraVEL.Controls.Add(Me.txtSL)
        Me.fraVEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraVEL.Location = New System.Drawing.Point(213, 19)
        Me.fraVEL.Name = "fraVEL"
        Me.fraVEL.Size = New System.Drawing.Size(227, 110)
        Me.fraVEL.TabIndex = 17
        Me.fraVEL.TabStop = False
        Me.fraVEL.Text = "Velocity mode"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(138, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Steps/sec."
        '
        'lblSL
        '
        Me.lblSL.AutoSize = True
        Me.lblSL.Location = New System.Drawing.Point(38, 26)
        Me.lblSL.Name = "lblSL"
        Me.lblSL.Size = New System.Drawing.Size(34, 15)
        Me.lblSL.TabIndex = 14
        Me.lblSL.Text = "Slew"
        '
        'cmdSL
        '
        Me.cmdSL.Enabled = False
        Me.cmdSL.Location = New System.Drawing.Point(39, 73)
        Me.cmdSL.Name = "cmdSL"
        Me.cmdSL.Size = New System.Drawing.Size(93, 25)
        Me.cmdSL.TabIndex = 16
        Me.cmdSL.Text = "Go"
        Me.cmdSL.UseVisualStyleBackColor = True
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(39, 45)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.Size = New System.Drawing.Size(93, 21)
        Me.txtSL.TabIndex = 15
        Me.txtSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnVM
        '
        Me.nupdnVM.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnVM.Location = New System.Drawing.Point(135, 183)
        Me.nupdnVM.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnVM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnVM.Name = "nupdnVM"
        Me.nupdnVM.Size = New System.Drawing.Size(19, 21)
        Me.nupdnVM.TabIndex = 13
        Me.nupdnVM.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'txtVM
        '
        Me.txtVM.Location = New System.Drawing.Point(46, 183)
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(93, 21)
        Me.txtVM.TabIndex = 12
        Me.txtVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(43, 164)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 15)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Final velocity"
        '
        'nupdnVI
        '
        Me.nupdnVI.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnVI.Location = New System.Drawing.Point(135, 132)
        Me.nupdnVI.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnVI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnVI.Name = "nupdnVI"
        Me.nupdnVI.Size = New System.Drawing.Size(19, 21)
        Me.nupdnVI.TabIndex = 10
        Me.nupdnVI.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'txtVI
        '
        Me.txtVI.Location = New System.Drawing.Point(46, 132)
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(93, 21)
        Me.txtVI.TabIndex = 9
        Me.txtVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(43, 113)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 15)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "Initial velocity"
        '
        'nupdnD
        '
        Me.nupdnD.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnD.Location = New System.Drawing.Point(135, 88)
        Me.nupdnD.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nupdnD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnD.Name = "nupdnD"
        Me.nupdnD.Size = New System.Drawing.Size(19, 21)
        Me.nupdnD.TabIndex = 7
        Me.nupdnD.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(46, 88)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(93, 21)
        Me.txtD.TabIndex = 6
        Me.txtD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(43, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 15)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Deceleration"
        '
        'nupdnA
        '
        Me.nupdnA.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnA.Location = New System.Drawing.Point(135, 39)
        Me.nupdnA.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nupdnA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnA.Name = "nupdnA"
        Me.nupdnA.Size = New System.Drawing.Size(19, 21)
        Me.nupdnA.TabIndex = 4
        Me.nupdnA.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(46, 39)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(93, 21)
        Me.txtA.TabIndex = 3
        Me.txtA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(43, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Acceleration"
        '
        'tpgMotion3
        '
        Me.tpgMotion3.BackColor = System.Drawing.SystemColors.Control
        Me.tpgMotion3.Controls.Add(Me.fraAI)
        Me.tpgMotion3.Controls.Add(Me.fraAnaCts)
        Me.tpgMotion3.Controls.Add(Me.fraAM)
        Me.tpgMotion3.Location = New System.Drawing.Point(4, 22)
        Me.tpgMotion3.Name = "tpgMotion3"
        Me.tpgMotion3.Size = New System.Drawing.Size(755, 252)
        Me.tpgMotion3.TabIndex = 2
        Me.tpgMotion3.Text = "Analog"
        '
        'fraAI
        '
        Me.fraAI.Controls.Add(Me.txtAI)
        Me.fraAI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAI.Location = New System.Drawing.Point(247, 179)
        Me.fraAI.Name = "fraAI"
        Me.fraAI.Size = New System.Drawing.Size(167, 54)
        Me.fraAI.TabIndex = 24
        Me.fraAI.TabStop = False
        Me.fraAI.Text = "Analog input counts"
        '
        'txtAI
        '
        Me.txtAI.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtAI.Location = New System.Drawing.Point(27, 19)
        Me.txtAI.Name = "txtAI"
        Me.txtAI.ReadOnly = True
        Me.txtAI.Size = New System.Drawing.Size(95, 21)
        Me.txtAI.TabIndex = 0
        Me.txtAI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraAnaCts
        '
        Me.fraAnaCts.Controls.Add(Me.Label35)
        Me.fraAnaCts.Controls.Add(Me.txtAF)
        Me.fraAnaCts.Controls.Add(Me.nupdnAF)
        Me.fraAnaCts.Controls.Add(Me.nupdnAA)
        Me.fraAnaCts.Controls.Add(Me.txtAC)
        Me.fraAnaCts.Controls.Add(Me.Label38)
        Me.fraAnaCts.Controls.Add(Me.Label36)
        Me.fraAnaCts.Controls.Add(Me.txtAA)
        Me.fraAnaCts.Controls.Add(Me.nupdnAC)
        Me.fraAnaCts.Controls.Add(Me.nupdnAD)
        Me.fraAnaCts.Controls.Add(Me.txtAD)
        Me.fraAnaCts.Controls.Add(Me.Label37)
        Me.fraAnaCts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAnaCts.Location = New System.Drawing.Point(16, 16)
        Me.fraAnaCts.Name = "fraAnaCts"
        Me.fraAnaCts.Size = New System.Drawing.Size(214, 217)
        Me.fraAnaCts.TabIndex = 23
        Me.fraAnaCts.TabStop = False
        Me.fraAnaCts.Text = "Counts"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(24, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(97, 15)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Analog full scale"
        '
        'txtAF
        '
        Me.txtAF.BackColor = System.Drawing.SystemColors.Window
        Me.txtAF.Location = New System.Drawing.Point(27, 47)
        Me.txtAF.Name = "txtAF"
        Me.txtAF.Size = New System.Drawing.Size(56, 21)
        Me.txtAF.TabIndex = 0
        Me.txtAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnAF
        '
        Me.nupdnAF.Location = New System.Drawing.Point(80, 47)
        Me.nupdnAF.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.nupdnAF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnAF.Name = "nupdnAF"
        Me.nupdnAF.Size = New System.Drawing.Size(19, 21)
        Me.nupdnAF.TabIndex = 8
        Me.nupdnAF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnAA
        '
        Me.nupdnAA.Location = New System.Drawing.Point(80, 179)
        Me.nupdnAA.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupdnAA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnAA.Name = "nupdnAA"
        Me.nupdnAA.Size = New System.Drawing.Size(19, 21)
        Me.nupdnAA.TabIndex = 17
        Me.nupdnAA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAC
        '
        Me.txtAC.BackColor = System.Drawing.SystemColors.Window
        Me.txtAC.Location = New System.Drawing.Point(27, 91)
        Me.txtAC.Name = "txtAC"
        Me.txtAC.Size = New System.Drawing.Size(56, 21)
        Me.txtAC.TabIndex = 9
        Me.txtAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(24, 160)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 15)
        Me.Label38.TabIndex = 16
        Me.Label38.Text = "Analog average"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(24, 72)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 15)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Analog center"
        '
        'txtAA
        '
        Me.txtAA.BackColor = System.Drawing.SystemColors.Window
        Me.txtAA.Location = New System.Drawing.Point(27, 179)
        Me.txtAA.Name = "txtAA"
        Me.txtAA.Size = New System.Drawing.Size(56, 21)
        Me.txtAA.TabIndex = 15
        Me.txtAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnAC
        '
        Me.nupdnAC.Location = New System.Drawing.Point(80, 91)
        Me.nupdnAC.Maximum = New Decimal(New Integer() {4094, 0, 0, 0})
        Me.nupdnAC.Name = "nupdnAC"
        Me.nupdnAC.Size = New System.Drawing.Size(19, 21)
        Me.nupdnAC.TabIndex = 11
        Me.nupdnAC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nupdnAD
        '
        Me.nupdnAD.Location = New System.Drawing.Point(80, 135)
        Me.nupdnAD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnAD.Name = "nupdnAD"
        Me.nupdnAD.Size = New System.Drawing.Size(19, 21)
        Me.nupdnAD.TabIndex = 14
        Me.nupdnAD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAD
        '
        Me.txtAD.BackColor = System.Drawing.SystemColors.Window
        Me.txtAD.Location = New System.Drawing.Point(27, 135)
        Me.txtAD.Name = "txtAD"
        Me.txtAD.Size = New System.Drawing.Size(56, 21)
        Me.txtAD.TabIndex = 12
        Me.txtAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 116)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(108, 15)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "Analog dead-band"
        '
        'fraAM
        '
        Me.fraAM.Controls.Add(Me.radAM3)
        Me.fraAM.Controls.Add(Me.radAM2)
        Me.fraAM.Controls.Add(Me.radAM1)
        Me.fraAM.Controls.Add(Me.radAM0)
        Me.fraAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAM.Location = New System.Drawing.Point(247, 16)
        Me.fraAM.Name = "fraAM"
        Me.fraAM.Size = New System.Drawing.Size(167, 157)
        Me.fraAM.TabIndex = 22
        Me.fraAM.TabStop = False
        Me.fraAM.Text = "Analog input mode"
        '
        'radAM3
        '
        Me.radAM3.AutoSize = True
        Me.radAM3.Location = New System.Drawing.Point(20, 107)
        Me.radAM3.Name = "radAM3"
        Me.radAM3.Size = New System.Drawing.Size(71, 19)
        Me.radAM3.TabIndex = 3
        Me.radAM3.TabStop = True
        Me.radAM3.Tag = "3"
        Me.radAM3.Text = "4-24 mA"
        Me.radAM3.UseVisualStyleBackColor = True
        Me.radAM3.Visible = False
        '
        'radAM2
        '
        Me.radAM2.AutoSize = True
        Me.radAM2.Location = New System.Drawing.Point(20, 84)
        Me.radAM2.Name = "radAM2"
        Me.radAM2.Size = New System.Drawing.Size(71, 19)
        Me.radAM2.TabIndex = 2
        Me.radAM2.TabStop = True
        Me.radAM2.Tag = "2"
        Me.radAM2.Text = "0-20 mA"
        Me.radAM2.UseVisualStyleBackColor = True
        '
        'radAM1
        '
        Me.radAM1.AutoSize = True
        Me.radAM1.Location = New System.Drawing.Point(20, 61)
        Me.radAM1.Name = "radAM1"
        Me.radAM1.Size = New System.Drawing.Size(57, 19)
        Me.radAM1.TabIndex = 1
        Me.radAM1.TabStop = True
        Me.radAM1.Tag = "1"
        Me.radAM1.Text = "0-10V"
        Me.radAM1.UseVisualStyleBackColor = True
        '
        'radAM0
        '
        Me.radAM0.AutoSize = True
        Me.radAM0.Checked = True
        Me.radAM0.Location = New System.Drawing.Point(20, 38)
        Me.radAM0.Name = "radAM0"
        Me.radAM0.Size = New System.Drawing.Size(50, 19)
        Me.radAM0.TabIndex = 0
        Me.radAM0.TabStop = True
        Me.radAM0.Tag = "0"
        Me.radAM0.Text = "0-5V"
        Me.radAM0.UseVisualStyleBackColor = True
        '
        'tbgDeviceID
        '
        Me.tbgDeviceID.BackColor = System.Drawing.SystemColors.Control
        Me.tbgDeviceID.Controls.Add(Me.fraRestore)
        Me.tbgDeviceID.Controls.Add(Me.txtDefaults)
        Me.tbgDeviceID.Controls.Add(Me.fraDevID)
        Me.tbgDeviceID.Location = New System.Drawing.Point(4, 25)
        Me.tbgDeviceID.Name = "tbgDeviceID"
        Me.tbgDeviceID.Size = New System.Drawing.Size(986, 325)
        Me.tbgDeviceID.TabIndex = 4
        Me.tbgDeviceID.Text = "Device ID"
        Me.tbgDeviceID.ToolTipText = "Device information"
        '
        'fraRestore
        '
        Me.fraRestore.Controls.Add(Me.cmdFindCom)
        Me.fraRestore.Controls.Add(Me.radRestoPrev)
        Me.fraRestore.Controls.Add(Me.radRestoDef)
        Me.fraRestore.Controls.Add(Me.cmdRestore)
        Me.fraRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRestore.Location = New System.Drawing.Point(546, 204)
        Me.fraRestore.Name = "fraRestore"
        Me.fraRestore.Size = New System.Drawing.Size(410, 87)
        Me.fraRestore.TabIndex = 47
        Me.fraRestore.TabStop = False
        Me.fraRestore.Text = "Restore factory default/previous settings"
        '
        'cmdFindCom
        '
        Me.cmdFindCom.Location = New System.Drawing.Point(271, 24)
        Me.cmdFindCom.Name = "cmdFindCom"
        Me.cmdFindCom.Size = New System.Drawing.Size(125, 47)
        Me.cmdFindCom.TabIndex = 4
        Me.cmdFindCom.Text = "Find my com settings"
        Me.cmdFindCom.UseVisualStyleBackColor = True
        '
        'radRestoPrev
        '
        Me.radRestoPrev.AutoSize = True
        Me.radRestoPrev.Enabled = False
        Me.radRestoPrev.Location = New System.Drawing.Point(94, 27)
        Me.radRestoPrev.Name = "radRestoPrev"
        Me.radRestoPrev.Size = New System.Drawing.Size(73, 19)
        Me.radRestoPrev.TabIndex = 3
        Me.radRestoPrev.Text = "Previous"
        Me.radRestoPrev.UseVisualStyleBackColor = True
        '
        'radRestoDef
        '
        Me.radRestoDef.AutoSize = True
        Me.radRestoDef.Checked = True
        Me.radRestoDef.Location = New System.Drawing.Point(16, 27)
        Me.radRestoDef.Name = "radRestoDef"
        Me.radRestoDef.Size = New System.Drawing.Size(71, 19)
        Me.radRestoDef.TabIndex = 2
        Me.radRestoDef.TabStop = True
        Me.radRestoDef.Text = "Defaults"
        Me.radRestoDef.UseVisualStyleBackColor = True
        '
        'cmdRestore
        '
        Me.cmdRestore.Location = New System.Drawing.Point(188, 24)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(66, 47)
        Me.cmdRestore.TabIndex = 1
        Me.cmdRestore.Text = "Restore"
        Me.cmdRestore.UseVisualStyleBackColor = True
        '
        'txtDefaults
        '
        Me.txtDefaults.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaults.Location = New System.Drawing.Point(546, 48)
        Me.txtDefaults.Name = "txtDefaults"
        Me.txtDefaults.ReadOnly = True
        Me.txtDefaults.Size = New System.Drawing.Size(410, 127)
        Me.txtDefaults.TabIndex = 46
        Me.txtDefaults.Text = ""
        '
        'fraDevID
        '
        Me.fraDevID.Controls.Add(Me.txtBTver)
        Me.fraDevID.Controls.Add(Me.lblBTver)
        Me.fraDevID.Controls.Add(Me.fraPW)
        Me.fraDevID.Controls.Add(Me.lblPN)
        Me.fraDevID.Controls.Add(Me.txtHWVer)
        Me.fraDevID.Controls.Add(Me.lblSN)
        Me.fraDevID.Controls.Add(Me.txtFWVer)
        Me.fraDevID.Controls.Add(Me.txtPartno)
        Me.fraDevID.Controls.Add(Me.lblHWVer)
        Me.fraDevID.Controls.Add(Me.txtSerNo)
        Me.fraDevID.Controls.Add(Me.lblFWVer)
        Me.fraDevID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDevID.Location = New System.Drawing.Point(35, 48)
        Me.fraDevID.Name = "fraDevID"
        Me.fraDevID.Size = New System.Drawing.Size(479, 243)
        Me.fraDevID.TabIndex = 45
        Me.fraDevID.TabStop = False
        Me.fraDevID.Text = "Device information"
        '
        'txtBTver
        '
        Me.txtBTver.BackColor = System.Drawing.SystemColors.Control
        Me.txtBTver.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBTver.Location = New System.Drawing.Point(182, 137)
        Me.txtBTver.Name = "txtBTver"
        Me.txtBTver.Size = New System.Drawing.Size(173, 14)
        Me.txtBTver.TabIndex = 55
        Me.txtBTver.Text = "0.0"
        '
        'lblBTver
        '
        Me.lblBTver.AutoSize = True
        Me.lblBTver.Location = New System.Drawing.Point(35, 136)
        Me.lblBTver.Name = "lblBTver"
        Me.lblBTver.Size = New System.Drawing.Size(54, 15)
        Me.lblBTver.TabIndex = 54
        Me.lblBTver.Text = "Boot ver:"
        '
        'fraPW
        '
        Me.fraPW.Controls.Add(Me.txtPWM1)
        Me.fraPW.Controls.Add(Me.Label73)
        Me.fraPW.Controls.Add(Me.txtPWM2)
        Me.fraPW.Controls.Add(Me.Label72)
        Me.fraPW.Controls.Add(Me.txtPWM3)
        Me.fraPW.Controls.Add(Me.Label71)
        Me.fraPW.Controls.Add(Me.txtPWM4)
        Me.fraPW.Controls.Add(Me.Label9)
        Me.fraPW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPW.Location = New System.Drawing.Point(28, 167)
        Me.fraPW.Name = "fraPW"
        Me.fraPW.Size = New System.Drawing.Size(387, 67)
        Me.fraPW.TabIndex = 53
        Me.fraPW.TabStop = False
        Me.fraPW.Text = "Motor bridge control settings"
        '
        'txtPWM1
        '
        Me.txtPWM1.Location = New System.Drawing.Point(57, 21)
        Me.txtPWM1.Name = "txtPWM1"
        Me.txtPWM1.ReadOnly = True
        Me.txtPWM1.Size = New System.Drawing.Size(42, 21)
        Me.txtPWM1.TabIndex = 45
        Me.txtPWM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(297, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(58, 15)
        Me.Label73.TabIndex = 52
        Me.Label73.Text = "PWMCTL"
        '
        'txtPWM2
        '
        Me.txtPWM2.Location = New System.Drawing.Point(139, 21)
        Me.txtPWM2.Name = "txtPWM2"
        Me.txtPWM2.ReadOnly = True
        Me.txtPWM2.Size = New System.Drawing.Size(42, 21)
        Me.txtPWM2.TabIndex = 46
        Me.txtPWM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(211, 44)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(68, 15)
        Me.Label72.TabIndex = 51
        Me.Label72.Text = "PWMSFRQ"
        '
        'txtPWM3
        '
        Me.txtPWM3.Location = New System.Drawing.Point(221, 21)
        Me.txtPWM3.Name = "txtPWM3"
        Me.txtPWM3.ReadOnly = True
        Me.txtPWM3.Size = New System.Drawing.Size(42, 21)
        Me.txtPWM3.TabIndex = 47
        Me.txtPWM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(133, 44)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(60, 15)
        Me.Label71.TabIndex = 50
        Me.Label71.Text = "PWMPER"
        '
        'txtPWM4
        '
        Me.txtPWM4.Location = New System.Drawing.Point(303, 21)
        Me.txtPWM4.Name = "txtPWM4"
        Me.txtPWM4.ReadOnly = True
        Me.txtPWM4.Size = New System.Drawing.Size(42, 21)
        Me.txtPWM4.TabIndex = 48
        Me.txtPWM4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(52, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "PWMMSK"
        '
        'lblPN
        '
        Me.lblPN.AutoSize = True
        Me.lblPN.Location = New System.Drawing.Point(35, 29)
        Me.lblPN.Name = "lblPN"
        Me.lblPN.Size = New System.Drawing.Size(78, 15)
        Me.lblPN.TabIndex = 37
        Me.lblPN.Text = "Part number:"
        '
        'txtHWVer
        '
        Me.txtHWVer.BackColor = System.Drawing.SystemColors.Control
        Me.txtHWVer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHWVer.Location = New System.Drawing.Point(182, 108)
        Me.txtHWVer.Name = "txtHWVer"
        Me.txtHWVer.Size = New System.Drawing.Size(173, 14)
        Me.txtHWVer.TabIndex = 44
        Me.txtHWVer.Text = "0.0"
        '
        'lblSN
        '
        Me.lblSN.AutoSize = True
        Me.lblSN.Location = New System.Drawing.Point(35, 48)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(88, 15)
        Me.lblSN.TabIndex = 38
        Me.lblSN.Text = "Serial number:"
        '
        'txtFWVer
        '
        Me.txtFWVer.BackColor = System.Drawing.SystemColors.Control
        Me.txtFWVer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFWVer.Location = New System.Drawing.Point(182, 87)
        Me.txtFWVer.Name = "txtFWVer"
        Me.txtFWVer.Size = New System.Drawing.Size(173, 14)
        Me.txtFWVer.TabIndex = 43
        Me.txtFWVer.Text = "0.0.0.0"
        '
        'txtPartno
        '
        Me.txtPartno.BackColor = System.Drawing.SystemColors.Control
        Me.txtPartno.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPartno.Location = New System.Drawing.Point(182, 29)
        Me.txtPartno.Name = "txtPartno"
        Me.txtPartno.Size = New System.Drawing.Size(173, 14)
        Me.txtPartno.TabIndex = 39
        Me.txtPartno.Text = "LMDPxxxXXX"
        '
        'lblHWVer
        '
        Me.lblHWVer.AutoSize = True
        Me.lblHWVer.Location = New System.Drawing.Point(35, 108)
        Me.lblHWVer.Name = "lblHWVer"
        Me.lblHWVer.Size = New System.Drawing.Size(83, 15)
        Me.lblHWVer.TabIndex = 42
        Me.lblHWVer.Text = "Hardware ver:"
        '
        'txtSerNo
        '
        Me.txtSerNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtSerNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerNo.Location = New System.Drawing.Point(182, 48)
        Me.txtSerNo.Name = "txtSerNo"
        Me.txtSerNo.Size = New System.Drawing.Size(173, 14)
        Me.txtSerNo.TabIndex = 40
        Me.txtSerNo.Text = "123456789"
        '
        'lblFWVer
        '
        Me.lblFWVer.AutoSize = True
        Me.lblFWVer.Location = New System.Drawing.Point(35, 87)
        Me.lblFWVer.Name = "lblFWVer"
        Me.lblFWVer.Size = New System.Drawing.Size(81, 15)
        Me.lblFWVer.TabIndex = 41
        Me.lblFWVer.Text = "Firmware ver:"
        '
        'tbgFactory
        '
        Me.tbgFactory.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tbgFactory.Controls.Add(Me.fraConfig1)
        Me.tbgFactory.Controls.Add(Me.fraPWMft)
        Me.tbgFactory.Controls.Add(Me.fraENCft)
        Me.tbgFactory.Controls.Add(Me.fraSNft)
        Me.tbgFactory.Controls.Add(Me.fraPNft)
        Me.tbgFactory.Controls.Add(Me.fraOptionSet)
        Me.tbgFactory.Controls.Add(Me.cmdUnLock)
        Me.tbgFactory.Controls.Add(Me.txtUnlock)
        Me.tbgFactory.Controls.Add(Me.Label74)
        Me.tbgFactory.Location = New System.Drawing.Point(4, 25)
        Me.tbgFactory.Name = "tbgFactory"
        Me.tbgFactory.Size = New System.Drawing.Size(986, 325)
        Me.tbgFactory.TabIndex = 5
        Me.tbgFactory.Text = "Factory"
        '
        'fraConfig1
        '
        Me.fraConfig1.Controls.Add(Me.Label4)
        Me.fraConfig1.Controls.Add(Me.txtBV)
        Me.fraConfig1.Controls.Add(Me.txtFX)
        Me.fraConfig1.Controls.Add(Me.Label10)
        Me.fraConfig1.Controls.Add(Me.nupdnFX)
        Me.fraConfig1.Controls.Add(Me.txtAV)
        Me.fraConfig1.Controls.Add(Me.Label20)
        Me.fraConfig1.Enabled = False
        Me.fraConfig1.Location = New System.Drawing.Point(17, 202)
        Me.fraConfig1.Name = "fraConfig1"
        Me.fraConfig1.Size = New System.Drawing.Size(217, 107)
        Me.fraConfig1.TabIndex = 37
        Me.fraConfig1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 15)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Asic Version"
        '
        'txtBV
        '
        Me.txtBV.BackColor = System.Drawing.SystemColors.Window
        Me.txtBV.Location = New System.Drawing.Point(100, 48)
        Me.txtBV.Name = "txtBV"
        Me.txtBV.ReadOnly = True
        Me.txtBV.Size = New System.Drawing.Size(97, 21)
        Me.txtBV.TabIndex = 34
        Me.txtBV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFX
        '
        Me.txtFX.BackColor = System.Drawing.SystemColors.Window
        Me.txtFX.Location = New System.Drawing.Point(100, 79)
        Me.txtFX.Name = "txtFX"
        Me.txtFX.ReadOnly = True
        Me.txtFX.Size = New System.Drawing.Size(80, 21)
        Me.txtFX.TabIndex = 29
        Me.txtFX.Text = "n/a"
        Me.txtFX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 15)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Boot Version"
        '
        'nupdnFX
        '
        Me.nupdnFX.Location = New System.Drawing.Point(179, 79)
        Me.nupdnFX.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnFX.Name = "nupdnFX"
        Me.nupdnFX.Size = New System.Drawing.Size(18, 21)
        Me.nupdnFX.TabIndex = 30
        Me.nupdnFX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAV
        '
        Me.txtAV.BackColor = System.Drawing.SystemColors.Window
        Me.txtAV.Location = New System.Drawing.Point(100, 25)
        Me.txtAV.Name = "txtAV"
        Me.txtAV.ReadOnly = True
        Me.txtAV.Size = New System.Drawing.Size(97, 21)
        Me.txtAV.TabIndex = 32
        Me.txtAV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(61, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 15)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "FX"
        '
        'fraPWMft
        '
        Me.fraPWMft.Controls.Add(Me.Label76)
        Me.fraPWMft.Controls.Add(Me.Label77)
        Me.fraPWMft.Controls.Add(Me.Label78)
        Me.fraPWMft.Controls.Add(Me.Label79)
        Me.fraPWMft.Controls.Add(Me.txtCTLft)
        Me.fraPWMft.Controls.Add(Me.txtFRQft)
        Me.fraPWMft.Controls.Add(Me.txtPERft)
        Me.fraPWMft.Controls.Add(Me.txtMSKft)
        Me.fraPWMft.Enabled = False
        Me.fraPWMft.Location = New System.Drawing.Point(261, 172)
        Me.fraPWMft.Name = "fraPWMft"
        Me.fraPWMft.Size = New System.Drawing.Size(241, 62)
        Me.fraPWMft.TabIndex = 15
        Me.fraPWMft.TabStop = False
        Me.fraPWMft.Text = "PWM Set"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(194, 40)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(30, 15)
        Me.Label76.TabIndex = 15
        Me.Label76.Text = "CTL"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(133, 40)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(40, 15)
        Me.Label77.TabIndex = 14
        Me.Label77.Text = "SFRQ"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(77, 40)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(32, 15)
        Me.Label78.TabIndex = 13
        Me.Label78.Text = "PER"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(19, 40)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(32, 15)
        Me.Label79.TabIndex = 12
        Me.Label79.Text = "MSK"
        '
        'txtCTLft
        '
        Me.txtCTLft.Location = New System.Drawing.Point(188, 17)
        Me.txtCTLft.Name = "txtCTLft"
        Me.txtCTLft.Size = New System.Drawing.Size(42, 21)
        Me.txtCTLft.TabIndex = 11
        Me.txtCTLft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRQft
        '
        Me.txtFRQft.Location = New System.Drawing.Point(130, 17)
        Me.txtFRQft.Name = "txtFRQft"
        Me.txtFRQft.Size = New System.Drawing.Size(42, 21)
        Me.txtFRQft.TabIndex = 10
        Me.txtFRQft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPERft
        '
        Me.txtPERft.Location = New System.Drawing.Point(72, 17)
        Me.txtPERft.Name = "txtPERft"
        Me.txtPERft.Size = New System.Drawing.Size(42, 21)
        Me.txtPERft.TabIndex = 9
        Me.txtPERft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMSKft
        '
        Me.txtMSKft.Location = New System.Drawing.Point(14, 17)
        Me.txtMSKft.Name = "txtMSKft"
        Me.txtMSKft.Size = New System.Drawing.Size(42, 21)
        Me.txtMSKft.TabIndex = 8
        Me.txtMSKft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraENCft
        '
        Me.fraENCft.Controls.Add(Me.txtENClineFT)
        Me.fraENCft.Enabled = False
        Me.fraENCft.Location = New System.Drawing.Point(22, 136)
        Me.fraENCft.Name = "fraENCft"
        Me.fraENCft.Size = New System.Drawing.Size(197, 60)
        Me.fraENCft.TabIndex = 14
        Me.fraENCft.TabStop = False
        Me.fraENCft.Text = "Encoder Line Count"
        '
        'txtENClineFT
        '
        Me.txtENClineFT.Location = New System.Drawing.Point(59, 25)
        Me.txtENClineFT.Name = "txtENClineFT"
    End Sub

End Class
