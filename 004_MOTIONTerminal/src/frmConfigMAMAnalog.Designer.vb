<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigMAMAnalog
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
        Me.nudAFullScale = New System.Windows.Forms.NumericUpDown()
        Me.lblAFS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudACenter = New System.Windows.Forms.NumericUpDown()
        Me.nudADeadBand = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudAFilter = New System.Windows.Forms.NumericUpDown()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        CType(Me.nudAFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudACenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADeadBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudAFullScale
        '
        Me.nudAFullScale.Location = New System.Drawing.Point(123, 12)
        Me.nudAFullScale.Name = "nudAFullScale"
        Me.nudAFullScale.Size = New System.Drawing.Size(56, 20)
        Me.nudAFullScale.TabIndex = 0
        Me.nudAFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAFS
        '
        Me.lblAFS.AutoSize = True
        Me.lblAFS.Location = New System.Drawing.Point(20, 14)
        Me.lblAFS.Name = "lblAFS"
        Me.lblAFS.Size = New System.Drawing.Size(89, 13)
        Me.lblAFS.TabIndex = 1
        Me.lblAFS.Text = "Analog FullScale:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Analog Center:"
        '
        'nudACenter
        '
        Me.nudACenter.Location = New System.Drawing.Point(123, 45)
        Me.nudACenter.Name = "nudACenter"
        Me.nudACenter.Size = New System.Drawing.Size(56, 20)
        Me.nudACenter.TabIndex = 1
        Me.nudACenter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudADeadBand
        '
        Me.nudADeadBand.Location = New System.Drawing.Point(123, 78)
        Me.nudADeadBand.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADeadBand.Name = "nudADeadBand"
        Me.nudADeadBand.Size = New System.Drawing.Size(56, 20)
        Me.nudADeadBand.TabIndex = 2
        Me.nudADeadBand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Analog DeadBand:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(123, 174)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(16, 174)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 5
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Analog Filter:"
        '
        'nudAFilter
        '
        Me.nudAFilter.Location = New System.Drawing.Point(123, 111)
        Me.nudAFilter.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudAFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAFilter.Name = "nudAFilter"
        Me.nudAFilter.Size = New System.Drawing.Size(56, 20)
        Me.nudAFilter.TabIndex = 3
        Me.nudAFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAFilter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(23, 146)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(124, 22)
        Me.ckbSetChangesOnly.TabIndex = 4
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'frmConfigMAMAnalog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(207, 208)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudAFilter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudADeadBand)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudACenter)
        Me.Controls.Add(Me.lblAFS)
        Me.Controls.Add(Me.nudAFullScale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfigMAMAnalog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configure Analog Input"
        CType(Me.nudAFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudACenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADeadBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudAFullScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAFS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudACenter As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADeadBand As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudAFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
End Class
