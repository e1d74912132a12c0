<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSet_MDI_MAI_Outputs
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.txtComment3 = New System.Windows.Forms.TextBox()
        Me.txtComment2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ckbO3 = New System.Windows.Forms.CheckBox()
        Me.ckbO2 = New System.Windows.Forms.CheckBox()
        Me.ckbO1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtComment1 = New System.Windows.Forms.TextBox()
        Me.txtComment10 = New System.Windows.Forms.TextBox()
        Me.txtComment9 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ckbO10 = New System.Windows.Forms.CheckBox()
        Me.ckbO9 = New System.Windows.Forms.CheckBox()
        Me.ckbO4 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtComment4 = New System.Windows.Forms.TextBox()
        Me.txtComment12 = New System.Windows.Forms.TextBox()
        Me.txtComment11 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ckbO12 = New System.Windows.Forms.CheckBox()
        Me.ckbO11 = New System.Windows.Forms.CheckBox()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(140, 308)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 145
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(36, 308)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 144
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(93, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 143
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(92, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(119, 20)
        Me.txtPgmComment.TabIndex = 142
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 139
        '
        'txtComment3
        '
        Me.txtComment3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment3.Location = New System.Drawing.Point(92, 112)
        Me.txtComment3.Name = "txtComment3"
        Me.txtComment3.Size = New System.Drawing.Size(119, 20)
        Me.txtComment3.TabIndex = 158
        '
        'txtComment2
        '
        Me.txtComment2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment2.Location = New System.Drawing.Point(92, 86)
        Me.txtComment2.Name = "txtComment2"
        Me.txtComment2.Size = New System.Drawing.Size(119, 20)
        Me.txtComment2.TabIndex = 157
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "O3:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 155
        Me.Label6.Text = "O2:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckbO3
        '
        Me.ckbO3.AutoSize = True
        Me.ckbO3.Location = New System.Drawing.Point(43, 115)
        Me.ckbO3.Name = "ckbO3"
        Me.ckbO3.Size = New System.Drawing.Size(15, 14)
        Me.ckbO3.TabIndex = 154
        Me.ckbO3.UseVisualStyleBackColor = True
        '
        'ckbO2
        '
        Me.ckbO2.AutoSize = True
        Me.ckbO2.Location = New System.Drawing.Point(43, 89)
        Me.ckbO2.Name = "ckbO2"
        Me.ckbO2.Size = New System.Drawing.Size(15, 14)
        Me.ckbO2.TabIndex = 153
        Me.ckbO2.UseVisualStyleBackColor = True
        '
        'ckbO1
        '
        Me.ckbO1.AutoSize = True
        Me.ckbO1.Location = New System.Drawing.Point(43, 63)
        Me.ckbO1.Name = "ckbO1"
        Me.ckbO1.Size = New System.Drawing.Size(15, 14)
        Me.ckbO1.TabIndex = 152
        Me.ckbO1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "O1:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment1
        '
        Me.txtComment1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment1.Location = New System.Drawing.Point(92, 60)
        Me.txtComment1.Name = "txtComment1"
        Me.txtComment1.Size = New System.Drawing.Size(119, 20)
        Me.txtComment1.TabIndex = 150
        '
        'txtComment10
        '
        Me.txtComment10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment10.Location = New System.Drawing.Point(92, 190)
        Me.txtComment10.Name = "txtComment10"
        Me.txtComment10.Size = New System.Drawing.Size(119, 20)
        Me.txtComment10.TabIndex = 167
        '
        'txtComment9
        '
        Me.txtComment9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment9.Location = New System.Drawing.Point(92, 164)
        Me.txtComment9.Name = "txtComment9"
        Me.txtComment9.Size = New System.Drawing.Size(119, 20)
        Me.txtComment9.TabIndex = 166
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 165
        Me.Label3.Text = "O10:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 167)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "O9:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckbO10
        '
        Me.ckbO10.AutoSize = True
        Me.ckbO10.Location = New System.Drawing.Point(43, 193)
        Me.ckbO10.Name = "ckbO10"
        Me.ckbO10.Size = New System.Drawing.Size(15, 14)
        Me.ckbO10.TabIndex = 163
        Me.ckbO10.UseVisualStyleBackColor = True
        '
        'ckbO9
        '
        Me.ckbO9.AutoSize = True
        Me.ckbO9.Location = New System.Drawing.Point(43, 167)
        Me.ckbO9.Name = "ckbO9"
        Me.ckbO9.Size = New System.Drawing.Size(15, 14)
        Me.ckbO9.TabIndex = 162
        Me.ckbO9.UseVisualStyleBackColor = True
        '
        'ckbO4
        '
        Me.ckbO4.AutoSize = True
        Me.ckbO4.Location = New System.Drawing.Point(43, 141)
        Me.ckbO4.Name = "ckbO4"
        Me.ckbO4.Size = New System.Drawing.Size(15, 14)
        Me.ckbO4.TabIndex = 161
        Me.ckbO4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 160
        Me.Label5.Text = "O4:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment4
        '
        Me.txtComment4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment4.Location = New System.Drawing.Point(92, 138)
        Me.txtComment4.Name = "txtComment4"
        Me.txtComment4.Size = New System.Drawing.Size(119, 20)
        Me.txtComment4.TabIndex = 159
        '
        'txtComment12
        '
        Me.txtComment12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment12.Location = New System.Drawing.Point(92, 242)
        Me.txtComment12.Name = "txtComment12"
        Me.txtComment12.Size = New System.Drawing.Size(119, 20)
        Me.txtComment12.TabIndex = 173
        '
        'txtComment11
        '
        Me.txtComment11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment11.Location = New System.Drawing.Point(92, 216)
        Me.txtComment11.Name = "txtComment11"
        Me.txtComment11.Size = New System.Drawing.Size(119, 20)
        Me.txtComment11.TabIndex = 172
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 171
        Me.Label8.Text = "O12:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 219)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 170
        Me.Label9.Text = "O11:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckbO12
        '
        Me.ckbO12.AutoSize = True
        Me.ckbO12.Location = New System.Drawing.Point(43, 245)
        Me.ckbO12.Name = "ckbO12"
        Me.ckbO12.Size = New System.Drawing.Size(15, 14)
        Me.ckbO12.TabIndex = 169
        Me.ckbO12.UseVisualStyleBackColor = True
        '
        'ckbO11
        '
        Me.ckbO11.AutoSize = True
        Me.ckbO11.Location = New System.Drawing.Point(43, 219)
        Me.ckbO11.Name = "ckbO11"
        Me.ckbO11.Size = New System.Drawing.Size(15, 14)
        Me.ckbO11.TabIndex = 168
        Me.ckbO11.UseVisualStyleBackColor = True
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(15, 278)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 174
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'frmSet_MDI_MAI_Outputs
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(232, 346)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.txtComment12)
        Me.Controls.Add(Me.txtComment11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ckbO12)
        Me.Controls.Add(Me.ckbO11)
        Me.Controls.Add(Me.txtComment10)
        Me.Controls.Add(Me.txtComment9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ckbO10)
        Me.Controls.Add(Me.ckbO9)
        Me.Controls.Add(Me.ckbO4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtComment4)
        Me.Controls.Add(Me.txtComment3)
        Me.Controls.Add(Me.txtComment2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ckbO3)
        Me.Controls.Add(Me.ckbO2)
        Me.Controls.Add(Me.ckbO1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtComment1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSet_MDI_MAI_Outputs"
        Me.Text = "Set Outputs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents txtComment3 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckbO3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtComment1 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment10 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment9 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckbO10 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO9 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtComment4 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment12 As System.Windows.Forms.TextBox
    Friend WithEvents txtComment11 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ckbO12 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbO11 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
End Class
