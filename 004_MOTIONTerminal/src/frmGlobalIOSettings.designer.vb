<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalIOSettings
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboTypeI1 = New System.Windows.Forms.ComboBox()
        Me.cboTypeO1 = New System.Windows.Forms.ComboBox()
        Me.cboTypeI2 = New System.Windows.Forms.ComboBox()
        Me.cboTypeI3 = New System.Windows.Forms.ComboBox()
        Me.cboTypeI4 = New System.Windows.Forms.ComboBox()
        Me.cboTypeO2 = New System.Windows.Forms.ComboBox()
        Me.cboTypeI5 = New System.Windows.Forms.ComboBox()
        Me.cboActiveI1 = New System.Windows.Forms.ComboBox()
        Me.cboActiveI2 = New System.Windows.Forms.ComboBox()
        Me.cboActiveI3 = New System.Windows.Forms.ComboBox()
        Me.cboActiveI4 = New System.Windows.Forms.ComboBox()
        Me.cboActiveO1 = New System.Windows.Forms.ComboBox()
        Me.cboActiveO2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboActiveO3 = New System.Windows.Forms.ComboBox()
        Me.cboTypeO3 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtI1 = New System.Windows.Forms.TextBox()
        Me.txtI2 = New System.Windows.Forms.TextBox()
        Me.txtI4 = New System.Windows.Forms.TextBox()
        Me.txtI3 = New System.Windows.Forms.TextBox()
        Me.txtO2 = New System.Windows.Forms.TextBox()
        Me.txtO1 = New System.Windows.Forms.TextBox()
        Me.txtI5 = New System.Windows.Forms.TextBox()
        Me.txtO3 = New System.Windows.Forms.TextBox()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.txtEI = New System.Windows.Forms.TextBox()
        Me.cboActiveEI = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboEncIdx = New System.Windows.Forms.ComboBox()
        Me.cboActiveI5 = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(164, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Active"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "IN 1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "IN 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "IN 3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "IN 4"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "OUT 1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "OUT 2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "OUT 3"
        '
        'cboTypeI1
        '
        Me.cboTypeI1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeI1.FormattingEnabled = True
        Me.cboTypeI1.Items.AddRange(New Object() {"Gen. Purpose", "HOME", "LIMIT Plus", "LIMIT Minus", "GO", "STOP", "PAUSE", "JOG Plus", "JOG Minus", "RESET", "CAPTURE", ""})
        Me.cboTypeI1.Location = New System.Drawing.Point(63, 24)
        Me.cboTypeI1.Name = "cboTypeI1"
        Me.cboTypeI1.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeI1.TabIndex = 1
        '
        'cboTypeO1
        '
        Me.cboTypeO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeO1.FormattingEnabled = True
        Me.cboTypeO1.Items.AddRange(New Object() {"Gen. Purpose", "MVG", "ERROR", "VCHG", "LR", "MVGPOS", "ASACTV", "MUACTV", "ENCAOUT", "ATTNOUT"})
        Me.cboTypeO1.Location = New System.Drawing.Point(63, 174)
        Me.cboTypeO1.Name = "cboTypeO1"
        Me.cboTypeO1.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeO1.TabIndex = 13
        '
        'cboTypeI2
        '
        Me.cboTypeI2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeI2.FormattingEnabled = True
        Me.cboTypeI2.Items.AddRange(New Object() {"Gen. Purpose", "HOME", "LIMIT Plus", "LIMIT Minus", "GO", "STOP", "PAUSE", "JOG Plus", "JOG Minus", "RESET"})
        Me.cboTypeI2.Location = New System.Drawing.Point(63, 52)
        Me.cboTypeI2.Name = "cboTypeI2"
        Me.cboTypeI2.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeI2.TabIndex = 4
        '
        'cboTypeI3
        '
        Me.cboTypeI3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeI3.FormattingEnabled = True
        Me.cboTypeI3.Items.AddRange(New Object() {"Gen. Purpose", "HOME", "LIMIT Plus", "LIMIT Minus", "GO", "STOP", "PAUSE", "JOG Plus", "JOG Minus", "RESET"})
        Me.cboTypeI3.Location = New System.Drawing.Point(63, 80)
        Me.cboTypeI3.Name = "cboTypeI3"
        Me.cboTypeI3.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeI3.TabIndex = 7
        '
        'cboTypeI4
        '
        Me.cboTypeI4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeI4.FormattingEnabled = True
        Me.cboTypeI4.Items.AddRange(New Object() {"Gen. Purpose", "HOME", "LIMIT Plus", "LIMIT Minus", "GO", "STOP", "PAUSE", "JOG Plus", "JOG Minus", "RESET"})
        Me.cboTypeI4.Location = New System.Drawing.Point(63, 106)
        Me.cboTypeI4.Name = "cboTypeI4"
        Me.cboTypeI4.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeI4.TabIndex = 10
        '
        'cboTypeO2
        '
        Me.cboTypeO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeO2.FormattingEnabled = True
        Me.cboTypeO2.Items.AddRange(New Object() {"Gen. Purpose", "MVG", "ERROR", "VCHG", "LR", "MVGPOS", "ASACTV", "MUACTV", "ENCBOUT", "ATTNOUT"})
        Me.cboTypeO2.Location = New System.Drawing.Point(63, 200)
        Me.cboTypeO2.Name = "cboTypeO2"
        Me.cboTypeO2.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeO2.TabIndex = 16
        '
        'cboTypeI5
        '
        Me.cboTypeI5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeI5.FormattingEnabled = True
        Me.cboTypeI5.Items.AddRange(New Object() {"Volts", "Current", ""})
        Me.cboTypeI5.Location = New System.Drawing.Point(63, 275)
        Me.cboTypeI5.Name = "cboTypeI5"
        Me.cboTypeI5.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeI5.TabIndex = 22
        '
        'cboActiveI1
        '
        Me.cboActiveI1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveI1.FormattingEnabled = True
        Me.cboActiveI1.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveI1.Location = New System.Drawing.Point(167, 24)
        Me.cboActiveI1.Name = "cboActiveI1"
        Me.cboActiveI1.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveI1.TabIndex = 2
        '
        'cboActiveI2
        '
        Me.cboActiveI2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveI2.FormattingEnabled = True
        Me.cboActiveI2.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveI2.Location = New System.Drawing.Point(167, 52)
        Me.cboActiveI2.Name = "cboActiveI2"
        Me.cboActiveI2.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveI2.TabIndex = 5
        '
        'cboActiveI3
        '
        Me.cboActiveI3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveI3.FormattingEnabled = True
        Me.cboActiveI3.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveI3.Location = New System.Drawing.Point(167, 80)
        Me.cboActiveI3.Name = "cboActiveI3"
        Me.cboActiveI3.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveI3.TabIndex = 8
        '
        'cboActiveI4
        '
        Me.cboActiveI4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveI4.FormattingEnabled = True
        Me.cboActiveI4.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveI4.Location = New System.Drawing.Point(167, 106)
        Me.cboActiveI4.Name = "cboActiveI4"
        Me.cboActiveI4.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveI4.TabIndex = 11
        '
        'cboActiveO1
        '
        Me.cboActiveO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveO1.FormattingEnabled = True
        Me.cboActiveO1.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveO1.Location = New System.Drawing.Point(167, 174)
        Me.cboActiveO1.Name = "cboActiveO1"
        Me.cboActiveO1.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveO1.TabIndex = 14
        '
        'cboActiveO2
        '
        Me.cboActiveO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveO2.FormattingEnabled = True
        Me.cboActiveO2.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveO2.Location = New System.Drawing.Point(167, 200)
        Me.cboActiveO2.Name = "cboActiveO2"
        Me.cboActiveO2.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveO2.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 278)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Analog"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 259)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(164, 259)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Level"
        '
        'cboActiveO3
        '
        Me.cboActiveO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveO3.FormattingEnabled = True
        Me.cboActiveO3.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveO3.Location = New System.Drawing.Point(167, 226)
        Me.cboActiveO3.Name = "cboActiveO3"
        Me.cboActiveO3.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveO3.TabIndex = 20
        '
        'cboTypeO3
        '
        Me.cboTypeO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeO3.FormattingEnabled = True
        Me.cboTypeO3.Items.AddRange(New Object() {"Gen. Purpose", "MVG", "ERROR", "VCHG", "LR", "MVGPOS", "ASACTV", "MUACTV", "TRIPOUT", "ATTNOUT"})
        Me.cboTypeO3.Location = New System.Drawing.Point(63, 226)
        Me.cboTypeO3.Name = "cboTypeO3"
        Me.cboTypeO3.Size = New System.Drawing.Size(97, 21)
        Me.cboTypeO3.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(242, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Comment"
        '
        'txtI1
        '
        Me.txtI1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtI1.Location = New System.Drawing.Point(245, 25)
        Me.txtI1.Name = "txtI1"
        Me.txtI1.Size = New System.Drawing.Size(175, 20)
        Me.txtI1.TabIndex = 3
        '
        'txtI2
        '
        Me.txtI2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtI2.Location = New System.Drawing.Point(245, 52)
        Me.txtI2.Name = "txtI2"
        Me.txtI2.Size = New System.Drawing.Size(175, 20)
        Me.txtI2.TabIndex = 6
        '
        'txtI4
        '
        Me.txtI4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtI4.Location = New System.Drawing.Point(245, 107)
        Me.txtI4.Name = "txtI4"
        Me.txtI4.Size = New System.Drawing.Size(175, 20)
        Me.txtI4.TabIndex = 12
        '
        'txtI3
        '
        Me.txtI3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtI3.Location = New System.Drawing.Point(245, 80)
        Me.txtI3.Name = "txtI3"
        Me.txtI3.Size = New System.Drawing.Size(175, 20)
        Me.txtI3.TabIndex = 9
        '
        'txtO2
        '
        Me.txtO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtO2.Location = New System.Drawing.Point(245, 201)
        Me.txtO2.Name = "txtO2"
        Me.txtO2.Size = New System.Drawing.Size(175, 20)
        Me.txtO2.TabIndex = 18
        '
        'txtO1
        '
        Me.txtO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtO1.Location = New System.Drawing.Point(245, 174)
        Me.txtO1.Name = "txtO1"
        Me.txtO1.Size = New System.Drawing.Size(175, 20)
        Me.txtO1.TabIndex = 15
        '
        'txtI5
        '
        Me.txtI5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtI5.Location = New System.Drawing.Point(245, 275)
        Me.txtI5.Name = "txtI5"
        Me.txtI5.Size = New System.Drawing.Size(175, 20)
        Me.txtI5.TabIndex = 24
        '
        'txtO3
        '
        Me.txtO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtO3.Location = New System.Drawing.Point(245, 226)
        Me.txtO3.Name = "txtO3"
        Me.txtO3.Size = New System.Drawing.Size(175, 20)
        Me.txtO3.TabIndex = 21
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(63, 312)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 25
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'txtEI
        '
        Me.txtEI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtEI.Location = New System.Drawing.Point(245, 140)
        Me.txtEI.Name = "txtEI"
        Me.txtEI.Size = New System.Drawing.Size(175, 20)
        Me.txtEI.TabIndex = 50
        '
        'cboActiveEI
        '
        Me.cboActiveEI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveEI.FormattingEnabled = True
        Me.cboActiveEI.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActiveEI.Location = New System.Drawing.Point(167, 139)
        Me.cboActiveEI.Name = "cboActiveEI"
        Me.cboActiveEI.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveEI.TabIndex = 49
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "ENC IDX"
        '
        'cboEncIdx
        '
        Me.cboEncIdx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncIdx.FormattingEnabled = True
        Me.cboEncIdx.Items.AddRange(New Object() {"Encoder Index"})
        Me.cboEncIdx.Location = New System.Drawing.Point(63, 139)
        Me.cboEncIdx.MaxDropDownItems = 1
        Me.cboEncIdx.Name = "cboEncIdx"
        Me.cboEncIdx.Size = New System.Drawing.Size(97, 21)
        Me.cboEncIdx.TabIndex = 51
        '
        'cboActiveI5
        '
        Me.cboActiveI5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveI5.FormattingEnabled = True
        Me.cboActiveI5.Location = New System.Drawing.Point(166, 275)
        Me.cboActiveI5.Name = "cboActiveI5"
        Me.cboActiveI5.Size = New System.Drawing.Size(70, 21)
        Me.cboActiveI5.TabIndex = 23
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(349, 308)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(245, 308)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 26
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmGlobalIOSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(431, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.cboActiveI5)
        Me.Controls.Add(Me.cboEncIdx)
        Me.Controls.Add(Me.txtEI)
        Me.Controls.Add(Me.cboActiveEI)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.txtI5)
        Me.Controls.Add(Me.txtO3)
        Me.Controls.Add(Me.txtO2)
        Me.Controls.Add(Me.txtO1)
        Me.Controls.Add(Me.txtI4)
        Me.Controls.Add(Me.txtI3)
        Me.Controls.Add(Me.txtI2)
        Me.Controls.Add(Me.txtI1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboActiveO3)
        Me.Controls.Add(Me.cboTypeO3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboActiveO2)
        Me.Controls.Add(Me.cboActiveO1)
        Me.Controls.Add(Me.cboActiveI4)
        Me.Controls.Add(Me.cboActiveI3)
        Me.Controls.Add(Me.cboActiveI2)
        Me.Controls.Add(Me.cboActiveI1)
        Me.Controls.Add(Me.cboTypeI5)
        Me.Controls.Add(Me.cboTypeO2)
        Me.Controls.Add(Me.cboTypeI4)
        Me.Controls.Add(Me.cboTypeI3)
        Me.Controls.Add(Me.cboTypeI2)
        Me.Controls.Add(Me.cboTypeO1)
        Me.Controls.Add(Me.cboTypeI1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGlobalIOSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Global I/O Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboTypeI1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeO1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeI2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeI3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeI4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeO2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeI5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveI1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveI2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveI3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveI4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveO1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveO2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboActiveO3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeO3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtI1 As System.Windows.Forms.TextBox
    Friend WithEvents txtI2 As System.Windows.Forms.TextBox
    Friend WithEvents txtI4 As System.Windows.Forms.TextBox
    Friend WithEvents txtI3 As System.Windows.Forms.TextBox
    Friend WithEvents txtO2 As System.Windows.Forms.TextBox
    Friend WithEvents txtO1 As System.Windows.Forms.TextBox
    Friend WithEvents txtI5 As System.Windows.Forms.TextBox
    Friend WithEvents txtO3 As System.Windows.Forms.TextBox
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents txtEI As System.Windows.Forms.TextBox
    Friend WithEvents cboActiveEI As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboEncIdx As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveI5 As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
End Class
