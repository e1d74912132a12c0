<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGlobalMDIIOSettings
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblIO1 = New System.Windows.Forms.Label()
        Me.cboType1 = New System.Windows.Forms.ComboBox()
        Me.cboActive1 = New System.Windows.Forms.ComboBox()
        Me.lblIO2 = New System.Windows.Forms.Label()
        Me.cboType2 = New System.Windows.Forms.ComboBox()
        Me.cboActive2 = New System.Windows.Forms.ComboBox()
        Me.lblIO3 = New System.Windows.Forms.Label()
        Me.cboType3 = New System.Windows.Forms.ComboBox()
        Me.cboActive3 = New System.Windows.Forms.ComboBox()
        Me.lblIO4 = New System.Windows.Forms.Label()
        Me.cboType4 = New System.Windows.Forms.ComboBox()
        Me.cboActive4 = New System.Windows.Forms.ComboBox()
        Me.lblIO9 = New System.Windows.Forms.Label()
        Me.cboType9 = New System.Windows.Forms.ComboBox()
        Me.cboActive9 = New System.Windows.Forms.ComboBox()
        Me.lblIO10 = New System.Windows.Forms.Label()
        Me.cboType10 = New System.Windows.Forms.ComboBox()
        Me.cboActive10 = New System.Windows.Forms.ComboBox()
        Me.lblIO11 = New System.Windows.Forms.Label()
        Me.cboType11 = New System.Windows.Forms.ComboBox()
        Me.cboActive11 = New System.Windows.Forms.ComboBox()
        Me.lblIO12 = New System.Windows.Forms.Label()
        Me.cboType12 = New System.Windows.Forms.ComboBox()
        Me.cboActive12 = New System.Windows.Forms.ComboBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Active"
        '
        'lblIO1
        '
        Me.lblIO1.AutoSize = True
        Me.lblIO1.Location = New System.Drawing.Point(10, 29)
        Me.lblIO1.Name = "lblIO1"
        Me.lblIO1.Size = New System.Drawing.Size(40, 13)
        Me.lblIO1.TabIndex = 102
        Me.lblIO1.Text = "IO 1"
        '
        'cboType1
        '
        Me.cboType1.FormattingEnabled = True
        Me.cboType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType1.Location = New System.Drawing.Point(59, 26)
        Me.cboType1.Name = "cboType1"
        Me.cboType1.Size = New System.Drawing.Size(120, 21)
        Me.cboType1.TabIndex = 103
        '
        'cboActive1
        '
        Me.cboActive1.FormattingEnabled = True
        Me.cboActive1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive1.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive1.Location = New System.Drawing.Point(185, 26)
        Me.cboActive1.Name = "cboActive1"
        Me.cboActive1.Size = New System.Drawing.Size(60, 21)
        Me.cboActive1.TabIndex = 104
        '
        'lblIO2
        '
        Me.lblIO2.AutoSize = True
        Me.lblIO2.Location = New System.Drawing.Point(10, 56)
        Me.lblIO2.Name = "lblIO2"
        Me.lblIO2.Size = New System.Drawing.Size(40, 13)
        Me.lblIO2.TabIndex = 105
        Me.lblIO2.Text = "IO 2"
        '
        'cboType2
        '
        Me.cboType2.FormattingEnabled = True
        Me.cboType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType2.Location = New System.Drawing.Point(59, 53)
        Me.cboType2.Name = "cboType2"
        Me.cboType2.Size = New System.Drawing.Size(120, 21)
        Me.cboType2.TabIndex = 106
        '
        'cboActive2
        '
        Me.cboActive2.FormattingEnabled = True
        Me.cboActive2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive2.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive2.Location = New System.Drawing.Point(185, 53)
        Me.cboActive2.Name = "cboActive2"
        Me.cboActive2.Size = New System.Drawing.Size(60, 21)
        Me.cboActive2.TabIndex = 107
        '
        'lblIO3
        '
        Me.lblIO3.AutoSize = True
        Me.lblIO3.Location = New System.Drawing.Point(10, 83)
        Me.lblIO3.Name = "lblIO3"
        Me.lblIO3.Size = New System.Drawing.Size(40, 13)
        Me.lblIO3.TabIndex = 108
        Me.lblIO3.Text = "IO 3"
        '
        'cboType3
        '
        Me.cboType3.FormattingEnabled = True
        Me.cboType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType3.Location = New System.Drawing.Point(59, 80)
        Me.cboType3.Name = "cboType3"
        Me.cboType3.Size = New System.Drawing.Size(120, 21)
        Me.cboType3.TabIndex = 109
        '
        'cboActive3
        '
        Me.cboActive3.FormattingEnabled = True
        Me.cboActive3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive3.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive3.Location = New System.Drawing.Point(185, 80)
        Me.cboActive3.Name = "cboActive3"
        Me.cboActive3.Size = New System.Drawing.Size(60, 21)
        Me.cboActive3.TabIndex = 110
        '
        'lblIO4
        '
        Me.lblIO4.AutoSize = True
        Me.lblIO4.Location = New System.Drawing.Point(10, 110)
        Me.lblIO4.Name = "lblIO4"
        Me.lblIO4.Size = New System.Drawing.Size(40, 13)
        Me.lblIO4.TabIndex = 111
        Me.lblIO4.Text = "IO 4"
        '
        'cboType4
        '
        Me.cboType4.FormattingEnabled = True
        Me.cboType4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType4.Location = New System.Drawing.Point(59, 107)
        Me.cboType4.Name = "cboType4"
        Me.cboType4.Size = New System.Drawing.Size(120, 21)
        Me.cboType4.TabIndex = 112
        '
        'cboActive4
        '
        Me.cboActive4.FormattingEnabled = True
        Me.cboActive4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive4.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive4.Location = New System.Drawing.Point(185, 107)
        Me.cboActive4.Name = "cboActive4"
        Me.cboActive4.Size = New System.Drawing.Size(60, 21)
        Me.cboActive4.TabIndex = 113
        '
        'lblIO9
        '
        Me.lblIO9.AutoSize = True
        Me.lblIO9.Location = New System.Drawing.Point(10, 137)
        Me.lblIO9.Name = "lblIO9"
        Me.lblIO9.Size = New System.Drawing.Size(40, 13)
        Me.lblIO9.TabIndex = 114
        Me.lblIO9.Text = "IO 9"
        '
        'cboType9
        '
        Me.cboType9.FormattingEnabled = True
        Me.cboType9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType9.Location = New System.Drawing.Point(59, 134)
        Me.cboType9.Name = "cboType9"
        Me.cboType9.Size = New System.Drawing.Size(120, 21)
        Me.cboType9.TabIndex = 115
        '
        'cboActive9
        '
        Me.cboActive9.FormattingEnabled = True
        Me.cboActive9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive9.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive9.Location = New System.Drawing.Point(185, 134)
        Me.cboActive9.Name = "cboActive9"
        Me.cboActive9.Size = New System.Drawing.Size(60, 21)
        Me.cboActive9.TabIndex = 116
        '
        'lblIO10
        '
        Me.lblIO10.AutoSize = True
        Me.lblIO10.Location = New System.Drawing.Point(10, 164)
        Me.lblIO10.Name = "lblIO10"
        Me.lblIO10.Size = New System.Drawing.Size(40, 13)
        Me.lblIO10.TabIndex = 117
        Me.lblIO10.Text = "IO 10"
        '
        'cboType10
        '
        Me.cboType10.FormattingEnabled = True
        Me.cboType10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType10.Location = New System.Drawing.Point(59, 161)
        Me.cboType10.Name = "cboType10"
        Me.cboType10.Size = New System.Drawing.Size(120, 21)
        Me.cboType10.TabIndex = 118
        '
        'cboActive10
        '
        Me.cboActive10.FormattingEnabled = True
        Me.cboActive10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive10.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive10.Location = New System.Drawing.Point(185, 161)
        Me.cboActive10.Name = "cboActive10"
        Me.cboActive10.Size = New System.Drawing.Size(60, 21)
        Me.cboActive10.TabIndex = 119
        '
        'lblIO11
        '
        Me.lblIO11.AutoSize = True
        Me.lblIO11.Location = New System.Drawing.Point(10, 191)
        Me.lblIO11.Name = "lblIO11"
        Me.lblIO11.Size = New System.Drawing.Size(40, 13)
        Me.lblIO11.TabIndex = 120
        Me.lblIO11.Text = "IO 11"
        '
        'cboType11
        '
        Me.cboType11.FormattingEnabled = True
        Me.cboType11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType11.Location = New System.Drawing.Point(59, 188)
        Me.cboType11.Name = "cboType11"
        Me.cboType11.Size = New System.Drawing.Size(120, 21)
        Me.cboType11.TabIndex = 121
        '
        'cboActive11
        '
        Me.cboActive11.FormattingEnabled = True
        Me.cboActive11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive11.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive11.Location = New System.Drawing.Point(185, 188)
        Me.cboActive11.Name = "cboActive11"
        Me.cboActive11.Size = New System.Drawing.Size(60, 21)
        Me.cboActive11.TabIndex = 122
        '
        'lblIO12
        '
        Me.lblIO12.AutoSize = True
        Me.lblIO12.Location = New System.Drawing.Point(10, 218)
        Me.lblIO12.Name = "lblIO12"
        Me.lblIO12.Size = New System.Drawing.Size(40, 13)
        Me.lblIO12.TabIndex = 123
        Me.lblIO12.Text = "IO 12"
        '
        'cboType12
        '
        Me.cboType12.FormattingEnabled = True
        Me.cboType12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType12.Location = New System.Drawing.Point(59, 215)
        Me.cboType12.Name = "cboType12"
        Me.cboType12.Size = New System.Drawing.Size(120, 21)
        Me.cboType12.TabIndex = 124
        '
        'cboActive12
        '
        Me.cboActive12.FormattingEnabled = True
        Me.cboActive12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive12.Items.AddRange(New Object() {"Low", "High"})
        Me.cboActive12.Location = New System.Drawing.Point(185, 215)
        Me.cboActive12.Name = "cboActive12"
        Me.cboActive12.Size = New System.Drawing.Size(60, 21)
        Me.cboActive12.TabIndex = 125
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(14, 250)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 126
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(174, 250)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 127
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmGlobalMDIIOSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(256, 304)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblIO1)
        Me.Controls.Add(Me.cboType1)
        Me.Controls.Add(Me.cboActive1)
        Me.Controls.Add(Me.lblIO2)
        Me.Controls.Add(Me.cboType2)
        Me.Controls.Add(Me.cboActive2)
        Me.Controls.Add(Me.lblIO3)
        Me.Controls.Add(Me.cboType3)
        Me.Controls.Add(Me.cboActive3)
        Me.Controls.Add(Me.lblIO4)
        Me.Controls.Add(Me.cboType4)
        Me.Controls.Add(Me.cboActive4)
        Me.Controls.Add(Me.lblIO9)
        Me.Controls.Add(Me.cboType9)
        Me.Controls.Add(Me.cboActive9)
        Me.Controls.Add(Me.lblIO10)
        Me.Controls.Add(Me.cboType10)
        Me.Controls.Add(Me.cboActive10)
        Me.Controls.Add(Me.lblIO11)
        Me.Controls.Add(Me.cboType11)
        Me.Controls.Add(Me.cboActive11)
        Me.Controls.Add(Me.lblIO12)
        Me.Controls.Add(Me.cboType12)
        Me.Controls.Add(Me.cboActive12)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGlobalMDIIOSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Global I/O Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblIO1 As System.Windows.Forms.Label
    Friend WithEvents cboType1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO2 As System.Windows.Forms.Label
    Friend WithEvents cboType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO3 As System.Windows.Forms.Label
    Friend WithEvents cboType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO4 As System.Windows.Forms.Label
    Friend WithEvents cboType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO9 As System.Windows.Forms.Label
    Friend WithEvents cboType9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive9 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO10 As System.Windows.Forms.Label
    Friend WithEvents cboType10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive10 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO11 As System.Windows.Forms.Label
    Friend WithEvents cboType11 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive11 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIO12 As System.Windows.Forms.Label
    Friend WithEvents cboType12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActive12 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
