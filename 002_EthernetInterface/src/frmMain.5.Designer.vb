Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'lblO8
        '
        Me.lblO8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO8.Location = New System.Drawing.Point(24, 321)
        Me.lblO8.Name = "lblO8"
        Me.lblO8.Size = New System.Drawing.Size(55, 18)
        Me.lblO8.TabIndex = 41
        Me.lblO8.Tag = "l8"
        Me.lblO8.Text = "HT"
        Me.lblO8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg8
        '
        Me.Reg8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg8.Location = New System.Drawing.Point(85, 324)
        Me.Reg8.Name = "Reg8"
        Me.Reg8.Size = New System.Drawing.Size(96, 13)
        Me.Reg8.TabIndex = 40
        Me.Reg8.Tag = "r8"
        Me.Reg8.Text = "Register 8 (I32)"
        '
        'lblO7
        '
        Me.lblO7.BackColor = System.Drawing.Color.White
        Me.lblO7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO7.Location = New System.Drawing.Point(24, 301)
        Me.lblO7.Name = "lblO7"
        Me.lblO7.Size = New System.Drawing.Size(55, 18)
        Me.lblO7.TabIndex = 39
        Me.lblO7.Tag = "l7"
        Me.lblO7.Text = "C2"
        Me.lblO7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg7
        '
        Me.Reg7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg7.Location = New System.Drawing.Point(85, 304)
        Me.Reg7.Name = "Reg7"
        Me.Reg7.Size = New System.Drawing.Size(96, 13)
        Me.Reg7.TabIndex = 38
        Me.Reg7.Tag = "r7"
        Me.Reg7.Text = "Register 7 (I32)"
        '
        'lblO6
        '
        Me.lblO6.BackColor = System.Drawing.Color.White
        Me.lblO6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO6.Location = New System.Drawing.Point(24, 281)
        Me.lblO6.Name = "lblO6"
        Me.lblO6.Size = New System.Drawing.Size(55, 18)
        Me.lblO6.TabIndex = 37
        Me.lblO6.Tag = "l6"
        Me.lblO6.Text = "C1"
        Me.lblO6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg6
        '
        Me.Reg6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg6.Location = New System.Drawing.Point(85, 284)
        Me.Reg6.Name = "Reg6"
        Me.Reg6.Size = New System.Drawing.Size(96, 13)
        Me.Reg6.TabIndex = 36
        Me.Reg6.Tag = "r6"
        Me.Reg6.Text = "Register 6 (I32)"
        '
        'lblO5
        '
        Me.lblO5.BackColor = System.Drawing.Color.White
        Me.lblO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO5.Location = New System.Drawing.Point(24, 261)
        Me.lblO5.Name = "lblO5"
        Me.lblO5.Size = New System.Drawing.Size(55, 18)
        Me.lblO5.TabIndex = 35
        Me.lblO5.Tag = "l5"
        Me.lblO5.Text = "VM"
        Me.lblO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg5
        '
        Me.Reg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg5.Location = New System.Drawing.Point(85, 264)
        Me.Reg5.Name = "Reg5"
        Me.Reg5.Size = New System.Drawing.Size(96, 13)
        Me.Reg5.TabIndex = 34
        Me.Reg5.Tag = "r5"
        Me.Reg5.Text = "Register 5 (U32)"
        '
        'lblO4
        '
        Me.lblO4.BackColor = System.Drawing.Color.White
        Me.lblO4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO4.Location = New System.Drawing.Point(24, 241)
        Me.lblO4.Name = "lblO4"
        Me.lblO4.Size = New System.Drawing.Size(55, 18)
        Me.lblO4.TabIndex = 33
        Me.lblO4.Tag = "l4"
        Me.lblO4.Text = "VI"
        Me.lblO4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg4
        '
        Me.Reg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg4.Location = New System.Drawing.Point(85, 244)
        Me.Reg4.Name = "Reg4"
        Me.Reg4.Size = New System.Drawing.Size(96, 13)
        Me.Reg4.TabIndex = 32
        Me.Reg4.Tag = "r4"
        Me.Reg4.Text = "Register 4 (U32)"
        '
        'lblO3
        '
        Me.lblO3.BackColor = System.Drawing.Color.White
        Me.lblO3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO3.Location = New System.Drawing.Point(24, 221)
        Me.lblO3.Name = "lblO3"
        Me.lblO3.Size = New System.Drawing.Size(55, 18)
        Me.lblO3.TabIndex = 31
        Me.lblO3.Tag = "l3"
        Me.lblO3.Text = "AO"
        Me.lblO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg3
        '
        Me.Reg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg3.Location = New System.Drawing.Point(85, 224)
        Me.Reg3.Name = "Reg3"
        Me.Reg3.Size = New System.Drawing.Size(96, 13)
        Me.Reg3.TabIndex = 30
        Me.Reg3.Tag = "r3"
        Me.Reg3.Text = "Register 3 (U32)"
        '
        'lblO2
        '
        Me.lblO2.BackColor = System.Drawing.Color.White
        Me.lblO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO2.Location = New System.Drawing.Point(24, 201)
        Me.lblO2.Name = "lblO2"
        Me.lblO2.Size = New System.Drawing.Size(55, 18)
        Me.lblO2.TabIndex = 29
        Me.lblO2.Tag = "l2"
        Me.lblO2.Text = " D"
        Me.lblO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg2
        '
        Me.Reg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg2.Location = New System.Drawing.Point(85, 204)
        Me.Reg2.Name = "Reg2"
        Me.Reg2.Size = New System.Drawing.Size(96, 13)
        Me.Reg2.TabIndex = 28
        Me.Reg2.Tag = "r2"
        Me.Reg2.Text = "Register 2 (U32)"
        '
        'lblO1
        '
        Me.lblO1.BackColor = System.Drawing.Color.White
        Me.lblO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblO1.Location = New System.Drawing.Point(24, 181)
        Me.lblO1.Name = "lblO1"
        Me.lblO1.Size = New System.Drawing.Size(55, 18)
        Me.lblO1.TabIndex = 27
        Me.lblO1.Tag = "l1"
        Me.lblO1.Text = " A"
        Me.lblO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg1
        '
        Me.Reg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Reg1.Location = New System.Drawing.Point(85, 184)
        Me.Reg1.Name = "Reg1"
        Me.Reg1.Size = New System.Drawing.Size(96, 13)
        Me.Reg1.TabIndex = 26
        Me.Reg1.Tag = "r1"
        Me.Reg1.Text = "Register 1 (U32)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdAddMnem)
        Me.GroupBox7.Controls.Add(Me.Label67)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.cboPNmnem)
        Me.GroupBox7.Controls.Add(Me.cboPNoutReg)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(191, 124)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Custom"
        '
        'cmdAddMnem
        '
        Me.cmdAddMnem.Enabled = False
        Me.cmdAddMnem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAddMnem.Location = New System.Drawing.Point(130, 95)
        Me.cmdAddMnem.Name = "cmdAddMnem"
        Me.cmdAddMnem.Size = New System.Drawing.Size(43, 21)
        Me.cmdAddMnem.TabIndex = 9
        Me.cmdAddMnem.Text = "Add"
        Me.cmdAddMnem.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(126, 66)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(48, 12)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "Parameter"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(127, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Register"
        '
        'cboPNmnem
        '
        Me.cboPNmnem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cboPNmnem.FormattingEnabled = True
        Me.cboPNmnem.Location = New System.Drawing.Point(18, 63)
        Me.cboPNmnem.Name = "cboPNmnem"
        Me.cboPNmnem.Size = New System.Drawing.Size(86, 20)
        Me.cboPNmnem.Sorted = True
        Me.cboPNmnem.TabIndex = 6
        '
        'cboPNoutReg
        '
        Me.cboPNoutReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cboPNoutReg.FormattingEnabled = True
        Me.cboPNoutReg.Location = New System.Drawing.Point(18, 19)
        Me.cboPNoutReg.Name = "cboPNoutReg"
        Me.cboPNoutReg.Size = New System.Drawing.Size(86, 20)
        Me.cboPNoutReg.TabIndex = 5
        '
        'tabIOins
        '
        Me.tabIOins.Controls.Add(Me.Label72)
        Me.tabIOins.Controls.Add(Me.txtPNaddyOffsetIns)
        Me.tabIOins.Controls.Add(Me.lblI34)
        Me.tabIOins.Controls.Add(Me.Reg72)
        Me.tabIOins.Controls.Add(Me.lblI33)
        Me.tabIOins.Controls.Add(Me.Reg71)
        Me.tabIOins.Controls.Add(Me.lblI32)
        Me.tabIOins.Controls.Add(Me.Reg70)
        Me.tabIOins.Controls.Add(Me.lblI31)
        Me.tabIOins.Controls.Add(Me.Reg69)
        Me.tabIOins.Controls.Add(Me.lblI30)
        Me.tabIOins.Controls.Add(Me.Reg68)
        Me.tabIOins.Controls.Add(Me.lblI29)
        Me.tabIOins.Controls.Add(Me.Reg67)
        Me.tabIOins.Controls.Add(Me.lblI28)
        Me.tabIOins.Controls.Add(Me.Reg66)
        Me.tabIOins.Controls.Add(Me.lblI27)
        Me.tabIOins.Controls.Add(Me.Reg65)
        Me.tabIOins.Controls.Add(Me.lblI26)
        Me.tabIOins.Controls.Add(Me.Reg64)
        Me.tabIOins.Controls.Add(Me.lblI25)
        Me.tabIOins.Controls.Add(Me.Reg63)
        Me.tabIOins.Controls.Add(Me.lblI24)
        Me.tabIOins.Controls.Add(Me.Reg62)
        Me.tabIOins.Controls.Add(Me.lblI23)
        Me.tabIOins.Controls.Add(Me.Reg61)
        Me.tabIOins.Controls.Add(Me.lblI22)
        Me.tabIOins.Controls.Add(Me.Reg60)
        Me.tabIOins.Controls.Add(Me.lblI21)
        Me.tabIOins.Controls.Add(Me.Reg59)
        Me.tabIOins.Controls.Add(Me.lblI20)
        Me.tabIOins.Controls.Add(Me.Reg58)
        Me.tabIOins.Controls.Add(Me.lblI19)
        Me.tabIOins.Controls.Add(Me.Reg57)
        Me.tabIOins.Controls.Add(Me.lblI18)
        Me.tabIOins.Controls.Add(Me.Reg56)
        Me.tabIOins.Controls.Add(Me.lblI17)
        Me.tabIOins.Controls.Add(Me.Reg55)
        Me.tabIOins.Controls.Add(Me.lblI16)
        Me.tabIOins.Controls.Add(Me.Reg54)
        Me.tabIOins.Controls.Add(Me.lblI15)
        Me.tabIOins.Controls.Add(Me.Reg53)
        Me.tabIOins.Controls.Add(Me.lblI14)
        Me.tabIOins.Controls.Add(Me.Reg52)
        Me.tabIOins.Controls.Add(Me.lblI13)
        Me.tabIOins.Controls.Add(Me.Reg51)
        Me.tabIOins.Controls.Add(Me.lblI12)
        Me.tabIOins.Controls.Add(Me.Reg50)
        Me.tabIOins.Controls.Add(Me.lblI11)
        Me.tabIOins.Controls.Add(Me.Reg49)
        Me.tabIOins.Controls.Add(Me.lblI10)
        Me.tabIOins.Controls.Add(Me.Reg48)
        Me.tabIOins.Controls.Add(Me.lblI9)
        Me.tabIOins.Controls.Add(Me.Reg47)
        Me.tabIOins.Controls.Add(Me.lblI8)
        Me.tabIOins.Controls.Add(Me.Reg46)
        Me.tabIOins.Controls.Add(Me.lblI7)
        Me.tabIOins.Controls.Add(Me.Reg45)
        Me.tabIOins.Controls.Add(Me.lblI6)
        Me.tabIOins.Controls.Add(Me.Reg44)
        Me.tabIOins.Controls.Add(Me.lblI5)
        Me.tabIOins.Controls.Add(Me.Reg43)
        Me.tabIOins.Controls.Add(Me.lblI4)
        Me.tabIOins.Controls.Add(Me.Reg42)
        Me.tabIOins.Controls.Add(Me.lblI3)
        Me.tabIOins.Controls.Add(Me.Reg41)
        Me.tabIOins.Controls.Add(Me.lblI2)
        Me.tabIOins.Controls.Add(Me.Reg40)
        Me.tabIOins.Controls.Add(Me.lblI1)
        Me.tabIOins.Controls.Add(Me.Reg39)
        Me.tabIOins.Controls.Add(Me.GroupBox8)
        Me.tabIOins.Location = New System.Drawing.Point(4, 18)
        Me.tabIOins.Name = "tabIOins"
        Me.tabIOins.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIOins.Size = New System.Drawing.Size(575, 356)
        Me.tabIOins.TabIndex = 1
        Me.tabIOins.Text = "Inputs"
        Me.tabIOins.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(6, 143)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(131, 13)
        Me.Label72.TabIndex = 172
        Me.Label72.Text = "Starting addressing tooltip:"
        '
        'txtPNaddyOffsetIns
        '
        Me.txtPNaddyOffsetIns.Location = New System.Drawing.Point(141, 142)
        Me.txtPNaddyOffsetIns.Name = "txtPNaddyOffsetIns"
        Me.txtPNaddyOffsetIns.Size = New System.Drawing.Size(45, 17)
        Me.txtPNaddyOffsetIns.TabIndex = 171
        Me.txtPNaddyOffsetIns.Text = "n"
        Me.txtPNaddyOffsetIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblI34
        '
        Me.lblI34.BackColor = System.Drawing.Color.White
        Me.lblI34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI34.Location = New System.Drawing.Point(419, 318)
        Me.lblI34.Name = "lblI34"
        Me.lblI34.Size = New System.Drawing.Size(55, 18)
        Me.lblI34.TabIndex = 170
        Me.lblI34.Tag = "l72"
        Me.lblI34.Text = "SN"
        Me.lblI34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg72
        '
        Me.Reg72.Location = New System.Drawing.Point(480, 321)
        Me.Reg72.Name = "Reg72"
        Me.Reg72.Size = New System.Drawing.Size(96, 13)
        Me.Reg72.TabIndex = 169
        Me.Reg72.Tag = "r72"
        Me.Reg72.Text = "Register 72 (Str)"
        '
        'lblI33
        '
        Me.lblI33.BackColor = System.Drawing.Color.White
        Me.lblI33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI33.Location = New System.Drawing.Point(419, 298)
        Me.lblI33.Name = "lblI33"
        Me.lblI33.Size = New System.Drawing.Size(55, 18)
        Me.lblI33.TabIndex = 168
        Me.lblI33.Tag = "l71"
        Me.lblI33.Text = "MU"
        Me.lblI33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg71
        '
        Me.Reg71.Location = New System.Drawing.Point(480, 301)
        Me.Reg71.Name = "Reg71"
        Me.Reg71.Size = New System.Drawing.Size(96, 13)
        Me.Reg71.TabIndex = 167
        Me.Reg71.Tag = "r71"
        Me.Reg71.Text = "Register 71 (Str)"
        '
        'lblI32
        '
        Me.lblI32.BackColor = System.Drawing.Color.White
        Me.lblI32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI32.Location = New System.Drawing.Point(419, 278)
        Me.lblI32.Name = "lblI32"
        Me.lblI32.Size = New System.Drawing.Size(55, 18)
        Me.lblI32.TabIndex = 166
        Me.lblI32.Tag = "l70"
        Me.lblI32.Text = "IT"
        Me.lblI32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg70
        '
        Me.Reg70.Location = New System.Drawing.Point(480, 281)
        Me.Reg70.Name = "Reg70"
        Me.Reg70.Size = New System.Drawing.Size(96, 13)
        Me.Reg70.TabIndex = 165
        Me.Reg70.Tag = "r70"
        Me.Reg70.Text = "Register 70 (Str)"
        '
        'lblI31
        '
        Me.lblI31.BackColor = System.Drawing.Color.White
        Me.lblI31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI31.Location = New System.Drawing.Point(419, 258)
        Me.lblI31.Name = "lblI31"
        Me.lblI31.Size = New System.Drawing.Size(55, 18)
        Me.lblI31.TabIndex = 164
        Me.lblI31.Tag = "l69"
        Me.lblI31.Text = "LR"
        Me.lblI31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg69
        '
        Me.Reg69.Location = New System.Drawing.Point(480, 261)
        Me.Reg69.Name = "Reg69"
        Me.Reg69.Size = New System.Drawing.Size(96, 13)
        Me.Reg69.TabIndex = 163
        Me.Reg69.Tag = "r69"
        Me.Reg69.Text = "Register 69 (U8)"
        '
        'lblI30
        '
        Me.lblI30.BackColor = System.Drawing.Color.White
        Me.lblI30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI30.Location = New System.Drawing.Point(419, 238)
        Me.lblI30.Name = "lblI30"
        Me.lblI30.Size = New System.Drawing.Size(55, 18)
        Me.lblI30.TabIndex = 162
        Me.lblI30.Tag = "l68"
        Me.lblI30.Text = "ST"
        Me.lblI30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg68
        '
        Me.Reg68.Location = New System.Drawing.Point(480, 241)
        Me.Reg68.Name = "Reg68"
        Me.Reg68.Size = New System.Drawing.Size(96, 13)
        Me.Reg68.TabIndex = 161
        Me.Reg68.Tag = "r68"
        Me.Reg68.Text = "Register 68 (U8)"
        '
        'lblI29
        '
        Me.lblI29.BackColor = System.Drawing.Color.White
        Me.lblI29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI29.Location = New System.Drawing.Point(419, 218)
        Me.lblI29.Name = "lblI29"
        Me.lblI29.Size = New System.Drawing.Size(55, 18)
        Me.lblI29.TabIndex = 160
        Me.lblI29.Tag = "l67"
        Me.lblI29.Text = "VC"
        Me.lblI29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg67
        '
        Me.Reg67.Location = New System.Drawing.Point(480, 221)
        Me.Reg67.Name = "Reg67"
        Me.Reg67.Size = New System.Drawing.Size(96, 13)
        Me.Reg67.TabIndex = 159
        Me.Reg67.Tag = "r67"
        Me.Reg67.Text = "Register 67 (U8)"
        '
        'lblI28
        '
        Me.lblI28.BackColor = System.Drawing.Color.White
        Me.lblI28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI28.Location = New System.Drawing.Point(419, 198)
        Me.lblI28.Name = "lblI28"
        Me.lblI28.Size = New System.Drawing.Size(55, 18)
        Me.lblI28.TabIndex = 158
        Me.lblI28.Tag = "l66"
        Me.lblI28.Text = "MP"
        Me.lblI28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg66
        '
        Me.Reg66.Location = New System.Drawing.Point(480, 201)
        Me.Reg66.Name = "Reg66"
        Me.Reg66.Size = New System.Drawing.Size(96, 13)
        Me.Reg66.TabIndex = 157
        Me.Reg66.Tag = "r66"
        Me.Reg66.Text = "Register 66 (U8)"
        '
        'lblI27
        '
        Me.lblI27.BackColor = System.Drawing.Color.White
        Me.lblI27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI27.Location = New System.Drawing.Point(419, 178)
        Me.lblI27.Name = "lblI27"
        Me.lblI27.Size = New System.Drawing.Size(55, 18)
        Me.lblI27.TabIndex = 156
        Me.lblI27.Tag = "l65"
        Me.lblI27.Text = "MV"
        Me.lblI27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg65
        '
        Me.Reg65.Location = New System.Drawing.Point(480, 181)
        Me.Reg65.Name = "Reg65"
        Me.Reg65.Size = New System.Drawing.Size(96, 13)
        Me.Reg65.TabIndex = 155
        Me.Reg65.Tag = "r65"
        Me.Reg65.Text = "Register 65 (U8)"
        '
        'lblI26
        '
        Me.lblI26.BackColor = System.Drawing.Color.White
        Me.lblI26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI26.Location = New System.Drawing.Point(419, 158)
        Me.lblI26.Name = "lblI26"
        Me.lblI26.Size = New System.Drawing.Size(55, 18)
        Me.lblI26.TabIndex = 154
        Me.lblI26.Tag = "l64"
        Me.lblI26.Text = "TD"
        Me.lblI26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg64
        '
        Me.Reg64.Location = New System.Drawing.Point(480, 161)
        Me.Reg64.Name = "Reg64"
        Me.Reg64.Size = New System.Drawing.Size(96, 13)
        Me.Reg64.TabIndex = 153
        Me.Reg64.Tag = "r64"
        Me.Reg64.Text = "Register 64 (U8)"
        '
        'lblI25
        '
        Me.lblI25.BackColor = System.Drawing.Color.White
        Me.lblI25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI25.Location = New System.Drawing.Point(419, 138)
        Me.lblI25.Name = "lblI25"
        Me.lblI25.Size = New System.Drawing.Size(55, 18)
        Me.lblI25.TabIndex = 152
        Me.lblI25.Tag = "l63"
        Me.lblI25.Text = "EE"
        Me.lblI25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg63
        '
        Me.Reg63.Location = New System.Drawing.Point(480, 141)
        Me.Reg63.Name = "Reg63"
        Me.Reg63.Size = New System.Drawing.Size(96, 13)
        Me.Reg63.TabIndex = 151
        Me.Reg63.Tag = "r63"
        Me.Reg63.Text = "Register 63 (U8)"
        '
        'lblI24
        '
        Me.lblI24.BackColor = System.Drawing.Color.White
        Me.lblI24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI24.Location = New System.Drawing.Point(419, 118)
        Me.lblI24.Name = "lblI24"
        Me.lblI24.Size = New System.Drawing.Size(55, 18)
        Me.lblI24.TabIndex = 150
        Me.lblI24.Tag = "l62"
        Me.lblI24.Text = "DE"
        Me.lblI24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg62
        '
        Me.Reg62.Location = New System.Drawing.Point(480, 121)
        Me.Reg62.Name = "Reg62"
        Me.Reg62.Size = New System.Drawing.Size(96, 13)
        Me.Reg62.TabIndex = 149
        Me.Reg62.Tag = "r62"
        Me.Reg62.Text = "Register 62 (U8)"
        '
        'lblI23
        '
        Me.lblI23.BackColor = System.Drawing.Color.White
        Me.lblI23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI23.Location = New System.Drawing.Point(419, 98)
        Me.lblI23.Name = "lblI23"
        Me.lblI23.Size = New System.Drawing.Size(55, 18)
        Me.lblI23.TabIndex = 148
        Me.lblI23.Tag = "l61"
        Me.lblI23.Text = "TE"
        Me.lblI23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg61
        '
        Me.Reg61.Location = New System.Drawing.Point(480, 101)
        Me.Reg61.Name = "Reg61"
        Me.Reg61.Size = New System.Drawing.Size(96, 13)
        Me.Reg61.TabIndex = 147
        Me.Reg61.Tag = "r61"
        Me.Reg61.Text = "Register 61 (U8)"
        '
        'lblI22
        '
        Me.lblI22.BackColor = System.Drawing.Color.White
        Me.lblI22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI22.Location = New System.Drawing.Point(419, 78)
        Me.lblI22.Name = "lblI22"
        Me.lblI22.Size = New System.Drawing.Size(55, 18)
        Me.lblI22.TabIndex = 146
        Me.lblI22.Tag = "l60"
        Me.lblI22.Text = "OF"
        Me.lblI22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg60
        '
        Me.Reg60.Location = New System.Drawing.Point(480, 81)
        Me.Reg60.Name = "Reg60"
        Me.Reg60.Size = New System.Drawing.Size(96, 13)
        Me.Reg60.TabIndex = 145
        Me.Reg60.Tag = "r60"
        Me.Reg60.Text = "Register 60 (U8)"
        '
        'lblI21
        '
        Me.lblI21.BackColor = System.Drawing.Color.White
        Me.lblI21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI21.Location = New System.Drawing.Point(226, 318)
        Me.lblI21.Name = "lblI21"
        Me.lblI21.Size = New System.Drawing.Size(55, 18)
        Me.lblI21.TabIndex = 144
        Me.lblI21.Tag = "l59"
        Me.lblI21.Text = "TQ"
        Me.lblI21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg59
        '
        Me.Reg59.Location = New System.Drawing.Point(287, 321)
        Me.Reg59.Name = "Reg59"
        Me.Reg59.Size = New System.Drawing.Size(96, 13)
        Me.Reg59.TabIndex = 143
        Me.Reg59.Tag = "r59"
        Me.Reg59.Text = "Register 59 (U8)"
        '
        'lblI20
        '
        Me.lblI20.BackColor = System.Drawing.Color.White
        Me.lblI20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI20.Location = New System.Drawing.Point(226, 298)
        Me.lblI20.Name = "lblI20"
        Me.lblI20.Size = New System.Drawing.Size(55, 18)
        Me.lblI20.TabIndex = 142
        Me.lblI20.Tag = "l58"
        Me.lblI20.Text = "RC"
        Me.lblI20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg58
        '
        Me.Reg58.Location = New System.Drawing.Point(287, 301)
        Me.Reg58.Name = "Reg58"
        Me.Reg58.Size = New System.Drawing.Size(96, 13)
        Me.Reg58.TabIndex = 141
        Me.Reg58.Tag = "r58"
        Me.Reg58.Text = "Register 58 (U8)"
        '
        'lblI19
        '
        Me.lblI19.BackColor = System.Drawing.Color.White
        Me.lblI19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI19.Location = New System.Drawing.Point(226, 278)
        Me.lblI19.Name = "lblI19"
        Me.lblI19.Size = New System.Drawing.Size(55, 18)
        Me.lblI19.TabIndex = 140
        Me.lblI19.Tag = "l57"
        Me.lblI19.Text = "IN"
        Me.lblI19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg57
        '
        Me.Reg57.Location = New System.Drawing.Point(287, 281)
        Me.Reg57.Name = "Reg57"
        Me.Reg57.Size = New System.Drawing.Size(96, 13)
        Me.Reg57.TabIndex = 139
        Me.Reg57.Tag = "r57"
        Me.Reg57.Text = "Register 57 (U8)"
        '
        'lblI18
        '
        Me.lblI18.BackColor = System.Drawing.Color.White
        Me.lblI18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI18.Location = New System.Drawing.Point(226, 258)
        Me.lblI18.Name = "lblI18"
        Me.lblI18.Size = New System.Drawing.Size(55, 18)
        Me.lblI18.TabIndex = 138
        Me.lblI18.Tag = "l56"
        Me.lblI18.Text = "HC"
        Me.lblI18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg56
        '
        Me.Reg56.Location = New System.Drawing.Point(287, 261)
        Me.Reg56.Name = "Reg56"
        Me.Reg56.Size = New System.Drawing.Size(96, 13)
        Me.Reg56.TabIndex = 137
        Me.Reg56.Tag = "r56"
        Me.Reg56.Text = "Register 56 (U8)"
        '
        'lblI17
        '
        Me.lblI17.BackColor = System.Drawing.Color.White
        Me.lblI17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI17.Location = New System.Drawing.Point(226, 238)
        Me.lblI17.Name = "lblI17"
        Me.lblI17.Size = New System.Drawing.Size(55, 18)
        Me.lblI17.TabIndex = 136
        Me.lblI17.Tag = "l55"
        Me.lblI17.Text = "AS"
        Me.lblI17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg55
        '
        Me.Reg55.Location = New System.Drawing.Point(287, 241)
        Me.Reg55.Name = "Reg55"
        Me.Reg55.Size = New System.Drawing.Size(96, 13)
        Me.Reg55.TabIndex = 135
        Me.Reg55.Tag = "r55"
        Me.Reg55.Text = "Register 55 (U8)"
        '
        'lblI16
        '
        Me.lblI16.BackColor = System.Drawing.Color.White
        Me.lblI16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI16.Location = New System.Drawing.Point(226, 218)
        Me.lblI16.Name = "lblI16"
        Me.lblI16.Size = New System.Drawing.Size(55, 18)
        Me.lblI16.TabIndex = 134
        Me.lblI16.Tag = "l54"
        Me.lblI16.Text = "RD"
        Me.lblI16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg54
        '
        Me.Reg54.Location = New System.Drawing.Point(287, 221)
        Me.Reg54.Name = "Reg54"
        Me.Reg54.Size = New System.Drawing.Size(96, 13)
        Me.Reg54.TabIndex = 133
        Me.Reg54.Tag = "r54"
        Me.Reg54.Text = "Register 54 (U16)"
        '
        'lblI15
        '
        Me.lblI15.BackColor = System.Drawing.Color.White
        Me.lblI15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI15.Location = New System.Drawing.Point(226, 198)
        Me.lblI15.Name = "lblI15"
        Me.lblI15.Size = New System.Drawing.Size(55, 18)
        Me.lblI15.TabIndex = 132
        Me.lblI15.Tag = "l53"
        Me.lblI15.Text = "ER"
        Me.lblI15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg53
        '
        Me.Reg53.Location = New System.Drawing.Point(287, 201)
        Me.Reg53.Name = "Reg53"
        Me.Reg53.Size = New System.Drawing.Size(96, 13)
        Me.Reg53.TabIndex = 131
        Me.Reg53.Tag = "r53"
        Me.Reg53.Text = "Register 53 (U16)"
        '
        'lblI14
        '
        Me.lblI14.BackColor = System.Drawing.Color.White
        Me.lblI14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI14.Location = New System.Drawing.Point(226, 178)
        Me.lblI14.Name = "lblI14"
        Me.lblI14.Size = New System.Drawing.Size(55, 18)
        Me.lblI14.TabIndex = 130
        Me.lblI14.Tag = "l52"
        Me.lblI14.Text = "AF"
        Me.lblI14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg52
        '
        Me.Reg52.Location = New System.Drawing.Point(287, 181)
        Me.Reg52.Name = "Reg52"
        Me.Reg52.Size = New System.Drawing.Size(96, 13)
        Me.Reg52.TabIndex = 129
        Me.Reg52.Tag = "r52"
        Me.Reg52.Text = "Register 52 (U16)"
        '
        'lblI13
        '
        Me.lblI13.BackColor = System.Drawing.Color.White
        Me.lblI13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI13.Location = New System.Drawing.Point(226, 158)
        Me.lblI13.Name = "lblI13"
        Me.lblI13.Size = New System.Drawing.Size(55, 18)
        Me.lblI13.TabIndex = 128
        Me.lblI13.Tag = "l51"
        Me.lblI13.Text = "AO"
        Me.lblI13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg51
        '
        Me.Reg51.Location = New System.Drawing.Point(287, 161)
        Me.Reg51.Name = "Reg51"
        Me.Reg51.Size = New System.Drawing.Size(96, 13)
        Me.Reg51.TabIndex = 127
        Me.Reg51.Tag = "r51"
        Me.Reg51.Text = "Register 51 (I32)"
        '
        'lblI12
        '
        Me.lblI12.BackColor = System.Drawing.Color.White
        Me.lblI12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI12.Location = New System.Drawing.Point(226, 138)
        Me.lblI12.Name = "lblI12"
        Me.lblI12.Size = New System.Drawing.Size(55, 18)
        Me.lblI12.TabIndex = 126
        Me.lblI12.Tag = "l50"
        Me.lblI12.Text = " P"
        Me.lblI12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg50
        '
        Me.Reg50.Location = New System.Drawing.Point(287, 141)
        Me.Reg50.Name = "Reg50"
        Me.Reg50.Size = New System.Drawing.Size(96, 13)
        Me.Reg50.TabIndex = 125
        Me.Reg50.Tag = "r50"
        Me.Reg50.Text = "Register 50 (I32)"
        '
        'lblI11
        '
        Me.lblI11.BackColor = System.Drawing.Color.White
        Me.lblI11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI11.Location = New System.Drawing.Point(226, 118)
        Me.lblI11.Name = "lblI11"
        Me.lblI11.Size = New System.Drawing.Size(55, 18)
        Me.lblI11.TabIndex = 124
        Me.lblI11.Tag = "l49"
        Me.lblI11.Text = "MS"
        Me.lblI11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg49
        '
        Me.Reg49.Location = New System.Drawing.Point(287, 121)
        Me.Reg49.Name = "Reg49"
        Me.Reg49.Size = New System.Drawing.Size(96, 13)
        Me.Reg49.TabIndex = 123
        Me.Reg49.Tag = "r49"
        Me.Reg49.Text = "Register 49 (I32)"
        '
        'lblI10
        '
        Me.lblI10.BackColor = System.Drawing.Color.White
        Me.lblI10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI10.Location = New System.Drawing.Point(226, 98)
        Me.lblI10.Name = "lblI10"
        Me.lblI10.Size = New System.Drawing.Size(55, 18)
        Me.lblI10.TabIndex = 122
        Me.lblI10.Tag = "l48"
        Me.lblI10.Text = "PC"
        Me.lblI10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg48
        '
        Me.Reg48.Location = New System.Drawing.Point(287, 101)
        Me.Reg48.Name = "Reg48"
        Me.Reg48.Size = New System.Drawing.Size(96, 13)
        Me.Reg48.TabIndex = 121
        Me.Reg48.Tag = "r48"
        Me.Reg48.Text = "Register 48 (I32)"
        '
        'lblI9
        '
        Me.lblI9.BackColor = System.Drawing.Color.White
        Me.lblI9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI9.Location = New System.Drawing.Point(226, 78)
        Me.lblI9.Name = "lblI9"
        Me.lblI9.Size = New System.Drawing.Size(55, 18)
        Me.lblI9.TabIndex = 120
        Me.lblI9.Tag = "l47"
        Me.lblI9.Text = " V"
        Me.lblI9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg47
        '
        Me.Reg47.Location = New System.Drawing.Point(287, 81)
        Me.Reg47.Name = "Reg47"
        Me.Reg47.Size = New System.Drawing.Size(96, 13)
        Me.Reg47.TabIndex = 119
        Me.Reg47.Tag = "r47"
        Me.Reg47.Text = "Register 47 (I32)"
        '
        'lblI8
        '
        Me.lblI8.BackColor = System.Drawing.Color.White
        Me.lblI8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI8.Location = New System.Drawing.Point(24, 318)
        Me.lblI8.Name = "lblI8"
        Me.lblI8.Size = New System.Drawing.Size(55, 18)
        Me.lblI8.TabIndex = 118
        Me.lblI8.Tag = "l46"
        Me.lblI8.Text = "LL"
        Me.lblI8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg46
        '
        Me.Reg46.Location = New System.Drawing.Point(85, 321)
        Me.Reg46.Name = "Reg46"
        Me.Reg46.Size = New System.Drawing.Size(96, 13)
        Me.Reg46.TabIndex = 117
        Me.Reg46.Tag = "r46"
        Me.Reg46.Text = "Register 46 (I32)"
        '
        'lblI7
        '
        Me.lblI7.BackColor = System.Drawing.Color.White
        Me.lblI7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI7.Location = New System.Drawing.Point(24, 298)
        Me.lblI7.Name = "lblI7"
        Me.lblI7.Size = New System.Drawing.Size(55, 18)
        Me.lblI7.TabIndex = 116
        Me.lblI7.Tag = "l45"
        Me.lblI7.Text = "C2"
        Me.lblI7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg45
        '
        Me.Reg45.Location = New System.Drawing.Point(85, 301)
        Me.Reg45.Name = "Reg45"
        Me.Reg45.Size = New System.Drawing.Size(96, 13)
        Me.Reg45.TabIndex = 115
        Me.Reg45.Tag = "r45"
        Me.Reg45.Text = "Register 45 (I32)"
        '
        'lblI6
        '
        Me.lblI6.BackColor = System.Drawing.Color.White
        Me.lblI6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI6.Location = New System.Drawing.Point(24, 278)
        Me.lblI6.Name = "lblI6"
        Me.lblI6.Size = New System.Drawing.Size(55, 18)
        Me.lblI6.TabIndex = 114
        Me.lblI6.Tag = "l44"
        Me.lblI6.Text = "C1"
        Me.lblI6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg44
        '
        Me.Reg44.Location = New System.Drawing.Point(85, 281)
        Me.Reg44.Name = "Reg44"
        Me.Reg44.Size = New System.Drawing.Size(96, 13)
        Me.Reg44.TabIndex = 113
        Me.Reg44.Tag = "r44"
        Me.Reg44.Text = "Register 44 (I32)"
        '
        'lblI5
        '
        Me.lblI5.BackColor = System.Drawing.Color.White
        Me.lblI5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI5.Location = New System.Drawing.Point(24, 258)
        Me.lblI5.Name = "lblI5"
        Me.lblI5.Size = New System.Drawing.Size(55, 18)
        Me.lblI5.TabIndex = 112
        Me.lblI5.Tag = "l43"
        Me.lblI5.Text = "VM"
        Me.lblI5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg43
        '
        Me.Reg43.Location = New System.Drawing.Point(85, 261)
        Me.Reg43.Name = "Reg43"
        Me.Reg43.Size = New System.Drawing.Size(96, 13)
        Me.Reg43.TabIndex = 111
        Me.Reg43.Tag = "r43"
        Me.Reg43.Text = "Register 43 (U32)"
        '
        'lblI4
        '
        Me.lblI4.BackColor = System.Drawing.Color.White
        Me.lblI4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI4.Location = New System.Drawing.Point(24, 238)
        Me.lblI4.Name = "lblI4"
        Me.lblI4.Size = New System.Drawing.Size(55, 18)
        Me.lblI4.TabIndex = 110
        Me.lblI4.Tag = "l42"
        Me.lblI4.Text = "VI"
        Me.lblI4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg42
        '
        Me.Reg42.Location = New System.Drawing.Point(85, 241)
        Me.Reg42.Name = "Reg42"
        Me.Reg42.Size = New System.Drawing.Size(96, 13)
        Me.Reg42.TabIndex = 109
        Me.Reg42.Tag = "r42"
        Me.Reg42.Text = "Register 42 (U32)"
        '
        'lblI3
        '
        Me.lblI3.BackColor = System.Drawing.Color.White
        Me.lblI3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI3.Location = New System.Drawing.Point(24, 218)
        Me.lblI3.Name = "lblI3"
        Me.lblI3.Size = New System.Drawing.Size(55, 18)
        Me.lblI3.TabIndex = 108
        Me.lblI3.Tag = "l41"
        Me.lblI3.Text = "TS"
        Me.lblI3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg41
        '
        Me.Reg41.Location = New System.Drawing.Point(85, 221)
        Me.Reg41.Name = "Reg41"
        Me.Reg41.Size = New System.Drawing.Size(96, 13)
        Me.Reg41.TabIndex = 107
        Me.Reg41.Tag = "r41"
        Me.Reg41.Text = "Register 41 (U32)"
        '
        'lblI2
        '
        Me.lblI2.BackColor = System.Drawing.Color.White
        Me.lblI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI2.Location = New System.Drawing.Point(24, 198)
        Me.lblI2.Name = "lblI2"
        Me.lblI2.Size = New System.Drawing.Size(55, 18)
        Me.lblI2.TabIndex = 106
        Me.lblI2.Tag = "l40"
        Me.lblI2.Text = " D"
        Me.lblI2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg40
        '
        Me.Reg40.Location = New System.Drawing.Point(85, 201)
        Me.Reg40.Name = "Reg40"
        Me.Reg40.Size = New System.Drawing.Size(96, 13)
        Me.Reg40.TabIndex = 105
        Me.Reg40.Tag = "r40"
        Me.Reg40.Text = "Register 40 (U32)"
        '
        'lblI1
        '
        Me.lblI1.BackColor = System.Drawing.Color.White
        Me.lblI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI1.Location = New System.Drawing.Point(24, 178)
        Me.lblI1.Name = "lblI1"
        Me.lblI1.Size = New System.Drawing.Size(55, 18)
        Me.lblI1.TabIndex = 104
        Me.lblI1.Tag = "l39"
        Me.lblI1.Text = " A"
        Me.lblI1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reg39
        '
        Me.Reg39.Location = New System.Drawing.Point(85, 181)
        Me.Reg39.Name = "Reg39"
        Me.Reg39.Size = New System.Drawing.Size(96, 13)
        Me.Reg39.TabIndex = 103
        Me.Reg39.Tag = "r39"
        Me.Reg39.Text = "Register 39 (U32)"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdAddMnem2)
        Me.GroupBox8.Controls.Add(Me.Label182)
        Me.GroupBox8.Controls.Add(Me.Label183)
        Me.GroupBox8.Controls.Add(Me.cboPNmnem2)
        Me.GroupBox8.Controls.Add(Me.cboPNoutReg2)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(191, 124)
        Me.GroupBox8.TabIndex = 102
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Custom"
        '
        'cmdAddMnem2
        '
        Me.cmdAddMnem2.Enabled = False
        Me.cmdAddMnem2.Location = New System.Drawing.Point(130, 95)
        Me.cmdAddMnem2.Name = "cmdAddMnem2"
        Me.cmdAddMnem2.Size = New System.Drawing.Size(43, 21)
        Me.cmdAddMnem2.TabIndex = 9
        Me.cmdAddMnem2.Text = "Add"
        Me.cmdAddMnem2.UseVisualStyleBackColor = True
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(126, 66)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(48, 12)
        Me.Label182.TabIndex = 8
        Me.Label182.Text = "Parameter"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(127, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(40, 12)
        Me.Label183.TabIndex = 7
        Me.Label183.Text = "Register"
        '
        'cboPNmnem2
        '
        Me.cboPNmnem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cboPNmnem2.FormattingEnabled = True
        Me.cboPNmnem2.Location = New System.Drawing.Point(18, 66)
        Me.cboPNmnem2.Name = "cboPNmnem2"
        Me.cboPNmnem2.Size = New System.Drawing.Size(86, 20)
        Me.cboPNmnem2.Sorted = True
        Me.cboPNmnem2.TabIndex = 6
        '
        'cboPNoutReg2
        '
        Me.cboPNoutReg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cboPNoutReg2.FormattingEnabled = True
        Me.cboPNoutReg2.Location = New System.Drawing.Point(18, 19)
        Me.cboPNoutReg2.Name = "cboPNoutReg2"
        Me.cboPNoutReg2.Size = New System.Drawing.Size(86, 20)
        Me.cboPNoutReg2.TabIndex = 5
        '
        'tabDevTest
        '
        Me.tabDevTest.Controls.Add(Me.zzzIsConnected)
        Me.tabDevTest.Controls.Add(Me.cmdTestAES)
        Me.tabDevTest.Controls.Add(Me.cmdSalt)
        Me.tabDevTest.Controls.Add(Me.zzzMultiPack)
        Me.tabDevTest.Controls.Add(Me.cmdBroadcastBurst)
        Me.tabDevTest.Controls.Add(Me.chkBurstRpt)
        Me.tabDevTest.Controls.Add(Me.cmdMultiCst)
        Me.tabDevTest.Controls.Add(Me.cmdRxUpgrade)
        Me.tabDevTest.Controls.Add(Me.chkTestC2)
        Me.tabDevTest.Controls.Add(Me.zzzzBtnC2)
        Me.tabDevTest.Controls.Add(Me.chkclrkPSonMax)
        Me.tabDevTest.Controls.Add(Me.txtClrk2)
        Me.tabDevTest.Controls.Add(Me.txtClrk1)
        Me.tabDevTest.Controls.Add(Me.chkClark)
        Me.tabDevTest.Controls.Add(Me.zzzcmdClark)
        Me.tabDevTest.Controls.Add(Me.chkDontProc)
        Me.tabDevTest.Controls.Add(Me.zzzDebugLoopPK)
        Me.tabDevTest.Controls.Add(Me.Label37)
        Me.tabDevTest.Controls.Add(Me.Label36)
        Me.tabDevTest.Controls.Add(Me.lblMaxTime)
        Me.tabDevTest.Controls.Add(Me.chkERpause)
        Me.tabDevTest.Controls.Add(Me.chkAbort)
        Me.tabDevTest.Controls.Add(Me.lblDebugTime)
        Me.tabDevTest.Controls.Add(Me.chkRun)
        Me.tabDevTest.Controls.Add(Me.txtLoopCnt)
        Me.tabDevTest.Controls.Add(Me.Label19)
        Me.tabDevTest.Controls.Add(Me.txtTest)
        Me.tabDevTest.Controls.Add(Me.cmdTest)
        Me.tabDevTest.Location = New System.Drawing.Point(4, 18)
        Me.tabDevTest.Name = "tabDevTest"
        Me.tabDevTest.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDevTest.Size = New System.Drawing.Size(643, 505)
        Me.tabDevTest.TabIndex = 1
        Me.tabDevTest.Text = "Dev testing"
        Me.tabDevTest.UseVisualStyleBackColor = True
        '
        'zzzIsConnected
        '
        Me.zzzIsConnected.Location = New System.Drawing.Point(45, 358)
        Me.zzzIsConnected.Name = "zzzIsConnected"
        Me.zzzIsConnected.Size = New System.Drawing.Size(100, 20)
        Me.zzzIsConnected.TabIndex = 52
        Me.zzzIsConnected.Text = "Is Connected?"
        Me.zzzIsConnected.UseVisualStyleBackColor = True
        '
        'cmdTestAES
        '
        Me.cmdTestAES.Location = New System.Drawing.Point(534, 476)
        Me.cmdTestAES.Name = "cmdTestAES"
        Me.cmdTestAES.Size = New System.Drawing.Size(75, 23)
        Me.cmdTestAES.TabIndex = 51
        Me.cmdTestAES.Text = "Show AES"
        Me.cmdTestAES.UseVisualStyleBackColor = True
        '
        'cmdSalt
        '
        Me.cmdSalt.Location = New System.Drawing.Point(39, 461)
    End Sub

End Class
