<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHMT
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboHMTMode = New System.Windows.Forms.ComboBox()
        Me.cboControlBnds = New System.Windows.Forms.ComboBox()
        Me.ckbClearLR = New System.Windows.Forms.CheckBox()
        Me.nudLeadLim = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLagLim = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLR_TimeOut = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMakeupFreq = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboMakeupMode = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbtnPlus = New System.Windows.Forms.RadioButton()
        Me.rbtnMinus = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudTorque = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboTorqueSpd = New System.Windows.Forms.ComboBox()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        CType(Me.nudLeadLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLagLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLR_TimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTorque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Control Bounds"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(121, 487)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(17, 487)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 14
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 414)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(13, 430)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(64, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(124, 20)
        Me.txtPgmComment.TabIndex = 122
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(38, 20)
        Me.txtLabel.TabIndex = 121
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "HMT Mode:"
        '
        'cboHMTMode
        '
        Me.cboHMTMode.FormattingEnabled = True
        Me.cboHMTMode.Items.AddRange(New Object() {"Off", "Fixed Current", "Variable Current", "Torque"})
        Me.cboHMTMode.Location = New System.Drawing.Point(80, 57)
        Me.cboHMTMode.Name = "cboHMTMode"
        Me.cboHMTMode.Size = New System.Drawing.Size(103, 21)
        Me.cboHMTMode.TabIndex = 0
        '
        'cboControlBnds
        '
        Me.cboControlBnds.FormattingEnabled = True
        Me.cboControlBnds.Items.AddRange(New Object() {"1.1", "1.3", "1.5", "1.7"})
        Me.cboControlBnds.Location = New System.Drawing.Point(102, 89)
        Me.cboControlBnds.Name = "cboControlBnds"
        Me.cboControlBnds.Size = New System.Drawing.Size(53, 21)
        Me.cboControlBnds.TabIndex = 1
        '
        'ckbClearLR
        '
        Me.ckbClearLR.AutoSize = True
        Me.ckbClearLR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbClearLR.Location = New System.Drawing.Point(10, 121)
        Me.ckbClearLR.Name = "ckbClearLR"
        Me.ckbClearLR.Size = New System.Drawing.Size(147, 17)
        Me.ckbClearLR.TabIndex = 2
        Me.ckbClearLR.Text = "Clear Locked Rotor Fault:"
        Me.ckbClearLR.UseVisualStyleBackColor = True
        '
        'nudLeadLim
        '
        Me.nudLeadLim.Location = New System.Drawing.Point(76, 146)
        Me.nudLeadLim.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudLeadLim.Name = "nudLeadLim"
        Me.nudLeadLim.Size = New System.Drawing.Size(74, 20)
        Me.nudLeadLim.TabIndex = 3
        Me.nudLeadLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 148)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Lead Limit:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "Lag Limit:"
        '
        'nudLagLim
        '
        Me.nudLagLim.Location = New System.Drawing.Point(76, 176)
        Me.nudLagLim.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudLagLim.Name = "nudLagLim"
        Me.nudLagLim.Size = New System.Drawing.Size(74, 20)
        Me.nudLagLim.TabIndex = 4
        Me.nudLagLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 28)
        Me.Label4.TabIndex = 148
        Me.Label4.Text = "Locked Rotor Timeout:"
        '
        'nudLR_TimeOut
        '
        Me.nudLR_TimeOut.Location = New System.Drawing.Point(86, 210)
        Me.nudLR_TimeOut.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLR_TimeOut.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLR_TimeOut.Name = "nudLR_TimeOut"
        Me.nudLR_TimeOut.Size = New System.Drawing.Size(74, 20)
        Me.nudLR_TimeOut.TabIndex = 5
        Me.nudLR_TimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLR_TimeOut.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 28)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Makeup Frequency:"
        '
        'txtMakeupFreq
        '
        Me.txtMakeupFreq.Location = New System.Drawing.Point(76, 247)
        Me.txtMakeupFreq.Name = "txtMakeupFreq"
        Me.txtMakeupFreq.Size = New System.Drawing.Size(84, 20)
        Me.txtMakeupFreq.TabIndex = 6
        Me.txtMakeupFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 28)
        Me.Label10.TabIndex = 151
        Me.Label10.Text = "Makeup Mode:"
        '
        'cboMakeupMode
        '
        Me.cboMakeupMode.FormattingEnabled = True
        Me.cboMakeupMode.Items.AddRange(New Object() {"Off", "Use Makeup Freq.", "Use Max Sys. Freq."})
        Me.cboMakeupMode.Location = New System.Drawing.Point(62, 278)
        Me.cboMakeupMode.Name = "cboMakeupMode"
        Me.cboMakeupMode.Size = New System.Drawing.Size(121, 21)
        Me.cboMakeupMode.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 312)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 28)
        Me.Label11.TabIndex = 153
        Me.Label11.Text = "Torque Mode Dir:"
        '
        'rbtnPlus
        '
        Me.rbtnPlus.AutoSize = True
        Me.rbtnPlus.Checked = True
        Me.rbtnPlus.Location = New System.Drawing.Point(78, 322)
        Me.rbtnPlus.Name = "rbtnPlus"
        Me.rbtnPlus.Size = New System.Drawing.Size(45, 17)
        Me.rbtnPlus.TabIndex = 8
        Me.rbtnPlus.TabStop = True
        Me.rbtnPlus.Text = "Plus"
        Me.rbtnPlus.UseVisualStyleBackColor = True
        '
        'rbtnMinus
        '
        Me.rbtnMinus.AutoSize = True
        Me.rbtnMinus.Location = New System.Drawing.Point(129, 323)
        Me.rbtnMinus.Name = "rbtnMinus"
        Me.rbtnMinus.Size = New System.Drawing.Size(53, 17)
        Me.rbtnMinus.TabIndex = 9
        Me.rbtnMinus.TabStop = True
        Me.rbtnMinus.Text = "Minus"
        Me.rbtnMinus.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 352)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 157
        Me.Label12.Text = "Torque:"
        '
        'nudTorque
        '
        Me.nudTorque.Location = New System.Drawing.Point(59, 350)
        Me.nudTorque.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTorque.Name = "nudTorque"
        Me.nudTorque.Size = New System.Drawing.Size(57, 20)
        Me.nudTorque.TabIndex = 10
        Me.nudTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTorque.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 377)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 26)
        Me.Label13.TabIndex = 159
        Me.Label13.Text = "Torque Speed:"
        '
        'cboTorqueSpd
        '
        Me.cboTorqueSpd.FormattingEnabled = True
        Me.cboTorqueSpd.Items.AddRange(New Object() {"2400000", "2000000", "1714285", "1500000", "1333333", "1200000", "1090909", "1000000", "923076", "857142", "800000", "750000", "705882", "666666", "631578", "600000", "571428", "545454", "521739", "500000", "480000", "461538", "444444", "428571", "413793", "400000", "387096", "375000", "363636", "352941", "342857", "333333", "324324", "315789", "307692", "300000", "292682", "285714", "279069", "272727", "266666", "260869", "255319", "250000", "244897", "240000", "235294", "230769", "226415", "222222", "218181", "214285", "210526", "206896", "203389", "200000", "196721", "193548", "190476", "187500", "184615", "181818", "179104", "176470", "173913", "171428", "169014", "166666", "164383", "162162", "160000", "157894", "155844", "153846", "151898", "150000", "148148", "146341", "144578", "142857", "141176", "139534", "137931", "136363", "134831", "133333", "131868", "130434", "129032", "127659", "126315", "125000", "123711", "122448", "121212", "120000", "118811", "117647", "116504", "115384", "114285", "113207", "112149", "111111", "110091", "109090", "108108", "107142", "106194", "105263", "104347", "103448", "102564", "101694", "100840", "100000", "99173", "98360", "97560", "96774", "96000", "95238", "94488", "93750", "93023", "92307", "91603", "90909", "90225", "89552", "88888", "88235", "87591", "86956", "86330", "85714", "85106", "84507", "83916", "83333", "82758", "82191", "81632", "81081", "80536", "80000", "79470", "78947", "78431", "77922", "77419", "76923", "76433", "75949", "75471", "75000", "74534", "74074", "73619", "73170", "72727", "72289", "71856", "71428", "71005", "70588", "70175", "69767", "69364", "68965", "68571", "68181", "67796", "67415", "67039", "66666", "66298", "65934", "65573", "65217", "64864", "64516", "64171", "63829", "63492", "63157", "62827", "62500", "62176", "61855", "61538", "61224", "60913", "60606", "60301", "60000", "59701", "59405", "59113", "58823", "58536", "58252", "57971", "57692", "57416", "57142", "56872", "56603", "56338", "56074", "55813", "55555", "55299", "55045", "54794", "54545", "54298", "54054", "53811", "53571", "53333", "53097", "52863", "52631", "52401", "52173", "51948", "51724", "51502", "51282", "51063", "50847", "50632", "50420", "50209", "50000", "49792", "49586", "49382", "49180", "48979", "48780", "48582", "48387", "48192", "48000", "47808", "47619", "47430", "47244", "47058", "46875", "46692"})
        Me.cboTorqueSpd.Location = New System.Drawing.Point(62, 383)
        Me.cboTorqueSpd.Name = "cboTorqueSpd"
        Me.cboTorqueSpd.Size = New System.Drawing.Size(88, 21)
        Me.cboTorqueSpd.TabIndex = 11
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(15, 464)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 13
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'frmHMT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(204, 518)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.cboTorqueSpd)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.nudTorque)
        Me.Controls.Add(Me.rbtnMinus)
        Me.Controls.Add(Me.rbtnPlus)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboMakeupMode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtMakeupFreq)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudLR_TimeOut)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudLagLim)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudLeadLim)
        Me.Controls.Add(Me.ckbClearLR)
        Me.Controls.Add(Me.cboControlBnds)
        Me.Controls.Add(Me.cboHMTMode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmHMT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "HMT Settings"
        CType(Me.nudLeadLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLagLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLR_TimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTorque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboHMTMode As System.Windows.Forms.ComboBox
    Friend WithEvents cboControlBnds As System.Windows.Forms.ComboBox
    Friend WithEvents ckbClearLR As System.Windows.Forms.CheckBox
    Friend WithEvents nudLeadLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLagLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLR_TimeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMakeupFreq As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMakeupMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rbtnPlus As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnMinus As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudTorque As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboTorqueSpd As System.Windows.Forms.ComboBox
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
End Class
