<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWatchEdit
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
        Me.txtVar = New System.Windows.Forms.TextBox()
        Me.txtVal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.nudVal = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVar
        '
        Me.txtVar.Location = New System.Drawing.Point(15, 29)
        Me.txtVar.MaxLength = 3
        Me.txtVar.Name = "txtVar"
        Me.txtVar.Size = New System.Drawing.Size(30, 20)
        Me.txtVar.TabIndex = 1
        '
        'txtVal
        '
        Me.txtVal.Location = New System.Drawing.Point(74, 29)
        Me.txtVal.Name = "txtVal"
        Me.txtVal.Size = New System.Drawing.Size(84, 20)
        Me.txtVal.TabIndex = 0
        Me.txtVal.Visible = False
        Me.txtVal.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Variable"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(71, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Value"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(102, 66)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 120
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(15, 66)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(56, 23)
        Me.btnOk.TabIndex = 119
        Me.btnOk.Text = "Okay"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'nudVal
        '
        Me.nudVal.Location = New System.Drawing.Point(74, 29)
        Me.nudVal.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nudVal.Minimum = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.nudVal.Name = "nudVal"
        Me.nudVal.Size = New System.Drawing.Size(84, 20)
        Me.nudVal.TabIndex = 0
        Me.nudVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVal.Visible = False
        '
        'frmWatchEdit
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(170, 102)
        Me.ControlBox = False
        Me.Controls.Add(Me.nudVal)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtVal)
        Me.Controls.Add(Me.txtVar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmWatchEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Watch Item"
        CType(Me.nudVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVar As System.Windows.Forms.TextBox
    Friend WithEvents txtVal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents nudVal As System.Windows.Forms.NumericUpDown
End Class
