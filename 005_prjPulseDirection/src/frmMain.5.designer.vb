Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txtENClineFT.Size = New System.Drawing.Size(83, 21)
        Me.txtENClineFT.TabIndex = 0
        Me.txtENClineFT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraSNft
        '
        Me.fraSNft.Controls.Add(Me.txtSNft)
        Me.fraSNft.Enabled = False
        Me.fraSNft.Location = New System.Drawing.Point(261, 117)
        Me.fraSNft.Name = "fraSNft"
        Me.fraSNft.Size = New System.Drawing.Size(241, 49)
        Me.fraSNft.TabIndex = 13
        Me.fraSNft.TabStop = False
        Me.fraSNft.Text = "Serial Number"
        '
        'txtSNft
        '
        Me.txtSNft.Location = New System.Drawing.Point(16, 19)
        Me.txtSNft.MaxLength = 15
        Me.txtSNft.Name = "txtSNft"
        Me.txtSNft.Size = New System.Drawing.Size(211, 21)
        Me.txtSNft.TabIndex = 0
        Me.txtSNft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraPNft
        '
        Me.fraPNft.Controls.Add(Me.txtPNft)
        Me.fraPNft.Enabled = False
        Me.fraPNft.Location = New System.Drawing.Point(261, 62)
        Me.fraPNft.Name = "fraPNft"
        Me.fraPNft.Size = New System.Drawing.Size(241, 49)
        Me.fraPNft.TabIndex = 12
        Me.fraPNft.TabStop = False
        Me.fraPNft.Text = "Part Number"
        '
        'txtPNft
        '
        Me.txtPNft.Location = New System.Drawing.Point(16, 19)
        Me.txtPNft.MaxLength = 31
        Me.txtPNft.Name = "txtPNft"
        Me.txtPNft.Size = New System.Drawing.Size(211, 21)
        Me.txtPNft.TabIndex = 0
        Me.txtPNft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraOptionSet
        '
        Me.fraOptionSet.Controls.Add(Me.Label75)
        Me.fraOptionSet.Controls.Add(Me.txtOpt3)
        Me.fraOptionSet.Controls.Add(Me.txtOpt2)
        Me.fraOptionSet.Controls.Add(Me.txtOpt1)
        Me.fraOptionSet.Enabled = False
        Me.fraOptionSet.Location = New System.Drawing.Point(22, 62)
        Me.fraOptionSet.Name = "fraOptionSet"
        Me.fraOptionSet.Size = New System.Drawing.Size(197, 64)
        Me.fraOptionSet.TabIndex = 11
        Me.fraOptionSet.TabStop = False
        Me.fraOptionSet.Text = "Options Set"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(28, 42)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(142, 15)
        Me.Label75.TabIndex = 3
        Me.Label75.Text = "  Byte1       Byte2      Byte3"
        '
        'txtOpt3
        '
        Me.txtOpt3.Location = New System.Drawing.Point(127, 19)
        Me.txtOpt3.Name = "txtOpt3"
        Me.txtOpt3.Size = New System.Drawing.Size(42, 21)
        Me.txtOpt3.TabIndex = 2
        Me.txtOpt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpt2
        '
        Me.txtOpt2.Location = New System.Drawing.Point(79, 19)
        Me.txtOpt2.Name = "txtOpt2"
        Me.txtOpt2.Size = New System.Drawing.Size(42, 21)
        Me.txtOpt2.TabIndex = 1
        Me.txtOpt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpt1
        '
        Me.txtOpt1.Location = New System.Drawing.Point(31, 19)
        Me.txtOpt1.Name = "txtOpt1"
        Me.txtOpt1.Size = New System.Drawing.Size(42, 21)
        Me.txtOpt1.TabIndex = 0
        Me.txtOpt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Location = New System.Drawing.Point(366, 28)
        Me.cmdUnLock.Name = "cmdUnLock"
        Me.cmdUnLock.Size = New System.Drawing.Size(34, 22)
        Me.cmdUnLock.TabIndex = 10
        Me.cmdUnLock.Text = "Ok"
        Me.cmdUnLock.UseVisualStyleBackColor = True
        '
        'txtUnlock
        '
        Me.txtUnlock.Location = New System.Drawing.Point(267, 28)
        Me.txtUnlock.Name = "txtUnlock"
        Me.txtUnlock.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUnlock.Size = New System.Drawing.Size(93, 21)
        Me.txtUnlock.TabIndex = 9
        Me.txtUnlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(41, 31)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(190, 12)
        Me.Label74.TabIndex = 8
        Me.Label74.Text = "Enter FT unlock code then click 'Ok':"
        '
        'fraDevIDb
        '
        Me.fraDevIDb.Controls.Add(Me.txtHWVerB)
        Me.fraDevIDb.Controls.Add(Me.txtFWVerB)
        Me.fraDevIDb.Controls.Add(Me.txtSerNoB)
        Me.fraDevIDb.Controls.Add(Me.txtPartnoB)
        Me.fraDevIDb.Controls.Add(Me.lblHWVerB)
        Me.fraDevIDb.Controls.Add(Me.lblFWVerB)
        Me.fraDevIDb.Controls.Add(Me.lblSNb)
        Me.fraDevIDb.Controls.Add(Me.lblPNb)
        Me.fraDevIDb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.fraDevIDb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDevIDb.Location = New System.Drawing.Point(709, 536)
        Me.fraDevIDb.Name = "fraDevIDb"
        Me.fraDevIDb.Size = New System.Drawing.Size(142, 37)
        Me.fraDevIDb.TabIndex = 18
        Me.fraDevIDb.TabStop = False
        Me.fraDevIDb.Text = "Device information"
        '
        'txtHWVerB
        '
        Me.txtHWVerB.BackColor = System.Drawing.SystemColors.Control
        Me.txtHWVerB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHWVerB.Location = New System.Drawing.Point(167, 119)
        Me.txtHWVerB.Name = "txtHWVerB"
        Me.txtHWVerB.Size = New System.Drawing.Size(173, 14)
        Me.txtHWVerB.TabIndex = 7
        Me.txtHWVerB.Text = "0.0"
        '
        'txtFWVerB
        '
        Me.txtFWVerB.BackColor = System.Drawing.SystemColors.Control
        Me.txtFWVerB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFWVerB.Location = New System.Drawing.Point(167, 98)
        Me.txtFWVerB.Name = "txtFWVerB"
        Me.txtFWVerB.Size = New System.Drawing.Size(173, 14)
        Me.txtFWVerB.TabIndex = 6
        Me.txtFWVerB.Text = "0.0.0.0"
        '
        'txtSerNoB
        '
        Me.txtSerNoB.BackColor = System.Drawing.SystemColors.Control
        Me.txtSerNoB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerNoB.Location = New System.Drawing.Point(167, 56)
        Me.txtSerNoB.Name = "txtSerNoB"
        Me.txtSerNoB.Size = New System.Drawing.Size(173, 14)
        Me.txtSerNoB.TabIndex = 5
        Me.txtSerNoB.Text = "123456789"
        '
        'txtPartnoB
        '
        Me.txtPartnoB.BackColor = System.Drawing.SystemColors.Control
        Me.txtPartnoB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPartnoB.Location = New System.Drawing.Point(167, 37)
        Me.txtPartnoB.Name = "txtPartnoB"
        Me.txtPartnoB.Size = New System.Drawing.Size(173, 14)
        Me.txtPartnoB.TabIndex = 4
        Me.txtPartnoB.Text = "LMDPxxXXX"
        '
        'lblHWVerB
        '
        Me.lblHWVerB.AutoSize = True
        Me.lblHWVerB.Location = New System.Drawing.Point(20, 119)
        Me.lblHWVerB.Name = "lblHWVerB"
        Me.lblHWVerB.Size = New System.Drawing.Size(83, 15)
        Me.lblHWVerB.TabIndex = 3
        Me.lblHWVerB.Text = "Hardware ver:"
        '
        'lblFWVerB
        '
        Me.lblFWVerB.AutoSize = True
        Me.lblFWVerB.Location = New System.Drawing.Point(20, 98)
        Me.lblFWVerB.Name = "lblFWVerB"
        Me.lblFWVerB.Size = New System.Drawing.Size(81, 15)
        Me.lblFWVerB.TabIndex = 2
        Me.lblFWVerB.Text = "Firmware ver:"
        '
        'lblSNb
        '
        Me.lblSNb.AutoSize = True
        Me.lblSNb.Location = New System.Drawing.Point(20, 56)
        Me.lblSNb.Name = "lblSNb"
        Me.lblSNb.Size = New System.Drawing.Size(88, 15)
        Me.lblSNb.TabIndex = 1
        Me.lblSNb.Text = "Serial number:"
        '
        'lblPNb
        '
        Me.lblPNb.AutoSize = True
        Me.lblPNb.Location = New System.Drawing.Point(20, 37)
        Me.lblPNb.Name = "lblPNb"
        Me.lblPNb.Size = New System.Drawing.Size(78, 15)
        Me.lblPNb.TabIndex = 0
        Me.lblPNb.Text = "Part number:"
        '
        'fraError
        '
        Me.fraError.Controls.Add(Me.Label48)
        Me.fraError.Controls.Add(Me.txtIT2)
        Me.fraError.Controls.Add(Me.txtVT)
        Me.fraError.Controls.Add(Me.lblSupply)
        Me.fraError.Controls.Add(Me.cmdERreset)
        Me.fraError.Controls.Add(Me.txtER)
        Me.fraError.Controls.Add(Me.txtIT)
        Me.fraError.Controls.Add(Me.Label17)
        Me.fraError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraError.Location = New System.Drawing.Point(16, 499)
        Me.fraError.Name = "fraError"
        Me.fraError.Size = New System.Drawing.Size(412, 89)
        Me.fraError.TabIndex = 29
        Me.fraError.TabStop = False
        Me.fraError.Text = "Faults / temperature"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(189, 59)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(125, 15)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "Digital logic (Celsius)"
        '
        'txtIT2
        '
        Me.txtIT2.BackColor = System.Drawing.SystemColors.Window
        Me.txtIT2.Location = New System.Drawing.Point(345, 56)
        Me.txtIT2.Name = "txtIT2"
        Me.txtIT2.ReadOnly = True
        Me.txtIT2.Size = New System.Drawing.Size(51, 21)
        Me.txtIT2.TabIndex = 7
        Me.txtIT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVT
        '
        Me.txtVT.BackColor = System.Drawing.SystemColors.Window
        Me.txtVT.Location = New System.Drawing.Point(109, 56)
        Me.txtVT.Name = "txtVT"
        Me.txtVT.ReadOnly = True
        Me.txtVT.Size = New System.Drawing.Size(51, 21)
        Me.txtVT.TabIndex = 6
        Me.txtVT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSupply
        '
        Me.lblSupply.AutoSize = True
        Me.lblSupply.Location = New System.Drawing.Point(9, 59)
        Me.lblSupply.Name = "lblSupply"
        Me.lblSupply.Size = New System.Drawing.Size(86, 15)
        Me.lblSupply.TabIndex = 5
        Me.lblSupply.Text = "Supply voltage"
        '
        'cmdERreset
        '
        Me.cmdERreset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LawnGreen
        Me.cmdERreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdERreset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdERreset.Location = New System.Drawing.Point(12, 22)
        Me.cmdERreset.Name = "cmdERreset"
        Me.cmdERreset.Size = New System.Drawing.Size(77, 23)
        Me.cmdERreset.TabIndex = 4
        Me.cmdERreset.Text = "Error"
        Me.cmdERreset.UseVisualStyleBackColor = True
        '
        'txtER
        '
        Me.txtER.BackColor = System.Drawing.SystemColors.Window
        Me.txtER.Location = New System.Drawing.Point(95, 22)
        Me.txtER.Name = "txtER"
        Me.txtER.ReadOnly = True
        Me.txtER.Size = New System.Drawing.Size(51, 21)
        Me.txtER.TabIndex = 3
        Me.txtER.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIT
        '
        Me.txtIT.BackColor = System.Drawing.SystemColors.Window
        Me.txtIT.Location = New System.Drawing.Point(345, 19)
        Me.txtIT.Name = "txtIT"
        Me.txtIT.ReadOnly = True
        Me.txtIT.Size = New System.Drawing.Size(51, 21)
        Me.txtIT.TabIndex = 1
        Me.txtIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(189, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Bridge driver (Celsius)"
        '
        'fraAppSelect
        '
        Me.fraAppSelect.Controls.Add(Me.cmdAppDefs)
        Me.fraAppSelect.Controls.Add(Me.txtApp)
        Me.fraAppSelect.Controls.Add(Me.nupdnApp)
        Me.fraAppSelect.Controls.Add(Me.radAdvancedMode)
        Me.fraAppSelect.Controls.Add(Me.radBasicMode)
        Me.fraAppSelect.Controls.Add(Me.lblApplication)
        Me.fraAppSelect.Controls.Add(Me.cmdLoadAp)
        Me.fraAppSelect.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.fraAppSelect.Location = New System.Drawing.Point(12, 22)
        Me.fraAppSelect.Name = "fraAppSelect"
        Me.fraAppSelect.Size = New System.Drawing.Size(390, 111)
        Me.fraAppSelect.TabIndex = 4
        Me.fraAppSelect.TabStop = False
        '
        'cmdAppDefs
        '
        Me.cmdAppDefs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAppDefs.Location = New System.Drawing.Point(19, 80)
        Me.cmdAppDefs.Name = "cmdAppDefs"
        Me.cmdAppDefs.Size = New System.Drawing.Size(219, 24)
        Me.cmdAppDefs.TabIndex = 8
        Me.cmdAppDefs.Text = "Restore application default parameters"
        Me.cmdAppDefs.UseVisualStyleBackColor = True
        '
        'txtApp
        '
        Me.txtApp.BackColor = System.Drawing.SystemColors.Window
        Me.txtApp.Enabled = False
        Me.txtApp.Location = New System.Drawing.Point(20, 51)
        Me.txtApp.Name = "txtApp"
        Me.txtApp.ReadOnly = True
        Me.txtApp.Size = New System.Drawing.Size(218, 21)
        Me.txtApp.TabIndex = 7
        '
        'nupdnApp
        '
        Me.nupdnApp.Enabled = False
        Me.nupdnApp.Location = New System.Drawing.Point(235, 51)
        Me.nupdnApp.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nupdnApp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnApp.Name = "nupdnApp"
        Me.nupdnApp.Size = New System.Drawing.Size(19, 21)
        Me.nupdnApp.TabIndex = 6
        Me.nupdnApp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'radAdvancedMode
        '
        Me.radAdvancedMode.AutoSize = True
        Me.radAdvancedMode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.radAdvancedMode.Location = New System.Drawing.Point(295, 65)
        Me.radAdvancedMode.Name = "radAdvancedMode"
        Me.radAdvancedMode.Size = New System.Drawing.Size(78, 19)
        Me.radAdvancedMode.TabIndex = 5
        Me.radAdvancedMode.Text = "Advanced"
        Me.radAdvancedMode.UseVisualStyleBackColor = True
        '
        'radBasicMode
        '
        Me.radBasicMode.AutoSize = True
        Me.radBasicMode.Checked = True
        Me.radBasicMode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.radBasicMode.Location = New System.Drawing.Point(295, 32)
        Me.radBasicMode.Name = "radBasicMode"
        Me.radBasicMode.Size = New System.Drawing.Size(56, 19)
        Me.radBasicMode.TabIndex = 4
        Me.radBasicMode.TabStop = True
        Me.radBasicMode.Text = "Basic"
        Me.radBasicMode.UseVisualStyleBackColor = True
        '
        'lblApplication
        '
        Me.lblApplication.AutoSize = True
        Me.lblApplication.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblApplication.Location = New System.Drawing.Point(17, 32)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(67, 15)
        Me.lblApplication.TabIndex = 2
        Me.lblApplication.Text = "Application"
        '
        'cmdLoadAp
        '
        Me.cmdLoadAp.AutoSize = True
        Me.cmdLoadAp.Enabled = False
        Me.cmdLoadAp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdLoadAp.Location = New System.Drawing.Point(323, 81)
        Me.cmdLoadAp.Name = "cmdLoadAp"
        Me.cmdLoadAp.Size = New System.Drawing.Size(47, 25)
        Me.cmdLoadAp.TabIndex = 3
        Me.cmdLoadAp.Text = "Load"
        Me.cmdLoadAp.UseVisualStyleBackColor = True
        Me.cmdLoadAp.Visible = False
        '
        'zzzlblDebug
        '
        Me.zzzlblDebug.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzzlblDebug.Location = New System.Drawing.Point(800, 102)
        Me.zzzlblDebug.Name = "zzzlblDebug"
        Me.zzzlblDebug.Size = New System.Drawing.Size(95, 25)
        Me.zzzlblDebug.TabIndex = 16
        Me.zzzlblDebug.Text = "Debug"
        Me.zzzlblDebug.UseVisualStyleBackColor = True
        Me.zzzlblDebug.Visible = False
        '
        'lblDebug
        '
        Me.lblDebug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebug.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDebug.Location = New System.Drawing.Point(845, 121)
        Me.lblDebug.Name = "lblDebug"
        Me.lblDebug.Size = New System.Drawing.Size(78, 24)
        Me.lblDebug.TabIndex = 17
        Me.lblDebug.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblPic, Me.ToolStripStatusLabel1, Me.tsslblComStat, Me.ToolStripStatusLabel2, Me.tsslblBaud, Me.ToolStripStatusLabel3, Me.tsslCyriRioStat, Me.tsslHartBeatInd})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 709)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1016, 25)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 3
        '
        'tsslblPic
        '
        Me.tsslblPic.AutoSize = False
        Me.tsslblPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsslblPic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslblPic.ForeColor = System.Drawing.Color.White
        Me.tsslblPic.Image = CType(resources.GetObject("tsslblPic.Image"), System.Drawing.Image)
        Me.tsslblPic.Name = "tsslblPic"
        Me.tsslblPic.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tsslblPic.Size = New System.Drawing.Size(40, 20)
        Me.tsslblPic.Text = "|"
        Me.tsslblPic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripStatusLabel1.Text = " Port status:"
        '
        'tsslblComStat
        '
        Me.tsslblComStat.AutoSize = False
        Me.tsslblComStat.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslblComStat.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsslblComStat.ForeColor = System.Drawing.Color.White
        Me.tsslblComStat.Name = "tsslblComStat"
        Me.tsslblComStat.Size = New System.Drawing.Size(75, 20)
        Me.tsslblComStat.Text = "Closed"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(110, 20)
        Me.ToolStripStatusLabel2.Text = "|"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsslblBaud
        '
        Me.tsslblBaud.AutoSize = False
        Me.tsslblBaud.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslblBaud.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tsslblBaud.ForeColor = System.Drawing.Color.White
        Me.tsslblBaud.Name = "tsslblBaud"
        Me.tsslblBaud.Size = New System.Drawing.Size(100, 20)
        Me.tsslblBaud.Text = ":115200"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(14, 20)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'tsslCyriRioStat
        '
        Me.tsslCyriRioStat.AutoSize = False
        Me.tsslCyriRioStat.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.tsslCyriRioStat.ForeColor = System.Drawing.Color.White
        Me.tsslCyriRioStat.Name = "tsslCyriRioStat"
        Me.tsslCyriRioStat.Size = New System.Drawing.Size(165, 20)
        Me.tsslCyriRioStat.Text = "  CyriRio status: Disconnected"
        Me.tsslCyriRioStat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsslHartBeatInd
        '
        Me.tsslHartBeatInd.AutoSize = False
        Me.tsslHartBeatInd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslHartBeatInd.ForeColor = System.Drawing.Color.White
        Me.tsslHartBeatInd.Image = CType(resources.GetObject("tsslHartBeatInd.Image"), System.Drawing.Image)
        Me.tsslHartBeatInd.Name = "tsslHartBeatInd"
        Me.tsslHartBeatInd.Size = New System.Drawing.Size(525, 20)
        Me.tsslHartBeatInd.Text = "|"
        Me.tsslHartBeatInd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPort
        '
        Me.cboPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.cboPort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPort.DropDownWidth = 75
        Me.cboPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cboPort.ForeColor = System.Drawing.Color.White
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(216, 711)
        Me.cboPort.MaxDropDownItems = 16
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(70, 21)
        Me.cboPort.Sorted = True
        Me.cboPort.TabIndex = 4
        '
        'tmrHeartBeat
        '
        Me.tmrHeartBeat.Interval = 1000
        '
        'tUsageTimer
        '
        Me.tUsageTimer.Interval = 1000
        '
        'ofdOpenApp
        '
        Me.ofdOpenApp.ReadOnlyChecked = True
        Me.ofdOpenApp.RestoreDirectory = True
        Me.ofdOpenApp.ShowReadOnly = True
        Me.ofdOpenApp.Title = "Select Application to Download"
        '
        'sfdSaveFile
        '
        Me.sfdSaveFile.CheckPathExists = False
        Me.sfdSaveFile.CreatePrompt = True
        '
        'ofdOpenUpgrade
        '
        Me.ofdOpenUpgrade.ReadOnlyChecked = True
        Me.ofdOpenUpgrade.RestoreDirectory = True
        Me.ofdOpenUpgrade.ShowReadOnly = True
        Me.ofdOpenUpgrade.Title = "Select Firmware File to Download"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(1006, 49)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(8, 12)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "."
        '
        'cmdSet
        '
        Me.cmdSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSet.Enabled = False
        Me.cmdSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdSet.Location = New System.Drawing.Point(946, 680)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(60, 26)
        Me.cmdSet.TabIndex = 19
        Me.cmdSet.Text = "&Set"
        Me.cmdSet.UseVisualStyleBackColor = True
        '
        'cmdRecall
        '
        Me.cmdRecall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRecall.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecall.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdRecall.Location = New System.Drawing.Point(870, 680)
        Me.cmdRecall.Name = "cmdRecall"
        Me.cmdRecall.Size = New System.Drawing.Size(60, 26)
        Me.cmdRecall.TabIndex = 20
        Me.cmdRecall.Text = "&Recall"
        Me.cmdRecall.UseVisualStyleBackColor = True
        '
        'chkPScan
        '
        Me.chkPScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.chkPScan.ForeColor = System.Drawing.Color.White
        Me.chkPScan.Location = New System.Drawing.Point(697, 680)
        Me.chkPScan.Name = "chkPScan"
        Me.chkPScan.Size = New System.Drawing.Size(162, 24)
        Me.chkPScan.TabIndex = 22
        Me.chkPScan.Text = "Dynamic parameter scan"
        Me.chkPScan.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.chkPScan)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.cmdRecall)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pulse and Direction Interface"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraBasic.ResumeLayout(False)
        Me.fraBasic.PerformLayout()
        Me.fraCIb.ResumeLayout(False)
        Me.fraCIb.PerformLayout()
        CType(Me.nupdnFEb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnEAb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFMb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCMb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHTb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMSELb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHCb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnRCb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tbgAccuStep.ResumeLayout(False)
        Me.TabAccuStep.ResumeLayout(False)
        Me.TabAccuSETUP.ResumeLayout(False)
        Me.fraST.ResumeLayout(False)
        Me.fraST.PerformLayout()
        Me.fraCAL.ResumeLayout(False)
        Me.fraCAL.PerformLayout()
        CType(Me.nupdnCA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHMT.ResumeLayout(False)
        Me.fraHMT.PerformLayout()
        CType(Me.nupdnEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAccuOperation.ResumeLayout(False)
        Me.TabAccuOperation.PerformLayout()
        CType(Me.nupdnSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTorque.ResumeLayout(False)
        Me.fraTorque.PerformLayout()
        CType(Me.nupdnVF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnTQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbgComm.ResumeLayout(False)
        Me.tbgComm.PerformLayout()
        CType(Me.nupdnEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraES.ResumeLayout(False)
        Me.fraES.PerformLayout()
        CType(Me.nupdnBD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraQD.ResumeLayout(False)
        Me.fraQD.PerformLayout()
        Me.fraPY.ResumeLayout(False)
        Me.fraPY.PerformLayout()
        Me.fraDG.ResumeLayout(False)
        Me.fraDG.PerformLayout()
        Me.fraCheckSum.ResumeLayout(False)
        Me.fraCheckSum.PerformLayout()
        Me.fraContC.ResumeLayout(False)
        Me.fraContC.PerformLayout()
        Me.tbgIO.ResumeLayout(False)
        Me.tbgIO.PerformLayout()
        Me.fraAO.ResumeLayout(False)
        Me.TabAO.ResumeLayout(False)
        Me.TabAObyte0.ResumeLayout(False)
        Me.TabAObyte0.PerformLayout()
        Me.TabAObyte1.ResumeLayout(False)
        Me.TabAObyte1.PerformLayout()
        Me.fraCM.ResumeLayout(False)
        Me.fraCM.PerformLayout()
        CType(Me.nupdnWT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCI.ResumeLayout(False)
        Me.fraCI.PerformLayout()
        Me.fraIA.ResumeLayout(False)
        Me.fraIA.PerformLayout()
        CType(Me.nupdnFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnEA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnSD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabConfigIO.ResumeLayout(False)
        Me.tpgInputs.ResumeLayout(False)
        Me.tpgInputs.PerformLayout()
        Me.tpgOutputs.ResumeLayout(False)
        Me.tpgOutputs.PerformLayout()
        Me.tbgMotion.ResumeLayout(False)
        Me.TabMotion.ResumeLayout(False)
        Me.tpgMotion1.ResumeLayout(False)
        Me.fraHCDT.ResumeLayout(False)
        Me.fraHCDT.PerformLayout()
        CType(Me.nupdnMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDE.ResumeLayout(False)
        Me.fraDE.PerformLayout()
        Me.fraRCHC.ResumeLayout(False)
        Me.fraRCHC.PerformLayout()
        CType(Me.nupdnMSEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnRC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgMotion2.ResumeLayout(False)
        Me.fraAccDecl.ResumeLayout(False)
        Me.fraAccDecl.PerformLayout()
        Me.fraMotionFlags.ResumeLayout(False)
        Me.fraMotionFlags.PerformLayout()
        Me.fraVEL.ResumeLayout(False)
        Me.fraVEL.PerformLayout()
        CType(Me.nupdnVM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnVI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgMotion3.ResumeLayout(False)
        Me.fraAI.ResumeLayout(False)
        Me.fraAI.PerformLayout()
        Me.fraAnaCts.ResumeLayout(False)
        Me.fraAnaCts.PerformLayout()
        CType(Me.nupdnAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAM.ResumeLayout(False)
        Me.fraAM.PerformLayout()
        Me.tbgDeviceID.ResumeLayout(False)
        Me.fraRestore.ResumeLayout(False)
        Me.fraRestore.PerformLayout()
        Me.fraDevID.ResumeLayout(False)
        Me.fraDevID.PerformLayout()
        Me.fraPW.ResumeLayout(False)
        Me.fraPW.PerformLayout()
        Me.tbgFactory.ResumeLayout(False)
        Me.tbgFactory.PerformLayout()
        Me.fraConfig1.ResumeLayout(False)
        Me.fraConfig1.PerformLayout()
        CType(Me.nupdnFX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPWMft.ResumeLayout(False)
        Me.fraPWMft.PerformLayout()
        Me.fraENCft.ResumeLayout(False)
        Me.fraENCft.PerformLayout()
        Me.fraSNft.ResumeLayout(False)
        Me.fraSNft.PerformLayout()
        Me.fraPNft.ResumeLayout(False)
        Me.fraPNft.PerformLayout()
        Me.fraOptionSet.ResumeLayout(False)
        Me.fraOptionSet.PerformLayout()
        Me.fraDevIDb.ResumeLayout(False)
        Me.fraDevIDb.PerformLayout()
        Me.fraError.ResumeLayout(False)
        Me.fraError.PerformLayout()
        Me.fraAppSelect.ResumeLayout(False)
        Me.fraAppSelect.PerformLayout()
        CType(Me.nupdnApp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtENClineFT As System.Windows.Forms.TextBox
    Friend WithEvents fraSNft As System.Windows.Forms.GroupBox
    Friend WithEvents txtSNft As System.Windows.Forms.TextBox
    Friend WithEvents fraPNft As System.Windows.Forms.GroupBox
    Friend WithEvents txtPNft As System.Windows.Forms.TextBox
    Friend WithEvents fraOptionSet As System.Windows.Forms.GroupBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtOpt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtOpt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOpt1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdUnLock As System.Windows.Forms.Button
    Friend WithEvents txtUnlock As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents fraDevIDb As System.Windows.Forms.GroupBox
    Friend WithEvents txtHWVerB As System.Windows.Forms.TextBox
    Friend WithEvents txtFWVerB As System.Windows.Forms.TextBox
    Friend WithEvents txtSerNoB As System.Windows.Forms.TextBox
    Friend WithEvents txtPartnoB As System.Windows.Forms.TextBox
    Friend WithEvents lblHWVerB As System.Windows.Forms.Label
    Friend WithEvents lblFWVerB As System.Windows.Forms.Label
    Friend WithEvents lblSNb As System.Windows.Forms.Label
    Friend WithEvents lblPNb As System.Windows.Forms.Label
    Friend WithEvents fraError As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtIT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVT As System.Windows.Forms.TextBox
    Friend WithEvents lblSupply As System.Windows.Forms.Label
    Friend WithEvents cmdERreset As System.Windows.Forms.Button
    Friend WithEvents txtER As System.Windows.Forms.TextBox
    Friend WithEvents txtIT As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents fraAppSelect As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAppDefs As System.Windows.Forms.Button
    Friend WithEvents txtApp As System.Windows.Forms.TextBox
    Friend WithEvents nupdnApp As System.Windows.Forms.NumericUpDown
    Friend WithEvents radAdvancedMode As System.Windows.Forms.RadioButton
    Friend WithEvents radBasicMode As System.Windows.Forms.RadioButton
    Friend WithEvents lblApplication As System.Windows.Forms.Label
    Friend WithEvents cmdLoadAp As System.Windows.Forms.Button
    Friend WithEvents zzzlblDebug As System.Windows.Forms.Button
    Friend WithEvents lblDebug As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblPic As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblComStat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblBaud As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslCyriRioStat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslHartBeatInd As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents tmrHeartBeat As System.Windows.Forms.Timer
    Friend WithEvents tUsageTimer As System.Windows.Forms.Timer
    Friend WithEvents ofdOpenApp As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdOpenUpgrade As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents cmdRecall As System.Windows.Forms.Button
    Friend WithEvents chkPScan As System.Windows.Forms.CheckBox
#End Region

End Class
