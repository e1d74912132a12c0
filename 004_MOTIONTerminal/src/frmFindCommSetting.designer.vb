<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindCommSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindCommSetting))
        Me.rtfFindCommSetting = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCtlC_Delay = New System.Windows.Forms.ComboBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkUpgrade = New System.Windows.Forms.CheckBox()
        Me.chkChkSumMode = New System.Windows.Forms.CheckBox()
        Me.chkPY = New System.Windows.Forms.CheckBox()
        Me.txtBDRT = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.scFindComm = New CommPort.SerComm()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsslTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPortSettings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ckbCyclePower = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtfFindCommSetting
        '
        Me.rtfFindCommSetting.Location = New System.Drawing.Point(9, 9)
        Me.rtfFindCommSetting.Name = "rtfFindCommSetting"
        Me.rtfFindCommSetting.Size = New System.Drawing.Size(294, 141)
        Me.rtfFindCommSetting.TabIndex = 0
        Me.rtfFindCommSetting.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ctl+C Delay:"
        '
        'cboCtlC_Delay
        '
        Me.cboCtlC_Delay.FormattingEnabled = True
        Me.cboCtlC_Delay.Items.AddRange(New Object() {"0.5 sec", "1.0 sec", "1.5 sec", "2.0 sec", "2.5 sec", "3.0 sec", "3.5 sec", "4.0 sec", "4.5 sec"})
        Me.cboCtlC_Delay.Location = New System.Drawing.Point(75, 171)
        Me.cboCtlC_Delay.Name = "cboCtlC_Delay"
        Me.cboCtlC_Delay.Size = New System.Drawing.Size(60, 21)
        Me.cboCtlC_Delay.TabIndex = 2
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(244, 170)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(59, 21)
        Me.btnFind.TabIndex = 3
        Me.btnFind.Text = "Find"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnAccept
        '
        Me.btnAccept.Location = New System.Drawing.Point(244, 240)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(59, 21)
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "Accept"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(244, 272)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(59, 21)
        Me.btnDone.TabIndex = 5
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUpgrade)
        Me.GroupBox1.Controls.Add(Me.chkChkSumMode)
        Me.GroupBox1.Controls.Add(Me.chkPY)
        Me.GroupBox1.Controls.Add(Me.txtBDRT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 84)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Results"
        '
        'chkUpgrade
        '
        Me.chkUpgrade.AutoSize = True
        Me.chkUpgrade.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpgrade.Location = New System.Drawing.Point(108, 58)
        Me.chkUpgrade.Name = "chkUpgrade"
        Me.chkUpgrade.Size = New System.Drawing.Size(97, 17)
        Me.chkUpgrade.TabIndex = 4
        Me.chkUpgrade.Text = "Upgrade Mode"
        Me.chkUpgrade.UseVisualStyleBackColor = True
        '
        'chkChkSumMode
        '
        Me.chkChkSumMode.AutoSize = True
        Me.chkChkSumMode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChkSumMode.Location = New System.Drawing.Point(99, 35)
        Me.chkChkSumMode.Name = "chkChkSumMode"
        Me.chkChkSumMode.Size = New System.Drawing.Size(106, 17)
        Me.chkChkSumMode.TabIndex = 3
        Me.chkChkSumMode.Text = "Checksum Mode"
        Me.chkChkSumMode.UseVisualStyleBackColor = True
        '
        'chkPY
        '
        Me.chkPY.AutoSize = True
        Me.chkPY.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPY.Location = New System.Drawing.Point(125, 12)
        Me.chkPY.Name = "chkPY"
        Me.chkPY.Size = New System.Drawing.Size(80, 17)
        Me.chkPY.TabIndex = 2
        Me.chkPY.Text = "Party Mode"
        Me.chkPY.UseVisualStyleBackColor = True
        '
        'txtBDRT
        '
        Me.txtBDRT.Location = New System.Drawing.Point(13, 40)
        Me.txtBDRT.Name = "txtBDRT"
        Me.txtBDRT.Size = New System.Drawing.Size(65, 20)
        Me.txtBDRT.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Baud Rate"
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        'scFindComm
        '
        Me.scFindComm.Appearance = False
        Me.scFindComm.AutoProcess = CommPort.SerComm.VELLENO_AUTOPROCESS.NONE
        Me.scFindComm.CommPort = CommPort.SerComm.COMportConst.COM_None
        Me.scFindComm.ctlBackColor = -1
        Me.scFindComm.ctlForeColor = -16777216
        Me.scFindComm.CursorColumn = 0
        Me.scFindComm.CursorRow = 0
        Me.scFindComm.FontName = "Microsoft Sans Serif"
        Me.scFindComm.FontSize = 8.25!
        Me.scFindComm.InBufferSize = 4096
        Me.scFindComm.Location = New System.Drawing.Point(62, 363)
        Me.scFindComm.Name = "scFindComm"
        Me.scFindComm.OutBufferSize = 2048
        Me.scFindComm.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
        Me.scFindComm.ScrollRows = 0
        Me.scFindComm.Size = New System.Drawing.Size(25, 25)
        Me.scFindComm.TabIndex = 9
        Me.scFindComm.TabSize = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslProgressBar, Me.tsslTx, Me.tsslRx, Me.tsslPortSettings})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 305)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(315, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 138
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslProgressBar
        '
        Me.tsslProgressBar.AutoSize = False
        Me.tsslProgressBar.AutoToolTip = True
        Me.tsslProgressBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.tsslProgressBar.Name = "tsslProgressBar"
        Me.tsslProgressBar.Size = New System.Drawing.Size(208, 16)
        Me.tsslProgressBar.Step = 1
        Me.tsslProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'tsslTx
        '
        Me.tsslTx.AutoSize = False
        Me.tsslTx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslTx.ForeColor = System.Drawing.Color.Red
        Me.tsslTx.Name = "tsslTx"
        Me.tsslTx.Size = New System.Drawing.Size(10, 17)
        Me.tsslTx.ToolTipText = "Transmit Indicator"
        '
        'tsslRx
        '
        Me.tsslRx.AutoSize = False
        Me.tsslRx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslRx.ForeColor = System.Drawing.Color.Blue
        Me.tsslRx.Name = "tsslRx"
        Me.tsslRx.Size = New System.Drawing.Size(10, 17)
        Me.tsslRx.ToolTipText = "Receive Indicator"
        '
        'tsslPortSettings
        '
        Me.tsslPortSettings.AutoSize = False
        Me.tsslPortSettings.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslPortSettings.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslPortSettings.DoubleClickEnabled = True
        Me.tsslPortSettings.Name = "tsslPortSettings"
        Me.tsslPortSettings.Size = New System.Drawing.Size(83, 17)
        Me.tsslPortSettings.Text = "192.168.33.17"
        Me.tsslPortSettings.ToolTipText = "Port Number and Baudrate \r"
        '
        'Timer3
        '
        '
        'Timer4
        '
        '
        'ckbCyclePower
        '
        Me.ckbCyclePower.AutoSize = True
        Me.ckbCyclePower.Location = New System.Drawing.Point(149, 173)
        Me.ckbCyclePower.Name = "ckbCyclePower"
        Me.ckbCyclePower.Size = New System.Drawing.Size(85, 17)
        Me.ckbCyclePower.TabIndex = 139
        Me.ckbCyclePower.Text = "Cycle Power"
        Me.ckbCyclePower.UseVisualStyleBackColor = True
        '
        'frmFindCommSetting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(315, 327)
        Me.Controls.Add(Me.ckbCyclePower)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.scFindComm)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.cboCtlC_Delay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rtfFindCommSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFindCommSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Find Comm. Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtfFindCommSetting As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCtlC_Delay As System.Windows.Forms.ComboBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUpgrade As System.Windows.Forms.CheckBox
    Friend WithEvents chkChkSumMode As System.Windows.Forms.CheckBox
    Friend WithEvents chkPY As System.Windows.Forms.CheckBox
    Friend WithEvents txtBDRT As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents scFindComm As CommPort.SerComm
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsslTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ckbCyclePower As System.Windows.Forms.CheckBox
End Class
