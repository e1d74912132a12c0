<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetOutputs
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.txtComment1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.ckbO3 = New System.Windows.Forms.CheckBox()
        Me.ckbO2 = New System.Windows.Forms.CheckBox()
        Me.ckbO1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtComment2 = New System.Windows.Forms.TextBox()
        Me.txtComment3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(140, 151)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 122
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(36, 151)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 121
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(93, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 120
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(92, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(119, 20)
        Me.txtPgmComment.TabIndex = 119
        '
        'txtComment1
        '
        Me.txtComment1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment1.Location = New System.Drawing.Point(92, 61)
        Me.txtComment1.Name = "txtComment1"
        Me.txtComment1.Size = New System.Drawing.Size(119, 20)
        Me.txtComment1.TabIndex = 118
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 115
        '
        'ckbO3
        '
        Me.ckbO3.AutoSize = True
        Me.ckbO3.Location = New System.Drawing.Point(43, 116)
        Me.ckbO3.Name = "ckbO3"
        Me.ckbO3.Size = New System.Drawing.Size(15, 14)
        Me.ckbO3.TabIndex = 128
        Me.ckbO3.UseVisualStyleBackColor = True
        '
        'ckbO2
        '
        Me.ckbO2.AutoSize = True
        Me.ckbO2.Location = New System.Drawing.Point(43, 90)
        Me.ckbO2.Name = "ckbO2"
        Me.ckbO2.Size = New System.Drawing.Size(15, 14)
        Me.ckbO2.TabIndex = 127
        Me.ckbO2.UseVisualStyleBackColor = True
        '
        'ckbO1
        '
        Me.ckbO1.AutoSize = True
        Me.ckbO1.Location = New System.Drawing.Point(43, 64)
        Me.ckbO1.Name = "ckbO1"
        Me.ckbO1.Size = New System.Drawing.Size(15, 14)
        Me.ckbO1.TabIndex = 126
        Me.ckbO1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "O1:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "O2:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "O3:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment2
        '
        Me.txtComment2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment2.Location = New System.Drawing.Point(92, 87)
        Me.txtComment2.Name = "txtComment2"
        Me.txtComment2.Size = New System.Drawing.Size(119, 20)
        Me.txtComment2.TabIndex = 137
        '
        'txtComment3
        '
        Me.txtComment3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment3.Location = New System.Drawing.Point(92, 113)
        Me.txtComment3.Name = "txtComment3"
        Me.txtComment3.Size = New System.Drawing.Size(119, 20)
        Me.txtComment3.TabIndex = 138
        '
        'frmSetOutputs
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(237, 186)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtComment3)
        Me.Controls.Add(Me.txtComment2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ckbO3)
        Me.Controls.Add(Me.ckbO2)
        Me.Controls.Add(Me.ckbO1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.txtComment1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSetOutputs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Outputs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents txtComment1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents ckbO3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtComment2 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment3 As System.Windows.Forms.TextBox
End Class
