<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpDnLoad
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
        Me.gbxDataTypes = New System.Windows.Forms.GroupBox()
        Me.chkPrograms = New System.Windows.Forms.CheckBox()
        Me.chkVariables = New System.Windows.Forms.CheckBox()
        Me.rbtnWriteable = New System.Windows.Forms.RadioButton()
        Me.rbtnAllVars = New System.Windows.Forms.RadioButton()
        Me.gbxFileDriveInfo = New System.Windows.Forms.GroupBox()
        Me.txtDN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStrtAddr = New System.Windows.Forms.TextBox()
        Me.lblStrtAddress = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.ckbNoColorization = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssPortSettings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gbxSource = New System.Windows.Forms.GroupBox()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.gbxDestination = New System.Windows.Forms.GroupBox()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.nudOpacity = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckbNoLineLimit = New System.Windows.Forms.CheckBox()
        Me.gbxDataTypes.SuspendLayout()
        Me.gbxFileDriveInfo.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.gbxSource.SuspendLayout()
        Me.gbxDestination.SuspendLayout()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxDataTypes
        '
        Me.gbxDataTypes.Controls.Add(Me.chkPrograms)
        Me.gbxDataTypes.Controls.Add(Me.chkVariables)
        Me.gbxDataTypes.Controls.Add(Me.rbtnWriteable)
        Me.gbxDataTypes.Controls.Add(Me.rbtnAllVars)
        Me.gbxDataTypes.Location = New System.Drawing.Point(12, 4)
        Me.gbxDataTypes.Name = "gbxDataTypes"
        Me.gbxDataTypes.Size = New System.Drawing.Size(275, 59)
        Me.gbxDataTypes.TabIndex = 0
        Me.gbxDataTypes.TabStop = False
        Me.gbxDataTypes.Text = "Data Types:"
        '
        'chkPrograms
        '
        Me.chkPrograms.AutoSize = True
        Me.chkPrograms.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkPrograms.Location = New System.Drawing.Point(201, 19)
        Me.chkPrograms.Name = "chkPrograms"
        Me.chkPrograms.Size = New System.Drawing.Size(55, 31)
        Me.chkPrograms.TabIndex = 3
        Me.chkPrograms.Text = "Programs"
        Me.chkPrograms.UseVisualStyleBackColor = True
        '
        'chkVariables
        '
        Me.chkVariables.AutoSize = True
        Me.chkVariables.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkVariables.Location = New System.Drawing.Point(11, 19)
        Me.chkVariables.Name = "chkVariables"
        Me.chkVariables.Size = New System.Drawing.Size(54, 31)
        Me.chkVariables.TabIndex = 0
        Me.chkVariables.Text = "Variables"
        Me.chkVariables.UseVisualStyleBackColor = True
        '
        'rbtnWriteable
        '
        Me.rbtnWriteable.AutoSize = True
        Me.rbtnWriteable.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbtnWriteable.Location = New System.Drawing.Point(103, 20)
        Me.rbtnWriteable.Name = "rbtnWriteable"
        Me.rbtnWriteable.Size = New System.Drawing.Size(56, 30)
        Me.rbtnWriteable.TabIndex = 2
        Me.rbtnWriteable.Text = "Writeable"
        Me.rbtnWriteable.UseVisualStyleBackColor = True
        Me.rbtnWriteable.Visible = False
        '
        'rbtnAllVars
        '
        Me.rbtnAllVars.AutoSize = True
        Me.rbtnAllVars.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbtnAllVars.Checked = True
        Me.rbtnAllVars.Location = New System.Drawing.Point(75, 20)
        Me.rbtnAllVars.Name = "rbtnAllVars"
        Me.rbtnAllVars.Size = New System.Drawing.Size(22, 30)
        Me.rbtnAllVars.TabIndex = 1
        Me.rbtnAllVars.TabStop = True
        Me.rbtnAllVars.Text = "All"
        Me.rbtnAllVars.UseVisualStyleBackColor = True
        Me.rbtnAllVars.Visible = False
        '
        'gbxFileDriveInfo
        '
        Me.gbxFileDriveInfo.Controls.Add(Me.txtDN)
        Me.gbxFileDriveInfo.Controls.Add(Me.Label1)
        Me.gbxFileDriveInfo.Controls.Add(Me.txtStrtAddr)
        Me.gbxFileDriveInfo.Controls.Add(Me.lblStrtAddress)
        Me.gbxFileDriveInfo.Location = New System.Drawing.Point(12, 185)
        Me.gbxFileDriveInfo.Name = "gbxFileDriveInfo"
        Me.gbxFileDriveInfo.Size = New System.Drawing.Size(275, 60)
        Me.gbxFileDriveInfo.TabIndex = 1
        Me.gbxFileDriveInfo.TabStop = False
        Me.gbxFileDriveInfo.Text = "Drive Info:"
        '
        'txtDN
        '
        Me.txtDN.Location = New System.Drawing.Point(226, 24)
        Me.txtDN.MaxLength = 1
        Me.txtDN.Name = "txtDN"
        Me.txtDN.ShortcutsEnabled = False
        Me.txtDN.Size = New System.Drawing.Size(30, 20)
        Me.txtDN.TabIndex = 6
        Me.txtDN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDN.WordWrap = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(183, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 29)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Device Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStrtAddr
        '
        Me.txtStrtAddr.Location = New System.Drawing.Point(68, 26)
        Me.txtStrtAddr.MaxLength = 5
        Me.txtStrtAddr.Name = "txtStrtAddr"
        Me.txtStrtAddr.Size = New System.Drawing.Size(56, 20)
        Me.txtStrtAddr.TabIndex = 5
        Me.txtStrtAddr.Text = "1"
        Me.txtStrtAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStrtAddr.WordWrap = False
        '
        'lblStrtAddress
        '
        Me.lblStrtAddress.Location = New System.Drawing.Point(16, 19)
        Me.lblStrtAddress.Name = "lblStrtAddress"
        Me.lblStrtAddress.Size = New System.Drawing.Size(49, 29)
        Me.lblStrtAddress.TabIndex = 3
        Me.lblStrtAddress.Text = "Start Address:"
        Me.lblStrtAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(220, 274)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(147, 274)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(67, 24)
        Me.btnUpload.TabIndex = 10
        Me.btnUpload.TabStop = False
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'ckbNoColorization
        '
        Me.ckbNoColorization.AutoSize = True
        Me.ckbNoColorization.Location = New System.Drawing.Point(12, 252)
        Me.ckbNoColorization.Name = "ckbNoColorization"
        Me.ckbNoColorization.Size = New System.Drawing.Size(97, 17)
        Me.ckbNoColorization.TabIndex = 7
        Me.ckbNoColorization.Text = "No Colorization"
        Me.ckbNoColorization.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssMessage, Me.ssTx, Me.ssRx, Me.ssPortSettings})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 309)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(300, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 138
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssMessage
        '
        Me.ssMessage.AutoSize = False
        Me.ssMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ssMessage.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ssMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ssMessage.Name = "ssMessage"
        Me.ssMessage.Size = New System.Drawing.Size(180, 17)
        '
        'ssTx
        '
        Me.ssTx.AutoSize = False
        Me.ssTx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssTx.ForeColor = System.Drawing.Color.Red
        Me.ssTx.Name = "ssTx"
        Me.ssTx.Size = New System.Drawing.Size(10, 17)
        Me.ssTx.ToolTipText = "Transmit Indicator"
        '
        'ssRx
        '
        Me.ssRx.AutoSize = False
        Me.ssRx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssRx.ForeColor = System.Drawing.Color.Blue
        Me.ssRx.Name = "ssRx"
        Me.ssRx.Size = New System.Drawing.Size(10, 17)
        Me.ssRx.ToolTipText = "Receive Indicator"
        '
        'ssPortSettings
        '
        Me.ssPortSettings.AutoSize = False
        Me.ssPortSettings.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ssPortSettings.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ssPortSettings.DoubleClickEnabled = True
        Me.ssPortSettings.Name = "ssPortSettings"
        Me.ssPortSettings.Size = New System.Drawing.Size(83, 17)
        Me.ssPortSettings.ToolTipText = "Port Number and Baudrate \r"
        '
        'gbxSource
        '
        Me.gbxSource.Controls.Add(Me.txtFrom)
        Me.gbxSource.Location = New System.Drawing.Point(12, 69)
        Me.gbxSource.Name = "gbxSource"
        Me.gbxSource.Size = New System.Drawing.Size(275, 52)
        Me.gbxSource.TabIndex = 139
        Me.gbxSource.TabStop = False
        Me.gbxSource.Text = "From:"
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFrom.Location = New System.Drawing.Point(18, 21)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.ReadOnly = True
        Me.txtFrom.Size = New System.Drawing.Size(237, 13)
        Me.txtFrom.TabIndex = 0
        Me.txtFrom.TabStop = False
        '
        'gbxDestination
        '
        Me.gbxDestination.Controls.Add(Me.txtTo)
        Me.gbxDestination.Location = New System.Drawing.Point(12, 127)
        Me.gbxDestination.Name = "gbxDestination"
        Me.gbxDestination.Size = New System.Drawing.Size(275, 52)
        Me.gbxDestination.TabIndex = 140
        Me.gbxDestination.TabStop = False
        Me.gbxDestination.Text = "To:"
        '
        'txtTo
        '
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTo.Location = New System.Drawing.Point(18, 22)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        Me.txtTo.Size = New System.Drawing.Size(237, 13)
        Me.txtTo.TabIndex = 0
        Me.txtTo.TabStop = False
        '
        'nudOpacity
        '
        Me.nudOpacity.Location = New System.Drawing.Point(57, 277)
        Me.nudOpacity.Minimum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudOpacity.Name = "nudOpacity"
        Me.nudOpacity.Size = New System.Drawing.Size(46, 20)
        Me.nudOpacity.TabIndex = 8
        Me.nudOpacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudOpacity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 33)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Form Opacity:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(109, 280)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "%"
        '
        'ckbNoLineLimit
        '
        Me.ckbNoLineLimit.AutoSize = True
        Me.ckbNoLineLimit.Location = New System.Drawing.Point(164, 252)
        Me.ckbNoLineLimit.Name = "ckbNoLineLimit"
        Me.ckbNoLineLimit.Size = New System.Drawing.Size(123, 17)
        Me.ckbNoLineLimit.TabIndex = 9
        Me.ckbNoLineLimit.Text = "No Line Length Limit"
        Me.ckbNoLineLimit.UseVisualStyleBackColor = True
        Me.ckbNoLineLimit.Visible = False
        '
        'frmUpDnLoad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckbNoLineLimit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudOpacity)
        Me.Controls.Add(Me.gbxDestination)
        Me.Controls.Add(Me.gbxSource)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ckbNoColorization)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpload)
        Me.Controls.Add(Me.gbxFileDriveInfo)
        Me.Controls.Add(Me.gbxDataTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpDnLoad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upload"
        Me.gbxDataTypes.ResumeLayout(False)
        Me.gbxDataTypes.PerformLayout()
        Me.gbxFileDriveInfo.ResumeLayout(False)
        Me.gbxFileDriveInfo.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.gbxSource.ResumeLayout(False)
        Me.gbxSource.PerformLayout()
        Me.gbxDestination.ResumeLayout(False)
        Me.gbxDestination.PerformLayout()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxDataTypes As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnAllVars As System.Windows.Forms.RadioButton
    Friend WithEvents chkPrograms As System.Windows.Forms.CheckBox
    Friend WithEvents chkVariables As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnWriteable As System.Windows.Forms.RadioButton
    Friend WithEvents gbxFileDriveInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtDN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStrtAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblStrtAddress As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents ckbNoColorization As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gbxSource As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDestination As System.Windows.Forms.GroupBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents nudOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckbNoLineLimit As System.Windows.Forms.CheckBox

End Class
