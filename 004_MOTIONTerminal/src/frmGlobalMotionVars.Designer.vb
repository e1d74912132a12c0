<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalMotionVars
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
        Me.nudRunCurrent = New System.Windows.Forms.NumericUpDown()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.lblHC = New System.Windows.Forms.Label()
        Me.nudHoldCurrent = New System.Windows.Forms.NumericUpDown()
        Me.lblMS = New System.Windows.Forms.Label()
        Me.cboMicrostepPerRev = New System.Windows.Forms.ComboBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.lblVI = New System.Windows.Forms.Label()
        Me.lblVM = New System.Windows.Forms.Label()
        Me.txtAccel = New System.Windows.Forms.TextBox()
        Me.txtDecel = New System.Windows.Forms.TextBox()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.txtVM_Comment = New System.Windows.Forms.TextBox()
        Me.txtVI_Comment = New System.Windows.Forms.TextBox()
        Me.txtDecel_Comment = New System.Windows.Forms.TextBox()
        Me.txtAccel_Comment = New System.Windows.Forms.TextBox()
        Me.txtMSEL_Comment = New System.Windows.Forms.TextBox()
        Me.txtHC_Comment = New System.Windows.Forms.TextBox()
        Me.txtRC_Comment = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtAJerk_Comment = New System.Windows.Forms.TextBox()
        Me.txtAType_Comment = New System.Windows.Forms.TextBox()
        Me.lblAJ = New System.Windows.Forms.Label()
        Me.cboAType = New System.Windows.Forms.ComboBox()
        Me.lblAT = New System.Windows.Forms.Label()
        Me.nudAJerk = New System.Windows.Forms.NumericUpDown()
        Me.nudDJerk = New System.Windows.Forms.NumericUpDown()
        Me.txtDJerk_Comment = New System.Windows.Forms.TextBox()
        Me.txtDType_Comment = New System.Windows.Forms.TextBox()
        Me.lblDJ = New System.Windows.Forms.Label()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.lblDT = New System.Windows.Forms.Label()
        Me.txtSA_Comment = New System.Windows.Forms.TextBox()
        Me.txtSA = New System.Windows.Forms.TextBox()
        Me.lblSA = New System.Windows.Forms.Label()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAJerk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDJerk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudRunCurrent
        '
        Me.nudRunCurrent.Location = New System.Drawing.Point(12, 29)
        Me.nudRunCurrent.Name = "nudRunCurrent"
        Me.nudRunCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudRunCurrent.TabIndex = 1
        Me.nudRunCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRC
        '
        Me.lblRC.AutoSize = True
        Me.lblRC.Location = New System.Drawing.Point(11, 13)
        Me.lblRC.Name = "lblRC"
        Me.lblRC.Size = New System.Drawing.Size(81, 13)
        Me.lblRC.TabIndex = 1
        Me.lblRC.Text = "Run Current (%)"
        '
        'lblHC
        '
        Me.lblHC.AutoSize = True
        Me.lblHC.Location = New System.Drawing.Point(11, 54)
        Me.lblHC.Name = "lblHC"
        Me.lblHC.Size = New System.Drawing.Size(83, 13)
        Me.lblHC.TabIndex = 3
        Me.lblHC.Text = "Hold Current (%)"
        '
        'nudHoldCurrent
        '
        Me.nudHoldCurrent.Location = New System.Drawing.Point(12, 70)
        Me.nudHoldCurrent.Name = "nudHoldCurrent"
        Me.nudHoldCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudHoldCurrent.TabIndex = 3
        Me.nudHoldCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMS
        '
        Me.lblMS.AutoSize = True
        Me.lblMS.Location = New System.Drawing.Point(11, 132)
        Me.lblMS.Name = "lblMS"
        Me.lblMS.Size = New System.Drawing.Size(86, 13)
        Me.lblMS.TabIndex = 4
        Me.lblMS.Text = "Microsteps/Rev."
        '
        'cboMicrostepPerRev
        '
        Me.cboMicrostepPerRev.FormattingEnabled = True
        Me.cboMicrostepPerRev.Items.AddRange(New Object() {"200 (1)", "400 (2)", "800 (4)", "1000 (5)", "1600 (8)", "2000 (10)", "3200 (16)", "5000 (25)", "6400 (32)", "10000 (50)", "12800 (64)", "20000 (100)", "21600 (108)", "25000 (125)", "25400 (127)", "25600 (128)", "36000 (180)", "40000 (200)", "50000 (250)", "51200 (256)"})
        Me.cboMicrostepPerRev.Location = New System.Drawing.Point(12, 150)
        Me.cboMicrostepPerRev.Name = "cboMicrostepPerRev"
        Me.cboMicrostepPerRev.Size = New System.Drawing.Size(80, 21)
        Me.cboMicrostepPerRev.TabIndex = 5
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(146, 535)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 16
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Location = New System.Drawing.Point(8, 177)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(104, 13)
        Me.lblA.TabIndex = 7
        Me.lblA.Text = "Accel (Steps/sec^2)"
        '
        'lblD
        '
        Me.lblD.AutoSize = True
        Me.lblD.Location = New System.Drawing.Point(8, 307)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(105, 13)
        Me.lblD.TabIndex = 8
        Me.lblD.Text = "Decel (Steps/sec^2)"
        '
        'lblVI
        '
        Me.lblVI.AutoSize = True
        Me.lblVI.Location = New System.Drawing.Point(8, 436)
        Me.lblVI.Name = "lblVI"
        Me.lblVI.Size = New System.Drawing.Size(125, 13)
        Me.lblVI.TabIndex = 9
        Me.lblVI.Text = "Start Velocity (steps/sec)"
        '
        'lblVM
        '
        Me.lblVM.AutoSize = True
        Me.lblVM.Location = New System.Drawing.Point(8, 480)
        Me.lblVM.Name = "lblVM"
        Me.lblVM.Size = New System.Drawing.Size(122, 13)
        Me.lblVM.TabIndex = 10
        Me.lblVM.Text = "End Velocity (steps/sec)"
        '
        'txtAccel
        '
        Me.txtAccel.Location = New System.Drawing.Point(12, 193)
        Me.txtAccel.MaxLength = 9
        Me.txtAccel.Name = "txtAccel"
        Me.txtAccel.Size = New System.Drawing.Size(99, 20)
        Me.txtAccel.TabIndex = 7
        Me.txtAccel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDecel
        '
        Me.txtDecel.Location = New System.Drawing.Point(12, 323)
        Me.txtDecel.MaxLength = 9
        Me.txtDecel.Name = "txtDecel"
        Me.txtDecel.Size = New System.Drawing.Size(99, 20)
        Me.txtDecel.TabIndex = 9
        Me.txtDecel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVI
        '
        Me.txtVI.Location = New System.Drawing.Point(12, 455)
        Me.txtVI.MaxLength = 9
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(99, 20)
        Me.txtVI.TabIndex = 11
        Me.txtVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVM
        '
        Me.txtVM.Location = New System.Drawing.Point(12, 496)
        Me.txtVM.MaxLength = 9
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(99, 20)
        Me.txtVM.TabIndex = 13
        Me.txtVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVM_Comment
        '
        Me.txtVM_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtVM_Comment.Location = New System.Drawing.Point(146, 496)
        Me.txtVM_Comment.Name = "txtVM_Comment"
        Me.txtVM_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtVM_Comment.TabIndex = 14
        '
        'txtVI_Comment
        '
        Me.txtVI_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtVI_Comment.Location = New System.Drawing.Point(146, 455)
        Me.txtVI_Comment.Name = "txtVI_Comment"
        Me.txtVI_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtVI_Comment.TabIndex = 12
        '
        'txtDecel_Comment
        '
        Me.txtDecel_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDecel_Comment.Location = New System.Drawing.Point(146, 323)
        Me.txtDecel_Comment.Name = "txtDecel_Comment"
        Me.txtDecel_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtDecel_Comment.TabIndex = 10
        '
        'txtAccel_Comment
        '
        Me.txtAccel_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAccel_Comment.Location = New System.Drawing.Point(146, 193)
        Me.txtAccel_Comment.Name = "txtAccel_Comment"
        Me.txtAccel_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtAccel_Comment.TabIndex = 8
        '
        'txtMSEL_Comment
        '
        Me.txtMSEL_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtMSEL_Comment.Location = New System.Drawing.Point(146, 150)
        Me.txtMSEL_Comment.Name = "txtMSEL_Comment"
        Me.txtMSEL_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtMSEL_Comment.TabIndex = 6
        '
        'txtHC_Comment
        '
        Me.txtHC_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtHC_Comment.Location = New System.Drawing.Point(146, 69)
        Me.txtHC_Comment.Name = "txtHC_Comment"
        Me.txtHC_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtHC_Comment.TabIndex = 4
        '
        'txtRC_Comment
        '
        Me.txtRC_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtRC_Comment.Location = New System.Drawing.Point(146, 28)
        Me.txtRC_Comment.Name = "txtRC_Comment"
        Me.txtRC_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtRC_Comment.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(143, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Comment"
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(12, 535)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 15
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(250, 535)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtAJerk_Comment
        '
        Me.txtAJerk_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAJerk_Comment.Location = New System.Drawing.Point(146, 280)
        Me.txtAJerk_Comment.Name = "txtAJerk_Comment"
        Me.txtAJerk_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtAJerk_Comment.TabIndex = 50
        '
        'txtAType_Comment
        '
        Me.txtAType_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAType_Comment.Location = New System.Drawing.Point(146, 237)
        Me.txtAType_Comment.Name = "txtAType_Comment"
        Me.txtAType_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtAType_Comment.TabIndex = 47
        '
        'lblAJ
        '
        Me.lblAJ.AutoSize = True
        Me.lblAJ.Location = New System.Drawing.Point(11, 264)
        Me.lblAJ.Name = "lblAJ"
        Me.lblAJ.Size = New System.Drawing.Size(67, 13)
        Me.lblAJ.TabIndex = 48
        Me.lblAJ.Text = "Accel ""Jerk"""
        '
        'cboAType
        '
        Me.cboAType.FormattingEnabled = True
        Me.cboAType.Items.AddRange(New Object() {"1 - Constant", "2 - Triangle", "3 - Sinusoid", "4 -Parabolic"})
        Me.cboAType.Location = New System.Drawing.Point(12, 237)
        Me.cboAType.Name = "cboAType"
        Me.cboAType.Size = New System.Drawing.Size(91, 21)
        Me.cboAType.TabIndex = 46
        '
        'lblAT
        '
        Me.lblAT.AutoSize = True
        Me.lblAT.Location = New System.Drawing.Point(14, 219)
        Me.lblAT.Name = "lblAT"
        Me.lblAT.Size = New System.Drawing.Size(61, 13)
        Me.lblAT.TabIndex = 45
        Me.lblAT.Text = "Accel Type"
        '
        'nudAJerk
        '
        Me.nudAJerk.Location = New System.Drawing.Point(14, 281)
        Me.nudAJerk.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudAJerk.Name = "nudAJerk"
        Me.nudAJerk.Size = New System.Drawing.Size(67, 20)
        Me.nudAJerk.TabIndex = 51
        Me.nudAJerk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudDJerk
        '
        Me.nudDJerk.Location = New System.Drawing.Point(14, 410)
        Me.nudDJerk.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudDJerk.Name = "nudDJerk"
        Me.nudDJerk.Size = New System.Drawing.Size(67, 20)
        Me.nudDJerk.TabIndex = 57
        Me.nudDJerk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDJerk_Comment
        '
        Me.txtDJerk_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDJerk_Comment.Location = New System.Drawing.Point(146, 409)
        Me.txtDJerk_Comment.Name = "txtDJerk_Comment"
        Me.txtDJerk_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtDJerk_Comment.TabIndex = 56
        '
        'txtDType_Comment
        '
        Me.txtDType_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDType_Comment.Location = New System.Drawing.Point(146, 366)
        Me.txtDType_Comment.Name = "txtDType_Comment"
        Me.txtDType_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtDType_Comment.TabIndex = 54
        '
        'lblDJ
        '
        Me.lblDJ.AutoSize = True
        Me.lblDJ.Location = New System.Drawing.Point(11, 393)
        Me.lblDJ.Name = "lblDJ"
        Me.lblDJ.Size = New System.Drawing.Size(68, 13)
        Me.lblDJ.TabIndex = 55
        Me.lblDJ.Text = "Decel ""Jerk"""
        '
        'cboDType
        '
        Me.cboDType.FormattingEnabled = True
        Me.cboDType.Items.AddRange(New Object() {"1 - Constant", "2 - Triangle", "3 - Sinusoid", "4 -Parabolic"})
        Me.cboDType.Location = New System.Drawing.Point(14, 366)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.Size = New System.Drawing.Size(91, 21)
        Me.cboDType.TabIndex = 53
        '
        'lblDT
        '
        Me.lblDT.AutoSize = True
        Me.lblDT.Location = New System.Drawing.Point(14, 348)
        Me.lblDT.Name = "lblDT"
        Me.lblDT.Size = New System.Drawing.Size(62, 13)
        Me.lblDT.TabIndex = 52
        Me.lblDT.Text = "Decel Type"
        '
        'txtSA_Comment
        '
        Me.txtSA_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSA_Comment.Location = New System.Drawing.Point(146, 109)
        Me.txtSA_Comment.Name = "txtSA_Comment"
        Me.txtSA_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtSA_Comment.TabIndex = 60
        '
        'txtSA
        '
        Me.txtSA.Location = New System.Drawing.Point(12, 109)
        Me.txtSA.MaxLength = 9
        Me.txtSA.Name = "txtSA"
        Me.txtSA.Size = New System.Drawing.Size(99, 20)
        Me.txtSA.TabIndex = 59
        Me.txtSA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSA
        '
        Me.lblSA.AutoSize = True
        Me.lblSA.Location = New System.Drawing.Point(8, 94)
        Me.lblSA.Name = "lblSA"
        Me.lblSA.Size = New System.Drawing.Size(106, 13)
        Me.lblSA.TabIndex = 58
        Me.lblSA.Text = "Step Angle (degrees)"
        '
        'frmGlobalMotionVars
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(335, 567)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtSA_Comment)
        Me.Controls.Add(Me.txtSA)
        Me.Controls.Add(Me.lblSA)
        Me.Controls.Add(Me.nudDJerk)
        Me.Controls.Add(Me.txtDJerk_Comment)
        Me.Controls.Add(Me.txtDType_Comment)
        Me.Controls.Add(Me.lblDJ)
        Me.Controls.Add(Me.cboDType)
        Me.Controls.Add(Me.lblDT)
        Me.Controls.Add(Me.nudAJerk)
        Me.Controls.Add(Me.txtAJerk_Comment)
        Me.Controls.Add(Me.txtAType_Comment)
        Me.Controls.Add(Me.lblAJ)
        Me.Controls.Add(Me.cboAType)
        Me.Controls.Add(Me.lblAT)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.txtVM_Comment)
        Me.Controls.Add(Me.txtVI_Comment)
        Me.Controls.Add(Me.txtDecel_Comment)
        Me.Controls.Add(Me.txtAccel_Comment)
        Me.Controls.Add(Me.txtMSEL_Comment)
        Me.Controls.Add(Me.txtHC_Comment)
        Me.Controls.Add(Me.txtRC_Comment)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtVM)
        Me.Controls.Add(Me.txtVI)
        Me.Controls.Add(Me.txtDecel)
        Me.Controls.Add(Me.txtAccel)
        Me.Controls.Add(Me.lblVM)
        Me.Controls.Add(Me.lblVI)
        Me.Controls.Add(Me.lblD)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.cboMicrostepPerRev)
        Me.Controls.Add(Me.lblMS)
        Me.Controls.Add(Me.lblHC)
        Me.Controls.Add(Me.nudHoldCurrent)
        Me.Controls.Add(Me.lblRC)
        Me.Controls.Add(Me.nudRunCurrent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGlobalMotionVars"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Motion Variables"
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAJerk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDJerk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudRunCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRC As System.Windows.Forms.Label
    Friend WithEvents lblHC As System.Windows.Forms.Label
    Friend WithEvents nudHoldCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMS As System.Windows.Forms.Label
    Friend WithEvents cboMicrostepPerRev As System.Windows.Forms.ComboBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents lblVI As System.Windows.Forms.Label
    Friend WithEvents lblVM As System.Windows.Forms.Label
    Friend WithEvents txtAccel As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel As System.Windows.Forms.TextBox
    Friend WithEvents txtVI As System.Windows.Forms.TextBox
    Friend WithEvents txtVM As System.Windows.Forms.TextBox
    Friend WithEvents txtVM_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtVI_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtAccel_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtMSEL_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtHC_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtRC_Comment As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtAJerk_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtAType_Comment As System.Windows.Forms.TextBox
    Friend WithEvents lblAJ As System.Windows.Forms.Label
    Friend WithEvents cboAType As System.Windows.Forms.ComboBox
    Friend WithEvents lblAT As System.Windows.Forms.Label
    Friend WithEvents nudAJerk As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDJerk As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDJerk_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtDType_Comment As System.Windows.Forms.TextBox
    Friend WithEvents lblDJ As System.Windows.Forms.Label
    Friend WithEvents cboDType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDT As System.Windows.Forms.Label
    Friend WithEvents txtSA_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtSA As System.Windows.Forms.TextBox
    Friend WithEvents lblSA As System.Windows.Forms.Label
End Class
