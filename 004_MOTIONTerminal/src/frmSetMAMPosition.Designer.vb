<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetMAMPosition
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
        Me.txtC1 = New System.Windows.Forms.TextBox()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.txtC2 = New System.Windows.Forms.TextBox()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtC1
        '
        Me.txtC1.Location = New System.Drawing.Point(54, 15)
        Me.txtC1.Name = "txtC1"
        Me.txtC1.Size = New System.Drawing.Size(119, 20)
        Me.txtC1.TabIndex = 0
        Me.txtC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC1
        '
        Me.lblC1.AutoSize = True
        Me.lblC1.Location = New System.Drawing.Point(25, 18)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(23, 13)
        Me.lblC1.TabIndex = 149
        Me.lblC1.Text = "C1:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(122, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(18, 104)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 2
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'txtC2
        '
        Me.txtC2.Location = New System.Drawing.Point(54, 49)
        Me.txtC2.Name = "txtC2"
        Me.txtC2.Size = New System.Drawing.Size(119, 20)
        Me.txtC2.TabIndex = 1
        Me.txtC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC2
        '
        Me.lblC2.AutoSize = True
        Me.lblC2.Location = New System.Drawing.Point(25, 52)
        Me.lblC2.Name = "lblC2"
        Me.lblC2.Size = New System.Drawing.Size(23, 13)
        Me.lblC2.TabIndex = 151
        Me.lblC2.Text = "C2:"
        '
        'frmSetMAMPosition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(216, 143)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtC2)
        Me.Controls.Add(Me.lblC2)
        Me.Controls.Add(Me.txtC1)
        Me.Controls.Add(Me.lblC1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSetMAMPosition"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Position"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC1 As System.Windows.Forms.TextBox
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents txtC2 As System.Windows.Forms.TextBox
    Friend WithEvents lblC2 As System.Windows.Forms.Label
End Class
