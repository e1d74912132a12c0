<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigIO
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.cboIO = New System.Windows.Forms.ComboBox()
        Me.cboActive = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cboSrcSnk = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(119, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 109
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(15, 296)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 108
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(64, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(124, 20)
        Me.txtPgmComment.TabIndex = 103
        '
        'cboIO
        '
        Me.cboIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIO.FormattingEnabled = True
        Me.cboIO.Items.AddRange(New Object() {"IO1", "IO2", "IO3", "IO4", "IO7", "IO8", "IO9", "IO10", "IO11", "IO12", "IO13"})
        Me.cboIO.Location = New System.Drawing.Point(11, 75)
        Me.cboIO.Name = "cboIO"
        Me.cboIO.Size = New System.Drawing.Size(67, 21)
        Me.cboIO.TabIndex = 104
        '
        'cboActive
        '
        Me.cboActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive.FormattingEnabled = True
        Me.cboActive.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActive.Location = New System.Drawing.Point(11, 167)
        Me.cboActive.Name = "cboActive"
        Me.cboActive.Size = New System.Drawing.Size(53, 21)
        Me.cboActive.TabIndex = 106
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "IO Number"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Active"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Type"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 242)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 258)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(38, 20)
        Me.txtLabel.TabIndex = 102
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboSrcSnk
        '
        Me.cboSrcSnk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSrcSnk.FormattingEnabled = True
        Me.cboSrcSnk.Items.AddRange(New Object() {"SINK", "SOURCE"})
        Me.cboSrcSnk.Location = New System.Drawing.Point(11, 213)
        Me.cboSrcSnk.Name = "cboSrcSnk"
        Me.cboSrcSnk.Size = New System.Drawing.Size(70, 21)
        Me.cboSrcSnk.TabIndex = 117
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 197)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Source/Sink"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(11, 121)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(97, 21)
        Me.cboType.TabIndex = 118
        '
        'frmConfigIO
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(201, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.cboSrcSnk)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.cboIO)
        Me.Controls.Add(Me.cboActive)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfigIO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configure IO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents cboIO As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cboSrcSnk As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
End Class
