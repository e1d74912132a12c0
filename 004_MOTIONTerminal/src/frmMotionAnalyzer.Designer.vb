Partial Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
        Me.gbxResults = New System.Windows.Forms.GroupBox
        Me.nudDTweak = New System.Windows.Forms.NumericUpDown
        Me.nudATweak = New System.Windows.Forms.NumericUpDown
        Me.lblVFUnits = New System.Windows.Forms.Label
        Me.txtDFactor = New System.Windows.Forms.TextBox
        Me.lblDF = New System.Windows.Forms.Label
        Me.txtAFactor = New System.Windows.Forms.TextBox
        Me.lblAF = New System.Windows.Forms.Label
        Me.lblTSUnits = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblSDUnits = New System.Windows.Forms.Label
        Me.lblSSUnits = New System.Windows.Forms.Label
        Me.lblSAUnits = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDistTotal = New System.Windows.Forms.TextBox
        Me.mnuResults = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTimeTotal = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDistDecel = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDistSlew = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtDistAccel = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTimeDecel = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTimeSlew = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTimeAccel = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtVF = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.gbxData = New System.Windows.Forms.GroupBox
        Me.lblDUnits = New System.Windows.Forms.Label
        Me.lblAUnits = New System.Windows.Forms.Label
        Me.lblDistUnits = New System.Windows.Forms.Label
        Me.lblVIUnits = New System.Windows.Forms.Label
        Me.lblVSUnits = New System.Windows.Forms.Label
        Me.lblVMUnits = New System.Windows.Forms.Label
        Me.ckbSCurves = New System.Windows.Forms.CheckBox
        Me.nudDist_Pos = New System.Windows.Forms.NumericUpDown
        Me.mnuData = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudDJ = New System.Windows.Forms.NumericUpDown
        Me.nudAJ = New System.Windows.Forms.NumericUpDown
        Me.lblDJ = New System.Windows.Forms.Label
        Me.lblAJ = New System.Windows.Forms.Label
        Me.nudDT = New System.Windows.Forms.NumericUpDown
        Me.nudAT = New System.Windows.Forms.NumericUpDown
        Me.lblDT = New System.Windows.Forms.Label
        Me.lblAT = New System.Windows.Forms.Label
        Me.nudD = New System.Windows.Forms.NumericUpDown
        Me.nudA = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudVI = New System.Windows.Forms.NumericUpDown
        Me.nudVS = New System.Windows.Forms.NumericUpDown
        Me.nudVM = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblVM = New System.Windows.Forms.Label
        Me.btnDone = New System.Windows.Forms.Button
        Me.chrtMotion = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.mnuChart = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopyChart = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.gbxStored = New System.Windows.Forms.GroupBox
        Me.lblStore = New System.Windows.Forms.Label
        Me.hsbStored = New System.Windows.Forms.HScrollBar
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnStore = New System.Windows.Forms.Button
        Me.btnDefaults = New System.Windows.Forms.Button
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMA = New System.Windows.Forms.MenuStrip
        Me.mnuGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVelVsPos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVelVsTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPosVsTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMotor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDrvType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLMD = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLMM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCyriRio = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStpAngle = New System.Windows.Forms.ToolStripMenuItem
        Me.txtStpAngle = New System.Windows.Forms.ToolStripTextBox
        Me.mnuMS = New System.Windows.Forms.ToolStripMenuItem
        Me.cboStpsRev = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEncLines = New System.Windows.Forms.ToolStripMenuItem
        Me.txtEncLines = New System.Windows.Forms.ToolStripTextBox
        Me.mnuEncEn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRevs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRPM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDegs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuThousands = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuColorize = New System.Windows.Forms.ToolStripMenuItem
        Me.gbxResults.SuspendLayout()
        CType(Me.nudDTweak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudATweak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuResults.SuspendLayout()
        Me.gbxData.SuspendLayout()
        CType(Me.nudDist_Pos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuData.SuspendLayout()
        CType(Me.nudDJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrtMotion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuChart.SuspendLayout()
        Me.gbxStored.SuspendLayout()
        Me.mnuMA.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxResults
        '
        Me.gbxResults.Controls.Add(Me.nudDTweak)
        Me.gbxResults.Controls.Add(Me.nudATweak)
        Me.gbxResults.Controls.Add(Me.lblVFUnits)
        Me.gbxResults.Controls.Add(Me.txtDFactor)
        Me.gbxResults.Controls.Add(Me.lblDF)
        Me.gbxResults.Controls.Add(Me.txtAFactor)
        Me.gbxResults.Controls.Add(Me.lblAF)
        Me.gbxResults.Controls.Add(Me.lblTSUnits)
        Me.gbxResults.Controls.Add(Me.Label22)
        Me.gbxResults.Controls.Add(Me.lblSDUnits)
        Me.gbxResults.Controls.Add(Me.lblSSUnits)
        Me.gbxResults.Controls.Add(Me.lblSAUnits)
        Me.gbxResults.Controls.Add(Me.Label7)
        Me.gbxResults.Controls.Add(Me.Label6)
        Me.gbxResults.Controls.Add(Me.Label5)
        Me.gbxResults.Controls.Add(Me.txtDistTotal)
        Me.gbxResults.Controls.Add(Me.Label17)
        Me.gbxResults.Controls.Add(Me.txtTimeTotal)
        Me.gbxResults.Controls.Add(Me.Label18)
        Me.gbxResults.Controls.Add(Me.txtDistDecel)
        Me.gbxResults.Controls.Add(Me.Label14)
        Me.gbxResults.Controls.Add(Me.txtDistSlew)
        Me.gbxResults.Controls.Add(Me.Label15)
        Me.gbxResults.Controls.Add(Me.txtDistAccel)
        Me.gbxResults.Controls.Add(Me.Label16)
        Me.gbxResults.Controls.Add(Me.txtTimeDecel)
        Me.gbxResults.Controls.Add(Me.Label13)
        Me.gbxResults.Controls.Add(Me.txtTimeSlew)
        Me.gbxResults.Controls.Add(Me.Label12)
        Me.gbxResults.Controls.Add(Me.txtTimeAccel)
        Me.gbxResults.Controls.Add(Me.Label11)
        Me.gbxResults.Controls.Add(Me.txtVF)
        Me.gbxResults.Controls.Add(Me.Label10)
        Me.gbxResults.Location = New System.Drawing.Point(5, 213)
        Me.gbxResults.Name = "gbxResults"
        Me.gbxResults.Size = New System.Drawing.Size(477, 98)
        Me.gbxResults.TabIndex = 2
        Me.gbxResults.TabStop = False
        Me.gbxResults.Text = "Results:"
        '
        'nudDTweak
        '
        Me.nudDTweak.BackColor = System.Drawing.SystemColors.Control
        Me.nudDTweak.DecimalPlaces = 4
        Me.nudDTweak.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudDTweak.Location = New System.Drawing.Point(398, 71)
        Me.nudDTweak.Maximum = New Decimal(New Integer() {20, 0, 0, 65536})
        Me.nudDTweak.Name = "nudDTweak"
        Me.nudDTweak.Size = New System.Drawing.Size(57, 20)
        Me.nudDTweak.TabIndex = 37
        Me.nudDTweak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDTweak.Visible = False
        '
        'nudATweak
        '
        Me.nudATweak.BackColor = System.Drawing.SystemColors.Control
        Me.nudATweak.DecimalPlaces = 4
        Me.nudATweak.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nudATweak.Location = New System.Drawing.Point(252, 70)
        Me.nudATweak.Maximum = New Decimal(New Integer() {20, 0, 0, 65536})
        Me.nudATweak.Name = "nudATweak"
        Me.nudATweak.Size = New System.Drawing.Size(57, 20)
        Me.nudATweak.TabIndex = 36
        Me.nudATweak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudATweak.Visible = False
        '
        'lblVFUnits
        '
        Me.lblVFUnits.AutoSize = True
        Me.lblVFUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVFUnits.Location = New System.Drawing.Point(111, 73)
        Me.lblVFUnits.Name = "lblVFUnits"
        Me.lblVFUnits.Size = New System.Drawing.Size(42, 12)
        Me.lblVFUnits.TabIndex = 35
        Me.lblVFUnits.Text = "Cts./Sec"
        '
        'txtDFactor
        '
        Me.txtDFactor.Location = New System.Drawing.Point(337, 70)
        Me.txtDFactor.Name = "txtDFactor"
        Me.txtDFactor.ReadOnly = True
        Me.txtDFactor.Size = New System.Drawing.Size(57, 20)
        Me.txtDFactor.TabIndex = 34
        Me.txtDFactor.Text = "0.123456"
        Me.txtDFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtDFactor, "The Time Factor for selected Decel Type.")
        Me.txtDFactor.Visible = False
        '
        'lblDF
        '
        Me.lblDF.AutoSize = True
        Me.lblDF.Location = New System.Drawing.Point(314, 73)
        Me.lblDF.Name = "lblDF"
        Me.lblDF.Size = New System.Drawing.Size(24, 13)
        Me.lblDF.TabIndex = 33
        Me.lblDF.Text = "DF:"
        Me.lblDF.Visible = False
        '
        'txtAFactor
        '
        Me.txtAFactor.Location = New System.Drawing.Point(192, 70)
        Me.txtAFactor.Name = "txtAFactor"
        Me.txtAFactor.ReadOnly = True
        Me.txtAFactor.Size = New System.Drawing.Size(57, 20)
        Me.txtAFactor.TabIndex = 32
        Me.txtAFactor.Text = "0.123456"
        Me.txtAFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtAFactor, "The Time Factor for selected Accel Type.")
        Me.txtAFactor.Visible = False
        '
        'lblAF
        '
        Me.lblAF.AutoSize = True
        Me.lblAF.Location = New System.Drawing.Point(169, 73)
        Me.lblAF.Name = "lblAF"
        Me.lblAF.Size = New System.Drawing.Size(23, 13)
        Me.lblAF.TabIndex = 31
        Me.lblAF.Text = "AF:"
        Me.lblAF.Visible = False
        '
        'lblTSUnits
        '
        Me.lblTSUnits.AutoSize = True
        Me.lblTSUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSUnits.Location = New System.Drawing.Point(442, 47)
        Me.lblTSUnits.Name = "lblTSUnits"
        Me.lblTSUnits.Size = New System.Drawing.Size(23, 12)
        Me.lblTSUnits.TabIndex = 30
        Me.lblTSUnits.Text = "Cts."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(442, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 12)
        Me.Label22.TabIndex = 29
        Me.Label22.Text = "Sec."
        '
        'lblSDUnits
        '
        Me.lblSDUnits.AutoSize = True
        Me.lblSDUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDUnits.Location = New System.Drawing.Point(325, 47)
        Me.lblSDUnits.Name = "lblSDUnits"
        Me.lblSDUnits.Size = New System.Drawing.Size(23, 12)
        Me.lblSDUnits.TabIndex = 28
        Me.lblSDUnits.Text = "Cts."
        '
        'lblSSUnits
        '
        Me.lblSSUnits.AutoSize = True
        Me.lblSSUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSUnits.Location = New System.Drawing.Point(211, 47)
        Me.lblSSUnits.Name = "lblSSUnits"
        Me.lblSSUnits.Size = New System.Drawing.Size(23, 12)
        Me.lblSSUnits.TabIndex = 27
        Me.lblSSUnits.Text = "Cts."
        '
        'lblSAUnits
        '
        Me.lblSAUnits.AutoSize = True
        Me.lblSAUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAUnits.Location = New System.Drawing.Point(91, 47)
        Me.lblSAUnits.Name = "lblSAUnits"
        Me.lblSAUnits.Size = New System.Drawing.Size(23, 12)
        Me.lblSAUnits.TabIndex = 26
        Me.lblSAUnits.Text = "Cts."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(325, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 12)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Sec."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(211, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 12)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Sec."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(91, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Sec."
        '
        'txtDistTotal
        '
        Me.txtDistTotal.ContextMenuStrip = Me.mnuResults
        Me.txtDistTotal.Location = New System.Drawing.Point(384, 44)
        Me.txtDistTotal.Name = "txtDistTotal"
        Me.txtDistTotal.ReadOnly = True
        Me.txtDistTotal.Size = New System.Drawing.Size(57, 20)
        Me.txtDistTotal.TabIndex = 22
        Me.txtDistTotal.Tag = "8"
        Me.txtDistTotal.Text = "1234567"
        Me.txtDistTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtDistTotal, "The Total Distance for the profile.")
        '
        'mnuResults
        '
        Me.mnuResults.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy})
        Me.mnuResults.Name = "mnuResults"
        Me.mnuResults.Size = New System.Drawing.Size(141, 26)
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(140, 22)
        Me.mnuCopy.Text = "Copy"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(360, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "ST:"
        '
        'txtTimeTotal
        '
        Me.txtTimeTotal.ContextMenuStrip = Me.mnuResults
        Me.txtTimeTotal.Location = New System.Drawing.Point(384, 18)
        Me.txtTimeTotal.Name = "txtTimeTotal"
        Me.txtTimeTotal.ReadOnly = True
        Me.txtTimeTotal.Size = New System.Drawing.Size(57, 20)
        Me.txtTimeTotal.TabIndex = 20
        Me.txtTimeTotal.Tag = "4"
        Me.txtTimeTotal.Text = "1234567"
        Me.txtTimeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtTimeTotal, "The Total Time (seconds) for the profile.")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(360, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "TT:"
        '
        'txtDistDecel
        '
        Me.txtDistDecel.ContextMenuStrip = Me.mnuResults
        Me.txtDistDecel.Location = New System.Drawing.Point(266, 44)
        Me.txtDistDecel.Name = "txtDistDecel"
        Me.txtDistDecel.ReadOnly = True
        Me.txtDistDecel.Size = New System.Drawing.Size(57, 20)
        Me.txtDistDecel.TabIndex = 18
        Me.txtDistDecel.Tag = "7"
        Me.txtDistDecel.Text = "1234567"
        Me.txtDistDecel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtDistDecel, "The Distance for the Decel Ramp of the profile.")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(242, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "SD:"
        '
        'txtDistSlew
        '
        Me.txtDistSlew.ContextMenuStrip = Me.mnuResults
        Me.txtDistSlew.Location = New System.Drawing.Point(152, 44)
        Me.txtDistSlew.Name = "txtDistSlew"
        Me.txtDistSlew.ReadOnly = True
        Me.txtDistSlew.Size = New System.Drawing.Size(57, 20)
        Me.txtDistSlew.TabIndex = 16
        Me.txtDistSlew.Tag = "6"
        Me.txtDistSlew.Text = "1234567"
        Me.txtDistSlew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtDistSlew, "The Distance for the SLEW portion (trapazoid motion profile) of the profile.")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(128, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "SS:"
        '
        'txtDistAccel
        '
        Me.txtDistAccel.ContextMenuStrip = Me.mnuResults
        Me.txtDistAccel.Location = New System.Drawing.Point(32, 44)
        Me.txtDistAccel.Name = "txtDistAccel"
        Me.txtDistAccel.ReadOnly = True
        Me.txtDistAccel.Size = New System.Drawing.Size(57, 20)
        Me.txtDistAccel.TabIndex = 14
        Me.txtDistAccel.Tag = "5"
        Me.txtDistAccel.Text = "1234567"
        Me.txtDistAccel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtDistAccel, "The Distance for the Accel(A or D) Ramp of the profile.")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 47)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "SA:"
        '
        'txtTimeDecel
        '
        Me.txtTimeDecel.ContextMenuStrip = Me.mnuResults
        Me.txtTimeDecel.Location = New System.Drawing.Point(266, 18)
        Me.txtTimeDecel.Name = "txtTimeDecel"
        Me.txtTimeDecel.ReadOnly = True
        Me.txtTimeDecel.Size = New System.Drawing.Size(57, 20)
        Me.txtTimeDecel.TabIndex = 12
        Me.txtTimeDecel.Tag = "3"
        Me.txtTimeDecel.Text = "1234567"
        Me.txtTimeDecel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtTimeDecel, "The Time (seconds) for the Decel Ramp of the profile.")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(242, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "TD:"
        '
        'txtTimeSlew
        '
        Me.txtTimeSlew.ContextMenuStrip = Me.mnuResults
        Me.txtTimeSlew.Location = New System.Drawing.Point(152, 18)
        Me.txtTimeSlew.Name = "txtTimeSlew"
        Me.txtTimeSlew.ReadOnly = True
        Me.txtTimeSlew.Size = New System.Drawing.Size(57, 20)
        Me.txtTimeSlew.TabIndex = 10
        Me.txtTimeSlew.Tag = "2"
        Me.txtTimeSlew.Text = "1234567"
        Me.txtTimeSlew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtTimeSlew, "The Time (seconds) for the SLEW portion (trapazoid motion profile) of the profile" & _
                ".")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(128, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "TS:"
        '
        'txtTimeAccel
        '
        Me.txtTimeAccel.BackColor = System.Drawing.SystemColors.Control
        Me.txtTimeAccel.ContextMenuStrip = Me.mnuResults
        Me.txtTimeAccel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeAccel.Location = New System.Drawing.Point(32, 18)
        Me.txtTimeAccel.Name = "txtTimeAccel"
        Me.txtTimeAccel.ReadOnly = True
        Me.txtTimeAccel.Size = New System.Drawing.Size(57, 20)
        Me.txtTimeAccel.TabIndex = 8
        Me.txtTimeAccel.Tag = "1"
        Me.txtTimeAccel.Text = "1234567"
        Me.txtTimeAccel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtTimeAccel, "The Time (seconds) for the Accel(A or D) Ramp of the profile.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "TA:"
        '
        'txtVF
        '
        Me.txtVF.ContextMenuStrip = Me.mnuResults
        Me.txtVF.Location = New System.Drawing.Point(41, 70)
        Me.txtVF.Name = "txtVF"
        Me.txtVF.ReadOnly = True
        Me.txtVF.Size = New System.Drawing.Size(67, 20)
        Me.txtVF.TabIndex = 6
        Me.txtVF.Tag = "9"
        Me.txtVF.Text = "1234567"
        Me.txtVF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.txtVF, "The Final Velocity reached by the profile (triangle motion profile).")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "VF:"
        '
        'gbxData
        '
        Me.gbxData.Controls.Add(Me.lblDUnits)
        Me.gbxData.Controls.Add(Me.lblAUnits)
        Me.gbxData.Controls.Add(Me.lblDistUnits)
        Me.gbxData.Controls.Add(Me.lblVIUnits)
        Me.gbxData.Controls.Add(Me.lblVSUnits)
        Me.gbxData.Controls.Add(Me.lblVMUnits)
        Me.gbxData.Controls.Add(Me.ckbSCurves)
        Me.gbxData.Controls.Add(Me.nudDist_Pos)
        Me.gbxData.Controls.Add(Me.Label9)
        Me.gbxData.Controls.Add(Me.nudDJ)
        Me.gbxData.Controls.Add(Me.nudAJ)
        Me.gbxData.Controls.Add(Me.lblDJ)
        Me.gbxData.Controls.Add(Me.lblAJ)
        Me.gbxData.Controls.Add(Me.nudDT)
        Me.gbxData.Controls.Add(Me.nudAT)
        Me.gbxData.Controls.Add(Me.lblDT)
        Me.gbxData.Controls.Add(Me.lblAT)
        Me.gbxData.Controls.Add(Me.nudD)
        Me.gbxData.Controls.Add(Me.nudA)
        Me.gbxData.Controls.Add(Me.Label3)
        Me.gbxData.Controls.Add(Me.Label4)
        Me.gbxData.Controls.Add(Me.nudVI)
        Me.gbxData.Controls.Add(Me.nudVS)
        Me.gbxData.Controls.Add(Me.nudVM)
        Me.gbxData.Controls.Add(Me.Label2)
        Me.gbxData.Controls.Add(Me.Label1)
        Me.gbxData.Controls.Add(Me.lblVM)
        Me.gbxData.Location = New System.Drawing.Point(5, 315)
        Me.gbxData.Name = "gbxData"
        Me.gbxData.Size = New System.Drawing.Size(475, 106)
        Me.gbxData.TabIndex = 3
        Me.gbxData.TabStop = False
        Me.gbxData.Text = "Data:"
        '
        'lblDUnits
        '
        Me.lblDUnits.AutoSize = True
        Me.lblDUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDUnits.Location = New System.Drawing.Point(269, 47)
        Me.lblDUnits.Name = "lblDUnits"
        Me.lblDUnits.Size = New System.Drawing.Size(52, 12)
        Me.lblDUnits.TabIndex = 41
        Me.lblDUnits.Text = "Cts./Sec^2"
        '
        'lblAUnits
        '
        Me.lblAUnits.AutoSize = True
        Me.lblAUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAUnits.Location = New System.Drawing.Point(269, 20)
        Me.lblAUnits.Name = "lblAUnits"
        Me.lblAUnits.Size = New System.Drawing.Size(52, 12)
        Me.lblAUnits.TabIndex = 40
        Me.lblAUnits.Text = "Cts./Sec^2"
        '
        'lblDistUnits
        '
        Me.lblDistUnits.AutoSize = True
        Me.lblDistUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistUnits.Location = New System.Drawing.Point(269, 74)
        Me.lblDistUnits.Name = "lblDistUnits"
        Me.lblDistUnits.Size = New System.Drawing.Size(23, 12)
        Me.lblDistUnits.TabIndex = 39
        Me.lblDistUnits.Text = "Cts."
        '
        'lblVIUnits
        '
        Me.lblVIUnits.AutoSize = True
        Me.lblVIUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIUnits.Location = New System.Drawing.Point(107, 74)
        Me.lblVIUnits.Name = "lblVIUnits"
        Me.lblVIUnits.Size = New System.Drawing.Size(42, 12)
        Me.lblVIUnits.TabIndex = 38
        Me.lblVIUnits.Text = "Cts./Sec"
        '
        'lblVSUnits
        '
        Me.lblVSUnits.AutoSize = True
        Me.lblVSUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVSUnits.Location = New System.Drawing.Point(107, 47)
        Me.lblVSUnits.Name = "lblVSUnits"
        Me.lblVSUnits.Size = New System.Drawing.Size(42, 12)
        Me.lblVSUnits.TabIndex = 37
        Me.lblVSUnits.Text = "Cts./Sec"
        '
        'lblVMUnits
        '
        Me.lblVMUnits.AutoSize = True
        Me.lblVMUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMUnits.Location = New System.Drawing.Point(107, 20)
        Me.lblVMUnits.Name = "lblVMUnits"
        Me.lblVMUnits.Size = New System.Drawing.Size(42, 12)
        Me.lblVMUnits.TabIndex = 36
        Me.lblVMUnits.Text = "Cts./Sec"
        '
        'ckbSCurves
        '
        Me.ckbSCurves.AutoSize = True
        Me.ckbSCurves.Location = New System.Drawing.Point(368, 75)
        Me.ckbSCurves.Name = "ckbSCurves"
        Me.ckbSCurves.Size = New System.Drawing.Size(79, 17)
        Me.ckbSCurves.TabIndex = 20
        Me.ckbSCurves.Text = """S"" Curves"
        Me.ckbSCurves.UseVisualStyleBackColor = True
        Me.ckbSCurves.Visible = False
        '
        'nudDist_Pos
        '
        Me.nudDist_Pos.ContextMenuStrip = Me.mnuData
        Me.nudDist_Pos.Location = New System.Drawing.Point(181, 72)
        Me.nudDist_Pos.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudDist_Pos.Name = "nudDist_Pos"
        Me.nudDist_Pos.Size = New System.Drawing.Size(85, 20)
        Me.nudDist_Pos.TabIndex = 19
        Me.nudDist_Pos.Tag = "15"
        Me.nudDist_Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mnuData
        '
        Me.mnuData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPaste})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(142, 26)
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Size = New System.Drawing.Size(141, 22)
        Me.mnuPaste.Text = "Paste"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(152, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Dist.:"
        '
        'nudDJ
        '
        Me.nudDJ.ContextMenuStrip = Me.mnuData
        Me.nudDJ.Location = New System.Drawing.Point(421, 45)
        Me.nudDJ.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudDJ.Name = "nudDJ"
        Me.nudDJ.Size = New System.Drawing.Size(43, 20)
        Me.nudDJ.TabIndex = 17
        Me.nudDJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.nudDJ, "Deceleration ""Jerk""")
        Me.nudDJ.Visible = False
        '
        'nudAJ
        '
        Me.nudAJ.ContextMenuStrip = Me.mnuData
        Me.nudAJ.Location = New System.Drawing.Point(421, 18)
        Me.nudAJ.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudAJ.Name = "nudAJ"
        Me.nudAJ.Size = New System.Drawing.Size(43, 20)
        Me.nudAJ.TabIndex = 16
        Me.nudAJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.nudAJ, "Acceleration ""Jerk""")
        Me.nudAJ.Visible = False
        '
        'lblDJ
        '
        Me.lblDJ.AutoSize = True
        Me.lblDJ.Location = New System.Drawing.Point(398, 47)
        Me.lblDJ.Name = "lblDJ"
        Me.lblDJ.Size = New System.Drawing.Size(23, 13)
        Me.lblDJ.TabIndex = 15
        Me.lblDJ.Text = "DJ:"
        Me.lblDJ.Visible = False
        '
        'lblAJ
        '
        Me.lblAJ.AutoSize = True
        Me.lblAJ.Location = New System.Drawing.Point(398, 20)
        Me.lblAJ.Name = "lblAJ"
        Me.lblAJ.Size = New System.Drawing.Size(22, 13)
        Me.lblAJ.TabIndex = 14
        Me.lblAJ.Text = "AJ:"
        Me.lblAJ.Visible = False
        '
        'nudDT
        '
        Me.nudDT.ContextMenuStrip = Me.mnuData
        Me.nudDT.Location = New System.Drawing.Point(352, 45)
        Me.nudDT.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudDT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDT.Name = "nudDT"
        Me.nudDT.Size = New System.Drawing.Size(38, 20)
        Me.nudDT.TabIndex = 13
        Me.nudDT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.nudDT, "Deceleration Type")
        Me.nudDT.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDT.Visible = False
        '
        'nudAT
        '
        Me.nudAT.ContextMenuStrip = Me.mnuData
        Me.nudAT.Location = New System.Drawing.Point(352, 18)
        Me.nudAT.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudAT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAT.Name = "nudAT"
        Me.nudAT.Size = New System.Drawing.Size(38, 20)
        Me.nudAT.TabIndex = 12
        Me.nudAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TT.SetToolTip(Me.nudAT, "Acceleration Type")
        Me.nudAT.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAT.Visible = False
        '
        'lblDT
        '
        Me.lblDT.AutoSize = True
        Me.lblDT.Location = New System.Drawing.Point(327, 47)
        Me.lblDT.Name = "lblDT"
        Me.lblDT.Size = New System.Drawing.Size(25, 13)
        Me.lblDT.TabIndex = 11
        Me.lblDT.Text = "DT:"
        Me.lblDT.Visible = False
        '
        'lblAT
        '
        Me.lblAT.AutoSize = True
        Me.lblAT.Location = New System.Drawing.Point(328, 20)
        Me.lblAT.Name = "lblAT"
        Me.lblAT.Size = New System.Drawing.Size(24, 13)
        Me.lblAT.TabIndex = 10
        Me.lblAT.Text = "AT:"
        Me.lblAT.Visible = False
        '
        'nudD
        '
        Me.nudD.ContextMenuStrip = Me.mnuData
        Me.nudD.Location = New System.Drawing.Point(181, 45)
        Me.nudD.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nudD.Minimum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudD.Name = "nudD"
        Me.nudD.Size = New System.Drawing.Size(85, 20)
        Me.nudD.TabIndex = 9
        Me.nudD.Tag = "14"
        Me.nudD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudD.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'nudA
        '
        Me.nudA.ContextMenuStrip = Me.mnuData
        Me.nudA.Location = New System.Drawing.Point(181, 18)
        Me.nudA.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nudA.Minimum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudA.Name = "nudA"
        Me.nudA.Size = New System.Drawing.Size(85, 20)
        Me.nudA.TabIndex = 8
        Me.nudA.Tag = "13"
        Me.nudA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudA.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(163, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "D:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(163, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "A:"
        '
        'nudVI
        '
        Me.nudVI.ContextMenuStrip = Me.mnuData
        Me.nudVI.Location = New System.Drawing.Point(34, 72)
        Me.nudVI.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nudVI.Name = "nudVI"
        Me.nudVI.Size = New System.Drawing.Size(71, 20)
        Me.nudVI.TabIndex = 5
        Me.nudVI.Tag = "12"
        Me.nudVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudVS
        '
        Me.nudVS.ContextMenuStrip = Me.mnuData
        Me.nudVS.Location = New System.Drawing.Point(34, 45)
        Me.nudVS.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nudVS.Name = "nudVS"
        Me.nudVS.Size = New System.Drawing.Size(71, 20)
        Me.nudVS.TabIndex = 4
        Me.nudVS.Tag = "11"
        Me.nudVS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudVM
        '
        Me.nudVM.ContextMenuStrip = Me.mnuData
        Me.nudVM.Location = New System.Drawing.Point(34, 18)
        Me.nudVM.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nudVM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVM.Name = "nudVM"
        Me.nudVM.Size = New System.Drawing.Size(71, 20)
        Me.nudVM.TabIndex = 3
        Me.nudVM.Tag = "10"
        Me.nudVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "VI:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "VS:"
        '
        'lblVM
        '
        Me.lblVM.AutoSize = True
        Me.lblVM.Location = New System.Drawing.Point(7, 20)
        Me.lblVM.Name = "lblVM"
        Me.lblVM.Size = New System.Drawing.Size(26, 13)
        Me.lblVM.TabIndex = 0
        Me.lblVM.Text = "VM:"
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(410, 459)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(71, 23)
        Me.btnDone.TabIndex = 125
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'chrtMotion
        '
        Me.chrtMotion.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDotDot
        Me.chrtMotion.BorderSkin.PageColor = System.Drawing.Color.Transparent
        Me.chrtMotion.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Sunken
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 6
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        ChartArea1.AxisX.LabelStyle.Interval = 0
        ChartArea1.AxisX.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisX.MajorGrid.Interval = 0
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX.MajorTickMark.Interval = 0
        ChartArea1.AxisX.MajorTickMark.Size = 2
        ChartArea1.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea1.AxisX.MaximumAutoSize = 6.0!
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 6
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 5
        ChartArea1.AxisY.LabelStyle.Interval = 0
        ChartArea1.AxisY.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisY.MajorGrid.Interval = 0
        ChartArea1.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.AcrossAxis
        ChartArea1.CursorX.LineColor = System.Drawing.Color.Black
        ChartArea1.CursorY.LineColor = System.Drawing.Color.Black
        ChartArea1.IsSameFontSizeForAllAxes = True
        ChartArea1.Name = "ChartArea1"
        Me.chrtMotion.ChartAreas.Add(ChartArea1)
        Me.chrtMotion.ContextMenuStrip = Me.mnuChart
        Me.chrtMotion.Location = New System.Drawing.Point(7, 28)
        Me.chrtMotion.Margin = New System.Windows.Forms.Padding(1)
        Me.chrtMotion.Name = "chrtMotion"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Red
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.MarkerSize = 2
        Series1.Name = "Series1"
        Series1.SmartLabelStyle.Enabled = False
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.IsVisibleInLegend = False
        Series2.LabelAngle = 90
        Series2.Legend = "Legend1"
        Series2.MarkerSize = 2
        Series2.Name = "Series2"
        Series2.SmartLabelStyle.Enabled = False
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Series3.MarkerSize = 2
        Series3.Name = "Series3"
        Me.chrtMotion.Series.Add(Series1)
        Me.chrtMotion.Series.Add(Series2)
        Me.chrtMotion.Series.Add(Series3)
        Me.chrtMotion.Size = New System.Drawing.Size(475, 181)
        Me.chrtMotion.TabIndex = 1
        Title1.Name = "Title1"
        Title1.Position.Auto = False
        Title1.Position.Height = 7.749276!
        Title1.Position.Width = 89.56962!
        Title1.Position.X = 5.21519!
        Title1.Position.Y = 3.5!
        Title1.Text = "Velocity vs Position"
        Title2.DockingOffset = 2
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title2"
        Title2.Text = "Cts"
        Me.chrtMotion.Titles.Add(Title1)
        Me.chrtMotion.Titles.Add(Title2)
        '
        'mnuChart
        '
        Me.mnuChart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyChart})
        Me.mnuChart.Name = "mnuChart"
        Me.mnuChart.Size = New System.Drawing.Size(132, 26)
        '
        'mnuCopyChart
        '
        Me.mnuCopyChart.Name = "mnuCopyChart"
        Me.mnuCopyChart.Size = New System.Drawing.Size(131, 22)
        Me.mnuCopyChart.Text = "Copy Chart"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(305, 459)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(71, 23)
        Me.btnCalculate.TabIndex = 129
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'gbxStored
        '
        Me.gbxStored.Controls.Add(Me.lblStore)
        Me.gbxStored.Controls.Add(Me.hsbStored)
        Me.gbxStored.Controls.Add(Me.btnClear)
        Me.gbxStored.Controls.Add(Me.btnStore)
        Me.gbxStored.Location = New System.Drawing.Point(7, 422)
        Me.gbxStored.Name = "gbxStored"
        Me.gbxStored.Size = New System.Drawing.Size(185, 70)
        Me.gbxStored.TabIndex = 130
        Me.gbxStored.TabStop = False
        '
        'lblStore
        '
        Me.lblStore.AutoSize = True
        Me.lblStore.Location = New System.Drawing.Point(76, 44)
        Me.lblStore.Name = "lblStore"
        Me.lblStore.Size = New System.Drawing.Size(30, 13)
        Me.lblStore.TabIndex = 132
        Me.lblStore.Text = "0 / 0"
        '
        'hsbStored
        '
        Me.hsbStored.LargeChange = 1
        Me.hsbStored.Location = New System.Drawing.Point(12, 15)
        Me.hsbStored.Maximum = 0
        Me.hsbStored.Name = "hsbStored"
        Me.hsbStored.Size = New System.Drawing.Size(160, 18)
        Me.hsbStored.TabIndex = 133
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(12, 40)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(47, 20)
        Me.btnClear.TabIndex = 132
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnStore
        '
        Me.btnStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStore.Location = New System.Drawing.Point(125, 40)
        Me.btnStore.Name = "btnStore"
        Me.btnStore.Size = New System.Drawing.Size(47, 20)
        Me.btnStore.TabIndex = 130
        Me.btnStore.Text = "Store"
        Me.btnStore.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(214, 459)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(55, 23)
        Me.btnDefaults.TabIndex = 131
        Me.btnDefaults.Text = "Defaults"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'mnuMA
        '
        Me.mnuMA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraph, Me.mnuMotor, Me.mnuUnits, Me.mnuSettings})
        Me.mnuMA.Location = New System.Drawing.Point(0, 0)
        Me.mnuMA.Name = "mnuMA"
        Me.mnuMA.Size = New System.Drawing.Size(489, 24)
        Me.mnuMA.TabIndex = 132
        Me.mnuMA.Text = "MenuStrip1"
        '
        'mnuGraph
        '
        Me.mnuGraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVelVsPos, Me.mnuVelVsTime, Me.mnuPosVsTime})
        Me.mnuGraph.Name = "mnuGraph"
        Me.mnuGraph.Size = New System.Drawing.Size(77, 20)
        Me.mnuGraph.Text = "Graph Type"
        '
        'mnuVelVsPos
        '
        Me.mnuVelVsPos.Name = "mnuVelVsPos"
        Me.mnuVelVsPos.Size = New System.Drawing.Size(134, 22)
        Me.mnuVelVsPos.Tag = "0"
        Me.mnuVelVsPos.Text = "Vel. vs Pos."
        '
        'mnuVelVsTime
        '
        Me.mnuVelVsTime.Name = "mnuVelVsTime"
        Me.mnuVelVsTime.Size = New System.Drawing.Size(134, 22)
        Me.mnuVelVsTime.Tag = "1"
        Me.mnuVelVsTime.Text = "Vel. vs Time"
        '
        'mnuPosVsTime
        '
        Me.mnuPosVsTime.Name = "mnuPosVsTime"
        Me.mnuPosVsTime.Size = New System.Drawing.Size(134, 22)
        Me.mnuPosVsTime.Tag = "2"
        Me.mnuPosVsTime.Text = "Pos. vs Time"
        '
        'mnuMotor
        '
        Me.mnuMotor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDrvType, Me.mnuStpAngle, Me.mnuMS, Me.ToolStripSeparator1, Me.mnuEncLines, Me.mnuEncEn})
        Me.mnuMotor.Name = "mnuMotor"
        Me.mnuMotor.Size = New System.Drawing.Size(51, 20)
        Me.mnuMotor.Text = "Motor"
        '
        'mnuDrvType
        '
        Me.mnuDrvType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLMD, Me.mnuLMM, Me.mnuCyriRio})
        Me.mnuDrvType.Name = "mnuDrvType"
        Me.mnuDrvType.Size = New System.Drawing.Size(154, 22)
        Me.mnuDrvType.Text = "Drive Type"
        '
        'mnuLMD
        '
        Me.mnuLMD.Name = "mnuLMD"
        Me.mnuLMD.Size = New System.Drawing.Size(110, 22)
        Me.mnuLMD.Text = "LMD"
        '
        'mnuLMM
        '
        Me.mnuLMM.Name = "mnuLMM"
        Me.mnuLMM.Size = New System.Drawing.Size(110, 22)
        Me.mnuLMM.Text = "LMM"
        '
        'mnuCyriRio
        '
        Me.mnuCyriRio.Name = "mnuCyriRio"
        Me.mnuCyriRio.Size = New System.Drawing.Size(110, 22)
        Me.mnuCyriRio.Text = "CyriRio"
        '
        'mnuStpAngle
        '
        Me.mnuStpAngle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStpAngle})
        Me.mnuStpAngle.Enabled = False
        Me.mnuStpAngle.Name = "mnuStpAngle"
        Me.mnuStpAngle.Size = New System.Drawing.Size(154, 22)
        Me.mnuStpAngle.Text = "Step Angle (SA)"
        '
        'txtStpAngle
        '
        Me.txtStpAngle.Name = "txtStpAngle"
        Me.txtStpAngle.Size = New System.Drawing.Size(100, 22)
        Me.txtStpAngle.Text = "1.8"
        '
        'mnuMS
        '
        Me.mnuMS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cboStpsRev})
        Me.mnuMS.Name = "mnuMS"
        Me.mnuMS.Size = New System.Drawing.Size(154, 22)
        Me.mnuMS.Text = "Cts/Rev (MS)"
        '
        'cboStpsRev
        '
        Me.cboStpsRev.Items.AddRange(New Object() {"200 (1)", "400 (2)", "800 (4)", "1000 (5)", "1600 (8)", "2000 (10)", "3200 (16)", "5000 (25)", "6400 (32)", "10000 (50)", "12800 (64)", "20000 (100)", "21600 (108)", "25000 (125)", "25400 (127)", "25600 (128)", "36000 (180)", "40000 (200)", "50000 (250)", "51200 (256)"})
        Me.cboStpsRev.Name = "cboStpsRev"
        Me.cboStpsRev.Size = New System.Drawing.Size(121, 21)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(151, 6)
        '
        'mnuEncLines
        '
        Me.mnuEncLines.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtEncLines})
        Me.mnuEncLines.Enabled = False
        Me.mnuEncLines.Name = "mnuEncLines"
        Me.mnuEncLines.Size = New System.Drawing.Size(154, 22)
        Me.mnuEncLines.Text = "Encoder Lines"
        '
        'txtEncLines
        '
        Me.txtEncLines.Name = "txtEncLines"
        Me.txtEncLines.Size = New System.Drawing.Size(100, 22)
        Me.txtEncLines.Text = "1000"
        '
        'mnuEncEn
        '
        Me.mnuEncEn.Name = "mnuEncEn"
        Me.mnuEncEn.Size = New System.Drawing.Size(154, 22)
        Me.mnuEncEn.Text = "Encoder Enable"
        '
        'mnuUnits
        '
        Me.mnuUnits.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCts, Me.mnuRevs, Me.mnuRPM, Me.mnuDegs})
        Me.mnuUnits.Name = "mnuUnits"
        Me.mnuUnits.Size = New System.Drawing.Size(46, 20)
        Me.mnuUnits.Text = "Units"
        '
        'mnuCts
        '
        Me.mnuCts.Name = "mnuCts"
        Me.mnuCts.Size = New System.Drawing.Size(151, 22)
        Me.mnuCts.Tag = "0"
        Me.mnuCts.Text = "Counts (Cts)"
        '
        'mnuRevs
        '
        Me.mnuRevs.Name = "mnuRevs"
        Me.mnuRevs.Size = New System.Drawing.Size(151, 22)
        Me.mnuRevs.Tag = "1"
        Me.mnuRevs.Text = "Revs/Sec"
        '
        'mnuRPM
        '
        Me.mnuRPM.Name = "mnuRPM"
        Me.mnuRPM.Size = New System.Drawing.Size(151, 22)
        Me.mnuRPM.Tag = "2"
        Me.mnuRPM.Text = "RPM"
        '
        'mnuDegs
        '
        Me.mnuDegs.Name = "mnuDegs"
        Me.mnuDegs.Size = New System.Drawing.Size(151, 22)
        Me.mnuDegs.Tag = "3"
        Me.mnuDegs.Text = "Degrees (Degs)"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuThousands, Me.mnuColorize})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(61, 20)
        Me.mnuSettings.Text = "Settings"
        '
        'mnuThousands
        '
        Me.mnuThousands.Name = "mnuThousands"
        Me.mnuThousands.Size = New System.Drawing.Size(183, 22)
        Me.mnuThousands.Text = "Thousands Seperator"
        '
        'mnuColorize
        '
        Me.mnuColorize.Name = "mnuColorize"
        Me.mnuColorize.Size = New System.Drawing.Size(183, 22)
        Me.mnuColorize.Text = "Colorize Curves"
        '
        'frmMotionAnalyzer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 497)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.gbxStored)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.gbxData)
        Me.Controls.Add(Me.gbxResults)
        Me.Controls.Add(Me.chrtMotion)
        Me.Controls.Add(Me.mnuMA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.mnuMA
        Me.Name = "frmMotionAnalyzer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motion Analyzer"
        Me.gbxResults.ResumeLayout(False)
        Me.gbxResults.PerformLayout()
        CType(Me.nudDTweak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudATweak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuResults.ResumeLayout(False)
        Me.gbxData.ResumeLayout(False)
        Me.gbxData.PerformLayout()
        CType(Me.nudDist_Pos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuData.ResumeLayout(False)
        CType(Me.nudDJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrtMotion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuChart.ResumeLayout(False)
        Me.gbxStored.ResumeLayout(False)
        Me.gbxStored.PerformLayout()
        Me.mnuMA.ResumeLayout(False)
        Me.mnuMA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
