<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMath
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
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEqualTo = New System.Windows.Forms.TextBox()
        Me.mnuChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboVariable = New System.Windows.Forms.ToolStripComboBox()
        Me.UserVariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboUserVar = New System.Windows.Forms.ToolStripComboBox()
        Me.NumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtNumber = New System.Windows.Forms.ToolStripTextBox()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboSymbol = New System.Windows.Forms.ToolStripComboBox()
        Me.IncrementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecrementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboSet = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.rbtnOutput = New System.Windows.Forms.RadioButton()
        Me.rbtnUserVar = New System.Windows.Forms.RadioButton()
        Me.rbtnVar = New System.Windows.Forms.RadioButton()
        Me.ttMath = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.mnuChoices.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Comment"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "SET Variable:"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 199)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(208, 20)
        Me.txtComment.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "EQUAL To:"
        '
        'txtEqualTo
        '
        Me.txtEqualTo.ContextMenuStrip = Me.mnuChoices
        Me.txtEqualTo.Location = New System.Drawing.Point(11, 149)
        Me.txtEqualTo.Name = "txtEqualTo"
        Me.txtEqualTo.Size = New System.Drawing.Size(208, 20)
        Me.txtEqualTo.TabIndex = 7
        Me.ttMath.SetToolTip(Me.txtEqualTo, "Right Click to View/Use Variables, User Variables\n" & vbCrLf & " and Math/Logic/Con" & _
                "ditional Symbols")
        '
        'mnuChoices
        '
        Me.mnuChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableToolStripMenuItem, Me.UserVariableToolStripMenuItem, Me.NumberToolStripMenuItem, Me.SymbolToolStripMenuItem, Me.IncrementToolStripMenuItem, Me.DecrementToolStripMenuItem})
        Me.mnuChoices.Name = "mnuIfChoice"
        Me.mnuChoices.Size = New System.Drawing.Size(143, 136)
        '
        'VariableToolStripMenuItem
        '
        Me.VariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboVariable})
        Me.VariableToolStripMenuItem.Name = "VariableToolStripMenuItem"
        Me.VariableToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.VariableToolStripMenuItem.Text = "Variable"
        '
        'tscboVariable
        '
        Me.tscboVariable.Name = "tscboVariable"
        Me.tscboVariable.Size = New System.Drawing.Size(121, 21)
        '
        'UserVariableToolStripMenuItem
        '
        Me.UserVariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboUserVar})
        Me.UserVariableToolStripMenuItem.Name = "UserVariableToolStripMenuItem"
        Me.UserVariableToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.UserVariableToolStripMenuItem.Text = "User Variable"
        '
        'tscboUserVar
        '
        Me.tscboUserVar.Name = "tscboUserVar"
        Me.tscboUserVar.Size = New System.Drawing.Size(121, 21)
        Me.tscboUserVar.Sorted = True
        '
        'NumberToolStripMenuItem
        '
        Me.NumberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstxtNumber})
        Me.NumberToolStripMenuItem.Name = "NumberToolStripMenuItem"
        Me.NumberToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.NumberToolStripMenuItem.Text = "Number"
        '
        'tstxtNumber
        '
        Me.tstxtNumber.Name = "tstxtNumber"
        Me.tstxtNumber.Size = New System.Drawing.Size(100, 22)
        '
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboSymbol})
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SymbolToolStripMenuItem.Text = "Symbol"
        '
        'tscboSymbol
        '
        Me.tscboSymbol.Items.AddRange(New Object() {"+", "-", "*", "/", "|", "&", "!", "^", "<", "<=", "=", "=>", ">", "<>"})
        Me.tscboSymbol.Name = "tscboSymbol"
        Me.tscboSymbol.Size = New System.Drawing.Size(121, 21)
        '
        'IncrementToolStripMenuItem
        '
        Me.IncrementToolStripMenuItem.Name = "IncrementToolStripMenuItem"
        Me.IncrementToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.IncrementToolStripMenuItem.Text = "Increment"
        '
        'DecrementToolStripMenuItem
        '
        Me.DecrementToolStripMenuItem.Name = "DecrementToolStripMenuItem"
        Me.DecrementToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.DecrementToolStripMenuItem.Text = "Decrement"
        '
        'cboSet
        '
        Me.cboSet.FormattingEnabled = True
        Me.cboSet.Location = New System.Drawing.Point(131, 96)
        Me.cboSet.Name = "cboSet"
        Me.cboSet.Size = New System.Drawing.Size(87, 21)
        Me.cboSet.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(97, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(96, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(123, 20)
        Me.txtPgmComment.TabIndex = 2
        '
        'rbtnOutput
        '
        Me.rbtnOutput.AutoSize = True
        Me.rbtnOutput.Checked = True
        Me.rbtnOutput.Location = New System.Drawing.Point(12, 74)
        Me.rbtnOutput.Name = "rbtnOutput"
        Me.rbtnOutput.Size = New System.Drawing.Size(57, 17)
        Me.rbtnOutput.TabIndex = 3
        Me.rbtnOutput.TabStop = True
        Me.rbtnOutput.Text = "Output"
        Me.rbtnOutput.UseVisualStyleBackColor = True
        '
        'rbtnUserVar
        '
        Me.rbtnUserVar.AutoSize = True
        Me.rbtnUserVar.Location = New System.Drawing.Point(70, 74)
        Me.rbtnUserVar.Name = "rbtnUserVar"
        Me.rbtnUserVar.Size = New System.Drawing.Size(88, 17)
        Me.rbtnUserVar.TabIndex = 4
        Me.rbtnUserVar.TabStop = True
        Me.rbtnUserVar.Text = "User Variable"
        Me.rbtnUserVar.UseVisualStyleBackColor = True
        '
        'rbtnVar
        '
        Me.rbtnVar.AutoSize = True
        Me.rbtnVar.Location = New System.Drawing.Point(12, 97)
        Me.rbtnVar.Name = "rbtnVar"
        Me.rbtnVar.Size = New System.Drawing.Size(88, 17)
        Me.rbtnVar.TabIndex = 5
        Me.rbtnVar.TabStop = True
        Me.rbtnVar.Text = "Variable/Flag"
        Me.rbtnVar.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(148, 230)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 117
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(44, 230)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 116
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmMath
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(230, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.rbtnVar)
        Me.Controls.Add(Me.rbtnUserVar)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rbtnOutput)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.cboSet)
        Me.Controls.Add(Me.txtEqualTo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMath"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Variable"
        Me.mnuChoices.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEqualTo As System.Windows.Forms.TextBox
    Friend WithEvents cboSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents NumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtNumber As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboSymbol As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents rbtnOutput As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnUserVar As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnVar As System.Windows.Forms.RadioButton
    Friend WithEvents ttMath As System.Windows.Forms.ToolTip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents IncrementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecrementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
