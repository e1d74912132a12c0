Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Label48.Visible = False
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(125, 204)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(33, 12)
        Label47.TabIndex = 11
        Label47.Text = "USINT"
        Label47.Visible = False
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(125, 96)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(33, 12)
        Label46.TabIndex = 10
        Label46.Text = "USINT"
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Location = New System.Drawing.Point(125, 69)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(30, 12)
        Label45.TabIndex = 9
        Label45.Text = "BOOL"
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(125, 40)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(30, 12)
        Label44.TabIndex = 8
        Label44.Text = "BOOL"
        '
        'cboAOins100_7
        '
        cboAOins100_7.FormattingEnabled = True
        cboAOins100_7.Location = New System.Drawing.Point(19, 169)
        cboAOins100_7.Name = "cboAOins100_7"
        cboAOins100_7.Size = New System.Drawing.Size(86, 17)
        cboAOins100_7.TabIndex = 7
        '
        'cboAOins100_6
        '
        cboAOins100_6.FormattingEnabled = True
        cboAOins100_6.Location = New System.Drawing.Point(19, 142)
        cboAOins100_6.Name = "cboAOins100_6"
        cboAOins100_6.Size = New System.Drawing.Size(86, 17)
        cboAOins100_6.TabIndex = 6
        '
        'cboAOins100_5
        '
        cboAOins100_5.FormattingEnabled = True
        cboAOins100_5.Location = New System.Drawing.Point(19, 115)
        cboAOins100_5.Name = "cboAOins100_5"
        cboAOins100_5.Size = New System.Drawing.Size(86, 17)
        cboAOins100_5.TabIndex = 5
        '
        'cboAOins100_4
        '
        cboAOins100_4.Enabled = False
        cboAOins100_4.FormattingEnabled = True
        cboAOins100_4.Location = New System.Drawing.Point(18, 223)
        cboAOins100_4.Name = "cboAOins100_4"
        cboAOins100_4.Size = New System.Drawing.Size(86, 17)
        cboAOins100_4.TabIndex = 4
        cboAOins100_4.Text = "pad"
        cboAOins100_4.Visible = False
        '
        'cboAOins100_3
        '
        cboAOins100_3.Enabled = False
        cboAOins100_3.FormattingEnabled = True
        cboAOins100_3.Location = New System.Drawing.Point(18, 196)
        cboAOins100_3.Name = "cboAOins100_3"
        cboAOins100_3.Size = New System.Drawing.Size(86, 17)
        cboAOins100_3.TabIndex = 3
        cboAOins100_3.Text = "pad"
        cboAOins100_3.Visible = False
        '
        'cboAOins100_2
        '
        cboAOins100_2.FormattingEnabled = True
        cboAOins100_2.Location = New System.Drawing.Point(19, 88)
        cboAOins100_2.Name = "cboAOins100_2"
        cboAOins100_2.Size = New System.Drawing.Size(86, 17)
        cboAOins100_2.TabIndex = 2
        '
        'cboAOins100_1
        '
        cboAOins100_1.FormattingEnabled = True
        cboAOins100_1.Location = New System.Drawing.Point(19, 61)
        cboAOins100_1.Name = "cboAOins100_1"
        cboAOins100_1.Size = New System.Drawing.Size(86, 17)
        cboAOins100_1.TabIndex = 1
        '
        'cboAOins100_0
        '
        cboAOins100_0.FormattingEnabled = True
        cboAOins100_0.Location = New System.Drawing.Point(19, 34)
        cboAOins100_0.Name = "cboAOins100_0"
        cboAOins100_0.Size = New System.Drawing.Size(86, 17)
        cboAOins100_0.TabIndex = 0
        '
        'tabPNIO
        '
        tabPNIO.Controls.Add(fraRISSslot)
        tabPNIO.Controls.Add(fraPNIOtest)
        tabPNIO.Controls.Add(Label43)
        tabPNIO.Controls.Add(cmdPNIOdef)
        tabPNIO.Controls.Add(cmdPNIOset)
        tabPNIO.Controls.Add(cmdPNIOget)
        tabPNIO.Controls.Add(fraPNIOdata)
        tabPNIO.Location = New System.Drawing.Point(4, 18)
        tabPNIO.Name = "tabPNIO"
        tabPNIO.Size = New System.Drawing.Size(643, 505)
        tabPNIO.TabIndex = 6
        tabPNIO.Text = "PROFINET"
        tabPNIO.UseVisualStyleBackColor = True
        '
        'fraRISSslot
        '
        fraRISSslot.Controls.Add(cboRISS)
        fraRISSslot.Controls.Add(cmdRISSset)
        fraRISSslot.Controls.Add(cmdRISSget)
        fraRISSslot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        fraRISSslot.Location = New System.Drawing.Point(239, 417)
        fraRISSslot.Name = "fraRISSslot"
        fraRISSslot.Size = New System.Drawing.Size(196, 48)
        fraRISSslot.TabIndex = 10
        fraRISSslot.TabStop = False
        fraRISSslot.Text = "PROFINET reduced slot size (32-byte)"
        fraRISSslot.Visible = False
        '
        'cboRISS
        '
        cboRISS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboRISS.FormattingEnabled = True
        cboRISS.Location = New System.Drawing.Point(8, 19)
        cboRISS.Name = "cboRISS"
        cboRISS.Size = New System.Drawing.Size(55, 17)
        cboRISS.TabIndex = 3
        '
        'cmdRISSset
        '
        cmdRISSset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdRISSset.Location = New System.Drawing.Point(124, 19)
        cmdRISSset.Name = "cmdRISSset"
        cmdRISSset.Size = New System.Drawing.Size(49, 20)
        cmdRISSset.TabIndex = 2
        cmdRISSset.Text = "Set"
        cmdRISSset.UseVisualStyleBackColor = True
        '
        'cmdRISSget
        '
        cmdRISSget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdRISSget.Location = New System.Drawing.Point(69, 19)
        cmdRISSget.Name = "cmdRISSget"
        cmdRISSget.Size = New System.Drawing.Size(49, 20)
        cmdRISSget.TabIndex = 1
        cmdRISSget.Text = "Get"
        cmdRISSget.UseVisualStyleBackColor = True
        '
        'fraPNIOtest
        '
        fraPNIOtest.Controls.Add(cboPNIOtest)
        fraPNIOtest.Controls.Add(cmdSetPNIOtest)
        fraPNIOtest.Controls.Add(cmdGetPNIOtest)
        fraPNIOtest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        fraPNIOtest.Location = New System.Drawing.Point(12, 417)
        fraPNIOtest.Name = "fraPNIOtest"
        fraPNIOtest.Size = New System.Drawing.Size(221, 48)
        fraPNIOtest.TabIndex = 9
        fraPNIOtest.TabStop = False
        fraPNIOtest.Text = "PROFINET connection test"
        '
        'cboPNIOtest
        '
        cboPNIOtest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboPNIOtest.FormattingEnabled = True
        cboPNIOtest.Location = New System.Drawing.Point(8, 19)
        cboPNIOtest.Name = "cboPNIOtest"
        cboPNIOtest.Size = New System.Drawing.Size(64, 17)
        cboPNIOtest.TabIndex = 3
        '
        'cmdSetPNIOtest
        '
        cmdSetPNIOtest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdSetPNIOtest.Location = New System.Drawing.Point(148, 19)
        cmdSetPNIOtest.Name = "cmdSetPNIOtest"
        cmdSetPNIOtest.Size = New System.Drawing.Size(49, 20)
        cmdSetPNIOtest.TabIndex = 2
        cmdSetPNIOtest.Text = "Set"
        cmdSetPNIOtest.UseVisualStyleBackColor = True
        '
        'cmdGetPNIOtest
        '
        cmdGetPNIOtest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdGetPNIOtest.Location = New System.Drawing.Point(89, 19)
        cmdGetPNIOtest.Name = "cmdGetPNIOtest"
        cmdGetPNIOtest.Size = New System.Drawing.Size(49, 20)
        cmdGetPNIOtest.TabIndex = 1
        cmdGetPNIOtest.Text = "Get"
        cmdGetPNIOtest.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Label43.Location = New System.Drawing.Point(39, 472)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(396, 13)
        Label43.TabIndex = 8
        Label43.Text = "Hover mouse over labels to view S7-1200 I/O addressing with operand mnemonics."
        '
        'cmdPNIOdef
        '
        cmdPNIOdef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdPNIOdef.Location = New System.Drawing.Point(560, 467)
        cmdPNIOdef.Name = "cmdPNIOdef"
        cmdPNIOdef.Size = New System.Drawing.Size(66, 27)
        cmdPNIOdef.TabIndex = 7
        cmdPNIOdef.Text = "Defaults"
        cmdPNIOdef.UseVisualStyleBackColor = True
        '
        'cmdPNIOset
        '
        cmdPNIOset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdPNIOset.Location = New System.Drawing.Point(560, 429)
        cmdPNIOset.Name = "cmdPNIOset"
        cmdPNIOset.Size = New System.Drawing.Size(66, 27)
        cmdPNIOset.TabIndex = 6
        cmdPNIOset.Text = "Set"
        cmdPNIOset.UseVisualStyleBackColor = True
        '
        'cmdPNIOget
        '
        cmdPNIOget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        cmdPNIOget.Location = New System.Drawing.Point(455, 429)
        cmdPNIOget.Name = "cmdPNIOget"
        cmdPNIOget.Size = New System.Drawing.Size(66, 27)
        cmdPNIOget.TabIndex = 5
        cmdPNIOget.Text = "Get"
        cmdPNIOget.UseVisualStyleBackColor = True
        '
        'fraPNIOdata
        '
        fraPNIOdata.Controls.Add(tabIOdata)
        fraPNIOdata.Location = New System.Drawing.Point(12, 3)
        fraPNIOdata.Name = "fraPNIOdata"
        fraPNIOdata.Size = New System.Drawing.Size(622, 408)
        fraPNIOdata.TabIndex = 0
        fraPNIOdata.TabStop = False
        fraPNIOdata.Text = "IO Data "
        '
        'tabIOdata
        '
        tabIOdata.Controls.Add(tabIOouts)
        tabIOdata.Controls.Add(tabIOins)
        tabIOdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        tabIOdata.Location = New System.Drawing.Point(20, 19)
        tabIOdata.Name = "tabIOdata"
        tabIOdata.SelectedIndex = 0
        tabIOdata.Size = New System.Drawing.Size(583, 378)
        tabIOdata.TabIndex = 0
        '
        'tabIOouts
        '
        tabIOouts.Controls.Add(Label71)
        tabIOouts.Controls.Add(txtPNaddyOffset)
        tabIOouts.Controls.Add(lblO38)
        tabIOouts.Controls.Add(Reg38)
        tabIOouts.Controls.Add(lblO37)
        tabIOouts.Controls.Add(Reg37)
        tabIOouts.Controls.Add(lblO36)
        tabIOouts.Controls.Add(Reg36)
        tabIOouts.Controls.Add(lblO35)
        tabIOouts.Controls.Add(Reg35)
        tabIOouts.Controls.Add(lblO34)
        tabIOouts.Controls.Add(Reg34)
        tabIOouts.Controls.Add(lblO33)
        tabIOouts.Controls.Add(Reg33)
        tabIOouts.Controls.Add(lblO32)
        tabIOouts.Controls.Add(Reg32)
        tabIOouts.Controls.Add(lblO31)
        tabIOouts.Controls.Add(Reg31)
        tabIOouts.Controls.Add(lblO30)
        tabIOouts.Controls.Add(Reg30)
        tabIOouts.Controls.Add(lblO29)
        tabIOouts.Controls.Add(Reg29)
        tabIOouts.Controls.Add(lblO28)
        tabIOouts.Controls.Add(Reg28)
        tabIOouts.Controls.Add(lblO27)
        tabIOouts.Controls.Add(Reg27)
        tabIOouts.Controls.Add(lblO26)
        tabIOouts.Controls.Add(Reg26)
        tabIOouts.Controls.Add(lblO25)
        tabIOouts.Controls.Add(Reg25)
        tabIOouts.Controls.Add(lblO24)
        tabIOouts.Controls.Add(Reg24)
        tabIOouts.Controls.Add(lblO23)
        tabIOouts.Controls.Add(Reg23)
        tabIOouts.Controls.Add(lblO22)
        tabIOouts.Controls.Add(Reg22)
        tabIOouts.Controls.Add(lblO21)
        tabIOouts.Controls.Add(Reg21)
        tabIOouts.Controls.Add(lblO20)
        tabIOouts.Controls.Add(Reg20)
        tabIOouts.Controls.Add(lblO19)
        tabIOouts.Controls.Add(Reg19)
        tabIOouts.Controls.Add(lblO18)
        tabIOouts.Controls.Add(Reg18)
        tabIOouts.Controls.Add(lblO17)
        tabIOouts.Controls.Add(Reg17)
        tabIOouts.Controls.Add(lblO16)
        tabIOouts.Controls.Add(Reg16)
        tabIOouts.Controls.Add(lblO15)
        tabIOouts.Controls.Add(Reg15)
        tabIOouts.Controls.Add(lblO14)
        tabIOouts.Controls.Add(Reg14)
        tabIOouts.Controls.Add(lblO13)
        tabIOouts.Controls.Add(Reg13)
        tabIOouts.Controls.Add(lblO12)
        tabIOouts.Controls.Add(Reg12)
        tabIOouts.Controls.Add(lblO11)
        tabIOouts.Controls.Add(Reg11)
        tabIOouts.Controls.Add(lblO10)
        tabIOouts.Controls.Add(Reg10)
        tabIOouts.Controls.Add(lblO9)
        tabIOouts.Controls.Add(Reg9)
        tabIOouts.Controls.Add(lblO8)
        tabIOouts.Controls.Add(Reg8)
        tabIOouts.Controls.Add(lblO7)
        tabIOouts.Controls.Add(Reg7)
        tabIOouts.Controls.Add(lblO6)
        tabIOouts.Controls.Add(Reg6)
        tabIOouts.Controls.Add(lblO5)
        tabIOouts.Controls.Add(Reg5)
        tabIOouts.Controls.Add(lblO4)
        tabIOouts.Controls.Add(Reg4)
        tabIOouts.Controls.Add(lblO3)
        tabIOouts.Controls.Add(Reg3)
        tabIOouts.Controls.Add(lblO2)
        tabIOouts.Controls.Add(Reg2)
        tabIOouts.Controls.Add(lblO1)
        tabIOouts.Controls.Add(Reg1)
        tabIOouts.Controls.Add(GroupBox7)
        tabIOouts.Location = New System.Drawing.Point(4, 18)
        tabIOouts.Name = "tabIOouts"
        tabIOouts.Padding = New System.Windows.Forms.Padding(3)
        tabIOouts.Size = New System.Drawing.Size(575, 356)
        tabIOouts.TabIndex = 0
        tabIOouts.Text = "Outputs"
        tabIOouts.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.Location = New System.Drawing.Point(6, 146)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(131, 13)
        Label71.TabIndex = 2
        Label71.Text = "Starting addressing tooltip:"
        '
        'txtPNaddyOffset
        '
        txtPNaddyOffset.Location = New System.Drawing.Point(141, 145)
        txtPNaddyOffset.Name = "txtPNaddyOffset"
        txtPNaddyOffset.Size = New System.Drawing.Size(45, 17)
        txtPNaddyOffset.TabIndex = 1
        txtPNaddyOffset.Text = "n"
        txtPNaddyOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblO38
        '
        lblO38.BackColor = System.Drawing.Color.White
        lblO38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO38.Location = New System.Drawing.Point(412, 321)
        lblO38.Name = "lblO38"
        lblO38.Size = New System.Drawing.Size(55, 18)
        lblO38.TabIndex = 101
        lblO38.Tag = "l38"
        lblO38.Text = "IS"
        lblO38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg38
        '
        Reg38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg38.Location = New System.Drawing.Point(473, 324)
        Reg38.Name = "Reg38"
        Reg38.Size = New System.Drawing.Size(96, 13)
        Reg38.TabIndex = 100
        Reg38.Tag = "r38"
        Reg38.Text = "Register 38 (Str)"
        '
        'lblO37
        '
        lblO37.BackColor = System.Drawing.Color.LightGray
        lblO37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO37.Font = New System.Drawing.Font("Agency FB", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO37.Location = New System.Drawing.Point(412, 301)
        lblO37.Name = "lblO37"
        lblO37.Size = New System.Drawing.Size(60, 18)
        lblO37.TabIndex = 99
        lblO37.Tag = "l37"
        lblO37.Text = "25-28,32,33,38"
        lblO37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg37
        '
        Reg37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg37.Location = New System.Drawing.Point(473, 304)
        Reg37.Name = "Reg37"
        Reg37.Size = New System.Drawing.Size(96, 13)
        Reg37.TabIndex = 98
        Reg37.Tag = "r37"
        Reg37.Text = "Register 37 (Tggl)"
        '
        'lblO36
        '
        lblO36.BackColor = System.Drawing.Color.LightGray
        lblO36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO36.Location = New System.Drawing.Point(412, 281)
        lblO36.Name = "lblO36"
        lblO36.Size = New System.Drawing.Size(55, 18)
        lblO36.TabIndex = 97
        lblO36.Tag = "l36"
        lblO36.Text = "Reg 17-24"
        lblO36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg36
        '
        Reg36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg36.Location = New System.Drawing.Point(473, 284)
        Reg36.Name = "Reg36"
        Reg36.Size = New System.Drawing.Size(96, 13)
        Reg36.TabIndex = 96
        Reg36.Tag = "r36"
        Reg36.Text = "Register 36 (Tggl)"
        '
        'lblO35
        '
        lblO35.BackColor = System.Drawing.Color.LightGray
        lblO35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO35.Location = New System.Drawing.Point(412, 261)
        lblO35.Name = "lblO35"
        lblO35.Size = New System.Drawing.Size(55, 18)
        lblO35.TabIndex = 95
        lblO35.Tag = "l35"
        lblO35.Text = "Reg 9-16"
        lblO35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg35
        '
        Reg35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg35.Location = New System.Drawing.Point(473, 264)
        Reg35.Name = "Reg35"
        Reg35.Size = New System.Drawing.Size(96, 13)
        Reg35.TabIndex = 94
        Reg35.Tag = "r35"
        Reg35.Text = "Register 35 (Tggl)"
        '
        'lblO34
        '
        lblO34.BackColor = System.Drawing.Color.LightGray
        lblO34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO34.Location = New System.Drawing.Point(412, 241)
        lblO34.Name = "lblO34"
        lblO34.Size = New System.Drawing.Size(55, 18)
        lblO34.TabIndex = 93
        lblO34.Tag = "l34"
        lblO34.Text = "Reg 1-8"
        lblO34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg34
        '
        Reg34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg34.Location = New System.Drawing.Point(473, 244)
        Reg34.Name = "Reg34"
        Reg34.Size = New System.Drawing.Size(96, 13)
        Reg34.TabIndex = 92
        Reg34.Tag = "r34"
        Reg34.Text = "Register 34 (Tggl)"
        '
        'lblO33
        '
        lblO33.BackColor = System.Drawing.Color.White
        lblO33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO33.Location = New System.Drawing.Point(412, 221)
        lblO33.Name = "lblO33"
        lblO33.Size = New System.Drawing.Size(55, 18)
        lblO33.TabIndex = 91
        lblO33.Tag = "l33"
        lblO33.Text = "MU"
        lblO33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg33
        '
        Reg33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg33.Location = New System.Drawing.Point(473, 224)
        Reg33.Name = "Reg33"
        Reg33.Size = New System.Drawing.Size(96, 13)
        Reg33.TabIndex = 90
        Reg33.Tag = "r33"
        Reg33.Text = "Register 33 (Str)"
        '
        'lblO32
        '
        lblO32.BackColor = System.Drawing.Color.White
        lblO32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO32.Location = New System.Drawing.Point(412, 201)
        lblO32.Name = "lblO32"
        lblO32.Size = New System.Drawing.Size(55, 18)
        lblO32.TabIndex = 89
        lblO32.Tag = "l32"
        lblO32.Text = "OS"
        lblO32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg32
        '
        Reg32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg32.Location = New System.Drawing.Point(473, 204)
        Reg32.Name = "Reg32"
        Reg32.Size = New System.Drawing.Size(96, 13)
        Reg32.TabIndex = 88
        Reg32.Tag = "r32"
        Reg32.Text = "Register 32 (Str)"
        '
        'lblO31
        '
        lblO31.BackColor = System.Drawing.Color.LightGray
        lblO31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO31.Location = New System.Drawing.Point(412, 181)
        lblO31.Name = "lblO31"
        lblO31.Size = New System.Drawing.Size(55, 18)
        lblO31.TabIndex = 87
        lblO31.Tag = "l31"
        lblO31.Text = "Reg. 11"
        lblO31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg31
        '
        Reg31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg31.Location = New System.Drawing.Point(473, 184)
        Reg31.Name = "Reg31"
        Reg31.Size = New System.Drawing.Size(96, 13)
        Reg31.TabIndex = 86
        Reg31.Tag = "r31"
        Reg31.Text = "Register 31 (Tggl)"
        '
        'lblO30
        '
        lblO30.BackColor = System.Drawing.Color.LightGray
        lblO30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO30.Location = New System.Drawing.Point(412, 161)
        lblO30.Name = "lblO30"
        lblO30.Size = New System.Drawing.Size(55, 18)
        lblO30.TabIndex = 85
        lblO30.Tag = "l30"
        lblO30.Text = "Reg. 10"
        lblO30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg30
        '
        Reg30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg30.Location = New System.Drawing.Point(473, 164)
        Reg30.Name = "Reg30"
        Reg30.Size = New System.Drawing.Size(96, 13)
        Reg30.TabIndex = 84
        Reg30.Tag = "r30"
        Reg30.Text = "Register 30 (Tggl)"
        '
        'lblO29
        '
        lblO29.BackColor = System.Drawing.Color.LightGray
        lblO29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO29.Location = New System.Drawing.Point(412, 141)
        lblO29.Name = "lblO29"
        lblO29.Size = New System.Drawing.Size(55, 18)
        lblO29.TabIndex = 83
        lblO29.Tag = "l29"
        lblO29.Text = "Reg. 9"
        lblO29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg29
        '
        Reg29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg29.Location = New System.Drawing.Point(473, 144)
        Reg29.Name = "Reg29"
        Reg29.Size = New System.Drawing.Size(96, 13)
        Reg29.TabIndex = 82
        Reg29.Tag = "r29"
        Reg29.Text = "Register 29 (Tggl)"
        '
        'lblO28
        '
        lblO28.BackColor = System.Drawing.Color.White
        lblO28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO28.Location = New System.Drawing.Point(412, 121)
        lblO28.Name = "lblO28"
        lblO28.Size = New System.Drawing.Size(55, 18)
        lblO28.TabIndex = 81
        lblO28.Tag = "l28"
        lblO28.Text = "CF"
        lblO28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg28
        '
        Reg28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg28.Location = New System.Drawing.Point(473, 124)
        Reg28.Name = "Reg28"
        Reg28.Size = New System.Drawing.Size(96, 13)
        Reg28.TabIndex = 80
        Reg28.Tag = "r28"
        Reg28.Text = "Register 28 (bit)"
        '
        'lblO27
        '
        lblO27.BackColor = System.Drawing.Color.LightGray
        lblO27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO27.Location = New System.Drawing.Point(412, 101)
        lblO27.Name = "lblO27"
        lblO27.Size = New System.Drawing.Size(55, 18)
        lblO27.TabIndex = 79
        lblO27.Tag = "l27"
        lblO27.Text = "0x1B"
        lblO27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg27
        '
        Reg27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg27.Location = New System.Drawing.Point(473, 104)
        Reg27.Name = "Reg27"
        Reg27.Size = New System.Drawing.Size(96, 13)
        Reg27.TabIndex = 78
        Reg27.Tag = "r27"
        Reg27.Text = "Register 27 [U8]"
        '
        'lblO26
        '
        lblO26.BackColor = System.Drawing.Color.White
        lblO26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO26.Location = New System.Drawing.Point(412, 81)
        lblO26.Name = "lblO26"
        lblO26.Size = New System.Drawing.Size(55, 18)
        lblO26.TabIndex = 77
        lblO26.Tag = "l26"
        lblO26.Text = "TD"
        lblO26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg26
        '
        Reg26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg26.Location = New System.Drawing.Point(473, 84)
        Reg26.Name = "Reg26"
        Reg26.Size = New System.Drawing.Size(96, 13)
        Reg26.TabIndex = 76
        Reg26.Tag = "r26"
        Reg26.Text = "Register 26 (bit)"
        '
        'lblO25
        '
        lblO25.BackColor = System.Drawing.Color.White
        lblO25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO25.Location = New System.Drawing.Point(412, 61)
        lblO25.Name = "lblO25"
        lblO25.Size = New System.Drawing.Size(55, 18)
        lblO25.TabIndex = 75
        lblO25.Tag = "l25"
        lblO25.Text = "EE"
        lblO25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg25
        '
        Reg25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg25.Location = New System.Drawing.Point(473, 64)
        Reg25.Name = "Reg25"
        Reg25.Size = New System.Drawing.Size(96, 13)
        Reg25.TabIndex = 74
        Reg25.Tag = "r25"
        Reg25.Text = "Register 25 (bit)"
        '
        'lblO24
        '
        lblO24.BackColor = System.Drawing.Color.White
        lblO24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO24.Location = New System.Drawing.Point(412, 41)
        lblO24.Name = "lblO24"
        lblO24.Size = New System.Drawing.Size(55, 18)
        lblO24.TabIndex = 73
        lblO24.Tag = "l24"
        lblO24.Text = "DE"
        lblO24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg24
        '
        Reg24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg24.Location = New System.Drawing.Point(473, 44)
        Reg24.Name = "Reg24"
        Reg24.Size = New System.Drawing.Size(96, 13)
        Reg24.TabIndex = 72
        Reg24.Tag = "r24"
        Reg24.Text = "Register 24 (bit)"
        '
        'lblO23
        '
        lblO23.BackColor = System.Drawing.Color.White
        lblO23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO23.Location = New System.Drawing.Point(227, 321)
        lblO23.Name = "lblO23"
        lblO23.Size = New System.Drawing.Size(55, 18)
        lblO23.TabIndex = 71
        lblO23.Tag = "l23"
        lblO23.Text = "HI"
        lblO23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg23
        '
        Reg23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg23.Location = New System.Drawing.Point(288, 324)
        Reg23.Name = "Reg23"
        Reg23.Size = New System.Drawing.Size(96, 13)
        Reg23.TabIndex = 70
        Reg23.Tag = "r23"
        Reg23.Text = "Register 23 (U8)"
        '
        'lblO22
        '
        lblO22.BackColor = System.Drawing.Color.White
        lblO22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO22.Location = New System.Drawing.Point(227, 301)
        lblO22.Name = "lblO22"
        lblO22.Size = New System.Drawing.Size(55, 18)
        lblO22.TabIndex = 69
        lblO22.Tag = "l22"
        lblO22.Text = "HM"
        lblO22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg22
        '
        Reg22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg22.Location = New System.Drawing.Point(288, 304)
        Reg22.Name = "Reg22"
        Reg22.Size = New System.Drawing.Size(96, 13)
        Reg22.TabIndex = 68
        Reg22.Tag = "r22"
        Reg22.Text = "Register 22 (U8)"
        '
        'lblO21
        '
        lblO21.BackColor = System.Drawing.Color.White
        lblO21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO21.Location = New System.Drawing.Point(227, 281)
        lblO21.Name = "lblO21"
        lblO21.Size = New System.Drawing.Size(55, 18)
        lblO21.TabIndex = 67
        lblO21.Tag = "l21"
        lblO21.Text = "TQ"
        lblO21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg21
        '
        Reg21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg21.Location = New System.Drawing.Point(288, 284)
        Reg21.Name = "Reg21"
        Reg21.Size = New System.Drawing.Size(96, 13)
        Reg21.TabIndex = 66
        Reg21.Tag = "r21"
        Reg21.Text = "Register 21 (U8)"
        '
        'lblO20
        '
        lblO20.BackColor = System.Drawing.Color.White
        lblO20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO20.Location = New System.Drawing.Point(227, 261)
        lblO20.Name = "lblO20"
        lblO20.Size = New System.Drawing.Size(55, 18)
        lblO20.TabIndex = 65
        lblO20.Tag = "l20"
        lblO20.Text = "RC"
        lblO20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg20
        '
        Reg20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg20.Location = New System.Drawing.Point(288, 264)
        Reg20.Name = "Reg20"
        Reg20.Size = New System.Drawing.Size(96, 13)
        Reg20.TabIndex = 64
        Reg20.Tag = "r20"
        Reg20.Text = "Register 20 (U8)"
        '
        'lblO19
        '
        lblO19.BackColor = System.Drawing.Color.White
        lblO19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO19.Location = New System.Drawing.Point(227, 241)
        lblO19.Name = "lblO19"
        lblO19.Size = New System.Drawing.Size(55, 18)
        lblO19.TabIndex = 63
        lblO19.Tag = "l19"
        lblO19.Text = "OT"
        lblO19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg19
        '
        Reg19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg19.Location = New System.Drawing.Point(288, 244)
        Reg19.Name = "Reg19"
        Reg19.Size = New System.Drawing.Size(96, 13)
        Reg19.TabIndex = 62
        Reg19.Tag = "r19"
        Reg19.Text = "Register 19 (U8)"
        '
        'lblO18
        '
        lblO18.BackColor = System.Drawing.Color.White
        lblO18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO18.Location = New System.Drawing.Point(227, 221)
        lblO18.Name = "lblO18"
        lblO18.Size = New System.Drawing.Size(55, 18)
        lblO18.TabIndex = 61
        lblO18.Tag = "l18"
        lblO18.Text = "HC"
        lblO18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg18
        '
        Reg18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg18.Location = New System.Drawing.Point(288, 224)
        Reg18.Name = "Reg18"
        Reg18.Size = New System.Drawing.Size(96, 13)
        Reg18.TabIndex = 60
        Reg18.Tag = "r18"
        Reg18.Text = "Register 18 (U8)"
        '
        'lblO17
        '
        lblO17.BackColor = System.Drawing.Color.White
        lblO17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO17.Location = New System.Drawing.Point(227, 201)
        lblO17.Name = "lblO17"
        lblO17.Size = New System.Drawing.Size(55, 18)
        lblO17.TabIndex = 59
        lblO17.Tag = "l17"
        lblO17.Text = "AS"
        lblO17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg17
        '
        Reg17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg17.Location = New System.Drawing.Point(288, 204)
        Reg17.Name = "Reg17"
        Reg17.Size = New System.Drawing.Size(96, 13)
        Reg17.TabIndex = 58
        Reg17.Tag = "r17"
        Reg17.Text = "Register 17 (U8)"
        '
        'lblO16
        '
        lblO16.BackColor = System.Drawing.Color.White
        lblO16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO16.Location = New System.Drawing.Point(227, 181)
        lblO16.Name = "lblO16"
        lblO16.Size = New System.Drawing.Size(55, 18)
        lblO16.TabIndex = 57
        lblO16.Tag = "l16"
        lblO16.Text = "RD"
        lblO16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg16
        '
        Reg16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg16.Location = New System.Drawing.Point(288, 184)
        Reg16.Name = "Reg16"
        Reg16.Size = New System.Drawing.Size(96, 13)
        Reg16.TabIndex = 56
        Reg16.Tag = "r16"
        Reg16.Text = "Register 16 (U16)"
        '
        'lblO15
        '
        lblO15.BackColor = System.Drawing.Color.White
        lblO15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO15.Location = New System.Drawing.Point(227, 161)
        lblO15.Name = "lblO15"
        lblO15.Size = New System.Drawing.Size(55, 18)
        lblO15.TabIndex = 55
        lblO15.Tag = "l15"
        lblO15.Text = "ER"
        lblO15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg15
        '
        Reg15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg15.Location = New System.Drawing.Point(288, 164)
        Reg15.Name = "Reg15"
        Reg15.Size = New System.Drawing.Size(96, 13)
        Reg15.TabIndex = 54
        Reg15.Tag = "r15"
        Reg15.Text = "Register 15 (U16)"
        '
        'lblO14
        '
        lblO14.BackColor = System.Drawing.Color.White
        lblO14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO14.Location = New System.Drawing.Point(227, 141)
        lblO14.Name = "lblO14"
        lblO14.Size = New System.Drawing.Size(55, 18)
        lblO14.TabIndex = 53
        lblO14.Tag = "l14"
        lblO14.Text = "MS"
        lblO14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg14
        '
        Reg14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg14.Location = New System.Drawing.Point(288, 144)
        Reg14.Name = "Reg14"
        Reg14.Size = New System.Drawing.Size(96, 13)
        Reg14.TabIndex = 52
        Reg14.Tag = "r14"
        Reg14.Text = "Register 14 (U16)"
        '
        'lblO13
        '
        lblO13.BackColor = System.Drawing.Color.White
        lblO13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO13.Location = New System.Drawing.Point(227, 121)
        lblO13.Name = "lblO13"
        lblO13.Size = New System.Drawing.Size(55, 18)
        lblO13.TabIndex = 51
        lblO13.Tag = "l13"
        lblO13.Text = "MT"
        lblO13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg13
        '
        Reg13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg13.Location = New System.Drawing.Point(288, 124)
        Reg13.Name = "Reg13"
        Reg13.Size = New System.Drawing.Size(96, 13)
        Reg13.TabIndex = 50
        Reg13.Tag = "r13"
        Reg13.Text = "Register 13 (I32)"
        '
        'lblO12
        '
        lblO12.BackColor = System.Drawing.Color.White
        lblO12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO12.Location = New System.Drawing.Point(227, 101)
        lblO12.Name = "lblO12"
        lblO12.Size = New System.Drawing.Size(55, 18)
        lblO12.TabIndex = 49
        lblO12.Tag = "l12"
        lblO12.Text = " P"
        lblO12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg12
        '
        Reg12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg12.Location = New System.Drawing.Point(288, 104)
        Reg12.Name = "Reg12"
        Reg12.Size = New System.Drawing.Size(96, 13)
        Reg12.TabIndex = 48
        Reg12.Tag = "r12"
        Reg12.Text = "Register 12 (I32)"
        '
        'lblO11
        '
        lblO11.BackColor = System.Drawing.Color.LightGray
        lblO11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO11.Location = New System.Drawing.Point(227, 81)
        lblO11.Name = "lblO11"
        lblO11.Size = New System.Drawing.Size(55, 18)
        lblO11.TabIndex = 47
        lblO11.Tag = "l11"
        lblO11.Text = "SL"
        lblO11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg11
        '
        Reg11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg11.Location = New System.Drawing.Point(288, 84)
        Reg11.Name = "Reg11"
        Reg11.Size = New System.Drawing.Size(96, 13)
        Reg11.TabIndex = 46
        Reg11.Tag = "r11"
        Reg11.Text = "Register 11 [I32]"
        '
        'lblO10
        '
        lblO10.BackColor = System.Drawing.Color.LightGray
        lblO10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO10.Location = New System.Drawing.Point(227, 61)
        lblO10.Name = "lblO10"
        lblO10.Size = New System.Drawing.Size(55, 18)
        lblO10.TabIndex = 45
        lblO10.Tag = "l10"
        lblO10.Text = "MR"
        lblO10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg10
        '
        Reg10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg10.Location = New System.Drawing.Point(288, 64)
        Reg10.Name = "Reg10"
        Reg10.Size = New System.Drawing.Size(96, 13)
        Reg10.TabIndex = 44
        Reg10.Tag = "r10"
        Reg10.Text = "Register 10 [I32]"
        '
        'lblO9
        '
        lblO9.BackColor = System.Drawing.Color.LightGray
        lblO9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblO9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        lblO9.Location = New System.Drawing.Point(227, 41)
        lblO9.Name = "lblO9"
        lblO9.Size = New System.Drawing.Size(55, 18)
        lblO9.TabIndex = 43
        lblO9.Tag = "l9"
        lblO9.Text = "MA"
        lblO9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg9
        '
        Reg9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Reg9.Location = New System.Drawing.Point(288, 44)
        Reg9.Name = "Reg9"
        Reg9.Size = New System.Drawing.Size(96, 13)
        Reg9.TabIndex = 42
        Reg9.Tag = "r9"
        Reg9.Text = "Register 9 [I32]"
        '
        'lblO8
        '
        lblO8.BackColor = System.Drawing.Color.White
        lblO8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
End Class
