<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalMAMIOSettings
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ckbCIS = New System.Windows.Forms.CheckBox
        Me.cboCM = New System.Windows.Forms.ComboBox
        Me.ckbCID = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudFE = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbtnEAl = New System.Windows.Forms.RadioButton
        Me.rbtnEAh = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudSD = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.rbtnSPl = New System.Windows.Forms.RadioButton
        Me.rbtnSPh = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbtnIDl = New System.Windows.Forms.RadioButton
        Me.rbtnIDh = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbtnIAn = New System.Windows.Forms.RadioButton
        Me.rbtnIAc = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudFE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ckbCIS)
        Me.GroupBox1.Controls.Add(Me.cboCM)
        Me.GroupBox1.Controls.Add(Me.ckbCID)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 102)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clock:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Clock Mode:"
        '
        'ckbCIS
        '
        Me.ckbCIS.AutoSize = True
        Me.ckbCIS.Location = New System.Drawing.Point(40, 42)
        Me.ckbCIS.Name = "ckbCIS"
        Me.ckbCIS.Size = New System.Drawing.Size(90, 17)
        Me.ckbCIS.TabIndex = 2
        Me.ckbCIS.Text = "Invert Step In"
        Me.ckbCIS.UseVisualStyleBackColor = True
        '
        'cboCM
        '
        Me.cboCM.FormattingEnabled = True
        Me.cboCM.Items.AddRange(New Object() {"Step and Direction", "Quadrature", "CW / CCW (Step Up/Step Dn)"})
        Me.cboCM.Location = New System.Drawing.Point(81, 67)
        Me.cboCM.Name = "cboCM"
        Me.cboCM.Size = New System.Drawing.Size(121, 21)
        Me.cboCM.TabIndex = 2
        '
        'ckbCID
        '
        Me.ckbCID.AutoSize = True
        Me.ckbCID.Location = New System.Drawing.Point(40, 19)
        Me.ckbCID.Name = "ckbCID"
        Me.ckbCID.Size = New System.Drawing.Size(110, 17)
        Me.ckbCID.TabIndex = 1
        Me.ckbCID.Text = "Invert Direction In"
        Me.ckbCID.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.nudFE)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.rbtnEAl)
        Me.GroupBox2.Controls.Add(Me.rbtnEAh)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 94)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enable Input:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(164, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "mSec"
        '
        'nudFE
        '
        Me.nudFE.Location = New System.Drawing.Point(105, 58)
        Me.nudFE.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudFE.Name = "nudFE"
        Me.nudFE.Size = New System.Drawing.Size(57, 20)
        Me.nudFE.TabIndex = 4
        Me.nudFE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Debounce Time:"
        '
        'rbtnEAl
        '
        Me.rbtnEAl.AutoSize = True
        Me.rbtnEAl.Location = New System.Drawing.Point(105, 37)
        Me.rbtnEAl.Name = "rbtnEAl"
        Me.rbtnEAl.Size = New System.Drawing.Size(45, 17)
        Me.rbtnEAl.TabIndex = 2
        Me.rbtnEAl.TabStop = True
        Me.rbtnEAl.Text = "Low"
        Me.rbtnEAl.UseVisualStyleBackColor = True
        '
        'rbtnEAh
        '
        Me.rbtnEAh.AutoSize = True
        Me.rbtnEAh.Location = New System.Drawing.Point(105, 19)
        Me.rbtnEAh.Name = "rbtnEAh"
        Me.rbtnEAh.Size = New System.Drawing.Size(88, 17)
        Me.rbtnEAh.TabIndex = 1
        Me.rbtnEAh.TabStop = True
        Me.rbtnEAh.Text = "High (default)"
        Me.rbtnEAh.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Active Level:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.nudSD)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.rbtnSPl)
        Me.GroupBox3.Controls.Add(Me.rbtnSPh)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 182)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 94)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Start/Stop Input:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(164, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "mSec"
        '
        'nudSD
        '
        Me.nudSD.Location = New System.Drawing.Point(105, 58)
        Me.nudSD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSD.Name = "nudSD"
        Me.nudSD.Size = New System.Drawing.Size(57, 20)
        Me.nudSD.TabIndex = 4
        Me.nudSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Debounce Time:"
        '
        'rbtnSPl
        '
        Me.rbtnSPl.AutoSize = True
        Me.rbtnSPl.Location = New System.Drawing.Point(105, 37)
        Me.rbtnSPl.Name = "rbtnSPl"
        Me.rbtnSPl.Size = New System.Drawing.Size(45, 17)
        Me.rbtnSPl.TabIndex = 2
        Me.rbtnSPl.TabStop = True
        Me.rbtnSPl.Text = "Low"
        Me.rbtnSPl.UseVisualStyleBackColor = True
        '
        'rbtnSPh
        '
        Me.rbtnSPh.AutoSize = True
        Me.rbtnSPh.Location = New System.Drawing.Point(105, 19)
        Me.rbtnSPh.Name = "rbtnSPh"
        Me.rbtnSPh.Size = New System.Drawing.Size(88, 17)
        Me.rbtnSPh.TabIndex = 1
        Me.rbtnSPh.TabStop = True
        Me.rbtnSPh.Text = "High (default)"
        Me.rbtnSPh.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Active Level:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbtnIDl)
        Me.GroupBox4.Controls.Add(Me.rbtnIDh)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(216, 64)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Direction Input:"
        '
        'rbtnIDl
        '
        Me.rbtnIDl.AutoSize = True
        Me.rbtnIDl.Location = New System.Drawing.Point(105, 37)
        Me.rbtnIDl.Name = "rbtnIDl"
        Me.rbtnIDl.Size = New System.Drawing.Size(45, 17)
        Me.rbtnIDl.TabIndex = 2
        Me.rbtnIDl.TabStop = True
        Me.rbtnIDl.Text = "Low"
        Me.rbtnIDl.UseVisualStyleBackColor = True
        '
        'rbtnIDh
        '
        Me.rbtnIDh.AutoSize = True
        Me.rbtnIDh.Location = New System.Drawing.Point(105, 19)
        Me.rbtnIDh.Name = "rbtnIDh"
        Me.rbtnIDh.Size = New System.Drawing.Size(88, 17)
        Me.rbtnIDh.TabIndex = 1
        Me.rbtnIDh.TabStop = True
        Me.rbtnIDh.Text = "High (default)"
        Me.rbtnIDh.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Active Level:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbtnIAn)
        Me.GroupBox5.Controls.Add(Me.rbtnIAc)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 282)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 66)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Attention Out:"
        '
        'rbtnIAn
        '
        Me.rbtnIAn.AutoSize = True
        Me.rbtnIAn.Location = New System.Drawing.Point(36, 39)
        Me.rbtnIAn.Name = "rbtnIAn"
        Me.rbtnIAn.Size = New System.Drawing.Size(124, 17)
        Me.rbtnIAn.TabIndex = 4
        Me.rbtnIAn.TabStop = True
        Me.rbtnIAn.Text = "Not Conducting True"
        Me.rbtnIAn.UseVisualStyleBackColor = True
        '
        'rbtnIAc
        '
        Me.rbtnIAc.AutoSize = True
        Me.rbtnIAc.Location = New System.Drawing.Point(36, 21)
        Me.rbtnIAc.Name = "rbtnIAc"
        Me.rbtnIAc.Size = New System.Drawing.Size(145, 17)
        Me.rbtnIAc.TabIndex = 3
        Me.rbtnIAc.TabStop = True
        Me.rbtnIAc.Text = "Conducting True (default)"
        Me.rbtnIAc.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(157, 496)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(53, 496)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 9
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(12, 468)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 26
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'frmGlobalMAMIOSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(247, 531)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGlobalMAMIOSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Global I/O Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudFE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCM As System.Windows.Forms.ComboBox
    Friend WithEvents ckbCID As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCIS As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudFE As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtnEAl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnEAh As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudSD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtnSPl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSPh As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnIDl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIDh As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnIAn As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIAc As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
