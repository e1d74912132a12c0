<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form15
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Cmd2EncoderAutoSyncTiming As System.Windows.Forms.Button
	Public WithEvents Text1AutoSyncTiming As System.Windows.Forms.TextBox
	Public WithEvents CmdContinue As System.Windows.Forms.Button
	Public WithEvents TextStatus As System.Windows.Forms.TextBox
	Public WithEvents Cmd1EncoderSyncMethods As System.Windows.Forms.Button
	Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form15))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmd2EncoderAutoSyncTiming = New System.Windows.Forms.Button
        Me.Text1AutoSyncTiming = New System.Windows.Forms.TextBox
        Me.CmdContinue = New System.Windows.Forms.Button
        Me.TextStatus = New System.Windows.Forms.TextBox
        Me.Cmd1EncoderSyncMethods = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'Cmd2EncoderAutoSyncTiming
        '
        Me.Cmd2EncoderAutoSyncTiming.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd2EncoderAutoSyncTiming.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd2EncoderAutoSyncTiming.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd2EncoderAutoSyncTiming.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd2EncoderAutoSyncTiming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd2EncoderAutoSyncTiming.Location = New System.Drawing.Point(0, 32)
        Me.Cmd2EncoderAutoSyncTiming.Name = "Cmd2EncoderAutoSyncTiming"
        Me.Cmd2EncoderAutoSyncTiming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd2EncoderAutoSyncTiming.Size = New System.Drawing.Size(161, 25)
        Me.Cmd2EncoderAutoSyncTiming.TabIndex = 5
        Me.Cmd2EncoderAutoSyncTiming.Text = "EncoderAutoSyncTiming"
        Me.Cmd2EncoderAutoSyncTiming.UseVisualStyleBackColor = False
        '
        'Text1AutoSyncTiming
        '
        Me.Text1AutoSyncTiming.AcceptsReturn = True
        Me.Text1AutoSyncTiming.BackColor = System.Drawing.SystemColors.Window
        Me.Text1AutoSyncTiming.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1AutoSyncTiming.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1AutoSyncTiming.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1AutoSyncTiming.Location = New System.Drawing.Point(160, 32)
        Me.Text1AutoSyncTiming.MaxLength = 0
        Me.Text1AutoSyncTiming.Name = "Text1AutoSyncTiming"
        Me.Text1AutoSyncTiming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1AutoSyncTiming.Size = New System.Drawing.Size(57, 20)
        Me.Text1AutoSyncTiming.TabIndex = 4
        Me.Text1AutoSyncTiming.Text = "?"
        '
        'CmdContinue
        '
        Me.CmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.CmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdContinue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdContinue.Location = New System.Drawing.Point(24, 280)
        Me.CmdContinue.Name = "CmdContinue"
        Me.CmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdContinue.Size = New System.Drawing.Size(137, 25)
        Me.CmdContinue.TabIndex = 3
        Me.CmdContinue.Text = "Continue"
        Me.CmdContinue.UseVisualStyleBackColor = False
        '
        'TextStatus
        '
        Me.TextStatus.AcceptsReturn = True
        Me.TextStatus.BackColor = System.Drawing.SystemColors.Window
        Me.TextStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStatus.Location = New System.Drawing.Point(160, 8)
        Me.TextStatus.MaxLength = 0
        Me.TextStatus.Name = "TextStatus"
        Me.TextStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextStatus.Size = New System.Drawing.Size(57, 20)
        Me.TextStatus.TabIndex = 1
        Me.TextStatus.Text = "?"
        '
        'Cmd1EncoderSyncMethods
        '
        Me.Cmd1EncoderSyncMethods.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1EncoderSyncMethods.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1EncoderSyncMethods.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1EncoderSyncMethods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1EncoderSyncMethods.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1EncoderSyncMethods.Location = New System.Drawing.Point(0, 8)
        Me.Cmd1EncoderSyncMethods.Name = "Cmd1EncoderSyncMethods"
        Me.Cmd1EncoderSyncMethods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1EncoderSyncMethods.Size = New System.Drawing.Size(161, 25)
        Me.Cmd1EncoderSyncMethods.TabIndex = 0
        Me.Cmd1EncoderSyncMethods.Text = "EncoderAutoSyncMethods"
        Me.Cmd1EncoderSyncMethods.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(216, 8)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(601, 297)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        '
        'Form15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(821, 310)
        Me.Controls.Add(Me.Cmd2EncoderAutoSyncTiming)
        Me.Controls.Add(Me.Text1AutoSyncTiming)
        Me.Controls.Add(Me.CmdContinue)
        Me.Controls.Add(Me.TextStatus)
        Me.Controls.Add(Me.Cmd1EncoderSyncMethods)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "Form15"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form15"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
