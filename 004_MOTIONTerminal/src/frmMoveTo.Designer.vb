<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoveTo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPos_Dist = New System.Windows.Forms.TextBox()
        Me.mnuEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboVariable = New System.Windows.Forms.ToolStripComboBox()
        Me.UserVariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboUserVar = New System.Windows.Forms.ToolStripComboBox()
        Me.NumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtNumber = New System.Windows.Forms.ToolStripTextBox()
        Me.ckbUseCurrentSettings = New System.Windows.Forms.CheckBox()
        Me.rbtnAbsolute = New System.Windows.Forms.RadioButton()
        Me.rbtnRelative = New System.Windows.Forms.RadioButton()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.txtDecel = New System.Windows.Forms.TextBox()
        Me.txtAccel = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMicrostepPerRev = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudHoldCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudRunCurrent = New System.Windows.Forms.NumericUpDown()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.nudDJerk = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudAJerk = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboAType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.mnuEdit.SuspendLayout()
        Me.mnuChoices.SuspendLayout()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDJerk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAJerk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Move To:"
        '
        'txtPos_Dist
        '
        Me.txtPos_Dist.ContextMenuStrip = Me.mnuEdit
        Me.txtPos_Dist.Location = New System.Drawing.Point(15, 75)
        Me.txtPos_Dist.Name = "txtPos_Dist"
        Me.txtPos_Dist.Size = New System.Drawing.Size(87, 20)
        Me.txtPos_Dist.TabIndex = 3
        Me.txtPos_Dist.Tag = "3"
        Me.txtPos_Dist.Text = "0"
        Me.txtPos_Dist.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mnuEdit
        '
        Me.mnuEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCut, Me.tsmiCopy, Me.tsmiPaste, Me.ToolStripSeparator1, Me.tsmiSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(121, 98)
        '
        'tsmiCut
        '
        Me.tsmiCut.Name = "tsmiCut"
        Me.tsmiCut.Size = New System.Drawing.Size(120, 22)
        Me.tsmiCut.Text = "Cut"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.Size = New System.Drawing.Size(120, 22)
        Me.tsmiCopy.Text = "Copy"
        '
        'tsmiPaste
        '
        Me.tsmiPaste.Name = "tsmiPaste"
        Me.tsmiPaste.Size = New System.Drawing.Size(120, 22)
        Me.tsmiPaste.Text = "Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(117, 6)
        '
        'tsmiSelectAll
        '
        Me.tsmiSelectAll.Name = "tsmiSelectAll"
        Me.tsmiSelectAll.Size = New System.Drawing.Size(120, 22)
        Me.tsmiSelectAll.Text = "Select All"
        '
        'mnuChoices
        '
        Me.mnuChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableToolStripMenuItem, Me.UserVariableToolStripMenuItem, Me.NumberToolStripMenuItem})
        Me.mnuChoices.Name = "mnuIfChoice"
        Me.mnuChoices.Size = New System.Drawing.Size(143, 70)
        '
        'VariableToolStripMenuItem
        '
        Me.VariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboVariable})
        Me.VariableToolStripMenuItem.Name = "VariableToolStripMenuItem"
        Me.VariableToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.VariableToolStripMenuItem.Text = "Variable"
        '
        'tscboVariable
        '
        Me.tscboVariable.Name = "tscboVariable"
        Me.tscboVariable.Size = New System.Drawing.Size(121, 21)
        Me.tscboVariable.ToolTipText = "Select variable, then press Enter."
        '
        'UserVariableToolStripMenuItem
        '
        Me.UserVariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboUserVar})
        Me.UserVariableToolStripMenuItem.Name = "UserVariableToolStripMenuItem"
        Me.UserVariableToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.UserVariableToolStripMenuItem.Text = "User Variable"
        '
        'tscboUserVar
        '
        Me.tscboUserVar.Name = "tscboUserVar"
        Me.tscboUserVar.Size = New System.Drawing.Size(121, 21)
        Me.tscboUserVar.Sorted = True
        Me.tscboUserVar.ToolTipText = "Select user variable, then press Enter."
        '
        'NumberToolStripMenuItem
        '
        Me.NumberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstxtNumber})
        Me.NumberToolStripMenuItem.Name = "NumberToolStripMenuItem"
        Me.NumberToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.NumberToolStripMenuItem.Text = "Number"
        '
        'tstxtNumber
        '
        Me.tstxtNumber.Name = "tstxtNumber"
        Me.tstxtNumber.Size = New System.Drawing.Size(100, 22)
        Me.tstxtNumber.ToolTipText = "Type Number then press Enter."
        '
        'ckbUseCurrentSettings
        '
        Me.ckbUseCurrentSettings.Checked = True
        Me.ckbUseCurrentSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbUseCurrentSettings.Location = New System.Drawing.Point(15, 110)
        Me.ckbUseCurrentSettings.Name = "ckbUseCurrentSettings"
        Me.ckbUseCurrentSettings.Size = New System.Drawing.Size(119, 37)
        Me.ckbUseCurrentSettings.TabIndex = 6
        Me.ckbUseCurrentSettings.Text = "Use Current Motion Settings"
        Me.ckbUseCurrentSettings.UseVisualStyleBackColor = True
        '
        'rbtnAbsolute
        '
        Me.rbtnAbsolute.AutoSize = True
        Me.rbtnAbsolute.Checked = True
        Me.rbtnAbsolute.Location = New System.Drawing.Point(153, 67)
        Me.rbtnAbsolute.Name = "rbtnAbsolute"
        Me.rbtnAbsolute.Size = New System.Drawing.Size(66, 17)
        Me.rbtnAbsolute.TabIndex = 4
        Me.rbtnAbsolute.TabStop = True
        Me.rbtnAbsolute.Text = "Absolute"
        Me.rbtnAbsolute.UseVisualStyleBackColor = True
        '
        'rbtnRelative
        '
        Me.rbtnRelative.AutoSize = True
        Me.rbtnRelative.Location = New System.Drawing.Point(153, 90)
        Me.rbtnRelative.Name = "rbtnRelative"
        Me.rbtnRelative.Size = New System.Drawing.Size(64, 17)
        Me.rbtnRelative.TabIndex = 5
        Me.rbtnRelative.Text = "Relative"
        Me.rbtnRelative.UseVisualStyleBackColor = True
        '
        'txtVM
        '
        Me.txtVM.ContextMenuStrip = Me.mnuEdit
        Me.txtVM.Enabled = False
        Me.txtVM.Location = New System.Drawing.Point(159, 384)
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(99, 20)
        Me.txtVM.TabIndex = 14
        Me.txtVM.Tag = "11"
        Me.txtVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVI
        '
        Me.txtVI.ContextMenuStrip = Me.mnuEdit
        Me.txtVI.Enabled = False
        Me.txtVI.Location = New System.Drawing.Point(20, 384)
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(99, 20)
        Me.txtVI.TabIndex = 13
        Me.txtVI.Tag = "10"
        Me.txtVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDecel
        '
        Me.txtDecel.ContextMenuStrip = Me.mnuEdit
        Me.txtDecel.Enabled = False
        Me.txtDecel.Location = New System.Drawing.Point(159, 209)
        Me.txtDecel.Name = "txtDecel"
        Me.txtDecel.Size = New System.Drawing.Size(99, 20)
        Me.txtDecel.TabIndex = 12
        Me.txtDecel.Tag = "7"
        Me.txtDecel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAccel
        '
        Me.txtAccel.ContextMenuStrip = Me.mnuEdit
        Me.txtAccel.Enabled = False
        Me.txtAccel.Location = New System.Drawing.Point(18, 209)
        Me.txtAccel.Name = "txtAccel"
        Me.txtAccel.Size = New System.Drawing.Size(99, 20)
        Me.txtAccel.TabIndex = 10
        Me.txtAccel.Tag = "6"
        Me.txtAccel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(159, 365)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "End Velocity (steps/sec)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 365)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Start Velocity (steps/sec)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Decel (Steps/sec^2)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Accel (Steps/sec^2)"
        '
        'cboMicrostepPerRev
        '
        Me.cboMicrostepPerRev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMicrostepPerRev.Enabled = False
        Me.cboMicrostepPerRev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboMicrostepPerRev.FormattingEnabled = True
        Me.cboMicrostepPerRev.Items.AddRange(New Object() {"200 (1)", "400 (2)", "800 (4)", "1000 (5)", "1600 (8)", "2000 (10)", "3200 (16)", "5000 (25)", "6400 (32)", "10000 (50)", "12800 (64)", "20000 (100)", "21600 (108)", "25000 (125)", "25400(127)", "25600 (128)", "36000 (180)", "40000 (200)", "50000 (250)", "51200 (256)"})
        Me.cboMicrostepPerRev.Location = New System.Drawing.Point(20, 338)
        Me.cboMicrostepPerRev.Name = "cboMicrostepPerRev"
        Me.cboMicrostepPerRev.Size = New System.Drawing.Size(86, 21)
        Me.cboMicrostepPerRev.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Microsteps/Rev."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(159, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Hold Current (%)"
        '
        'nudHoldCurrent
        '
        Me.nudHoldCurrent.ContextMenuStrip = Me.mnuEdit
        Me.nudHoldCurrent.Enabled = False
        Me.nudHoldCurrent.Location = New System.Drawing.Point(159, 167)
        Me.nudHoldCurrent.Name = "nudHoldCurrent"
        Me.nudHoldCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudHoldCurrent.TabIndex = 8
        Me.nudHoldCurrent.Tag = "5"
        Me.nudHoldCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Run Current (%)"
        '
        'nudRunCurrent
        '
        Me.nudRunCurrent.ContextMenuStrip = Me.mnuEdit
        Me.nudRunCurrent.Enabled = False
        Me.nudRunCurrent.Location = New System.Drawing.Point(18, 167)
        Me.nudRunCurrent.Name = "nudRunCurrent"
        Me.nudRunCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudRunCurrent.TabIndex = 7
        Me.nudRunCurrent.Tag = "4"
        Me.nudRunCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLabel
        '
        Me.txtLabel.ContextMenuStrip = Me.mnuEdit
        Me.txtLabel.Location = New System.Drawing.Point(15, 25)
        Me.txtLabel.MaxLength = 3
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(34, 20)
        Me.txtLabel.TabIndex = 1
        Me.txtLabel.Tag = "1"
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 414)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ContextMenuStrip = Me.mnuEdit
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(15, 430)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 15
        Me.txtComment.Tag = "12"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 98
        Me.Label9.Text = "Label"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(133, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 103
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ContextMenuStrip = Me.mnuEdit
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(132, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(120, 20)
        Me.txtPgmComment.TabIndex = 2
        Me.txtPgmComment.Tag = "2"
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Enabled = False
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(12, 462)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(73, 48)
        Me.ckbSetChangesOnly.TabIndex = 100
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(201, 474)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 105
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(97, 474)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 104
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'nudDJerk
        '
        Me.nudDJerk.ContextMenuStrip = Me.mnuEdit
        Me.nudDJerk.Location = New System.Drawing.Point(159, 294)
        Me.nudDJerk.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudDJerk.Name = "nudDJerk"
        Me.nudDJerk.Size = New System.Drawing.Size(67, 20)
        Me.nudDJerk.TabIndex = 155
        Me.nudDJerk.Tag = "9"
        Me.nudDJerk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(159, 277)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 154
        Me.Label16.Text = "Decel ""Jerk"""
        '
        'cboDType
        '
        Me.cboDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboDType.FormattingEnabled = True
        Me.cboDType.Items.AddRange(New Object() {"1 - Constant", "2 - Triangle", "3 - Sinusoid", "4 -Parabolic"})
        Me.cboDType.Location = New System.Drawing.Point(159, 250)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.Size = New System.Drawing.Size(91, 21)
        Me.cboDType.TabIndex = 153
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(159, 234)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "Decel Type"
        '
        'nudAJerk
        '
        Me.nudAJerk.ContextMenuStrip = Me.mnuEdit
        Me.nudAJerk.Location = New System.Drawing.Point(18, 294)
        Me.nudAJerk.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudAJerk.Name = "nudAJerk"
        Me.nudAJerk.Size = New System.Drawing.Size(67, 20)
        Me.nudAJerk.TabIndex = 151
        Me.nudAJerk.Tag = "8"
        Me.nudAJerk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 277)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 150
        Me.Label14.Text = "Accel ""Jerk"""
        '
        'cboAType
        '
        Me.cboAType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboAType.FormattingEnabled = True
        Me.cboAType.Items.AddRange(New Object() {"1 - Constant", "2 - Triangle", "3 - Sinusoid", "4 -Parabolic"})
        Me.cboAType.Location = New System.Drawing.Point(18, 250)
        Me.cboAType.Name = "cboAType"
        Me.cboAType.Size = New System.Drawing.Size(91, 21)
        Me.cboAType.TabIndex = 149
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 234)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 148
        Me.Label15.Text = "Accel Type"
        '
        'frmMoveTo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(288, 513)
        Me.ControlBox = False
        Me.Controls.Add(Me.nudDJerk)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cboDType)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.nudAJerk)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cboAType)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.cboMicrostepPerRev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudHoldCurrent)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudRunCurrent)
        Me.Controls.Add(Me.txtVM)
        Me.Controls.Add(Me.txtVI)
        Me.Controls.Add(Me.txtDecel)
        Me.Controls.Add(Me.txtAccel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rbtnRelative)
        Me.Controls.Add(Me.rbtnAbsolute)
        Me.Controls.Add(Me.ckbUseCurrentSettings)
        Me.Controls.Add(Me.txtPos_Dist)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMoveTo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Move To"
        Me.mnuEdit.ResumeLayout(False)
        Me.mnuChoices.ResumeLayout(False)
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDJerk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAJerk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPos_Dist As System.Windows.Forms.TextBox
    Friend WithEvents ckbUseCurrentSettings As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRelative As System.Windows.Forms.RadioButton
    Friend WithEvents txtVM As System.Windows.Forms.TextBox
    Friend WithEvents txtVI As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel As System.Windows.Forms.TextBox
    Friend WithEvents txtAccel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMicrostepPerRev As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudHoldCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudRunCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents NumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtNumber As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents nudDJerk As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboDType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudAJerk As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboAType As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSelectAll As System.Windows.Forms.ToolStripMenuItem
End Class
