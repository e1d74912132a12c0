<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userctlTerminal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(userctlTerminal))
        Me.sbrTerminal = New System.Windows.Forms.StatusStrip()
        Me.tsslFGrp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslCapture = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPortConnect = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPortSettings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslDevice = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.mnuTerm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.connect = New System.Windows.Forms.ToolStripMenuItem()
        Me.close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.savesettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.savesettingsas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFuncGrps = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.vellenoComm = New CommPort.SerComm()
        Me.tsFuncKeys2 = New System.Windows.Forms.ToolStrip()
        Me.tsbF6 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF7 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF8 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF9 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF10 = New System.Windows.Forms.ToolStripButton()
        Me.tsFuncKeys = New System.Windows.Forms.ToolStrip()
        Me.tsbF1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF3 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF4 = New System.Windows.Forms.ToolStripButton()
        Me.tsbF5 = New System.Windows.Forms.ToolStripButton()
        Me.sbrTerminal.SuspendLayout()
        Me.mnuTerm.SuspendLayout()
        Me.tsFuncKeys2.SuspendLayout()
        Me.tsFuncKeys.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbrTerminal
        '
        Me.sbrTerminal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslFGrp, Me.tsslMsg, Me.tsslCapture, Me.tsslPortConnect, Me.tsslTx, Me.tsslRx, Me.tsslPortSettings, Me.tsslDevice})
        Me.sbrTerminal.Location = New System.Drawing.Point(0, 309)
        Me.sbrTerminal.Name = "sbrTerminal"
        Me.sbrTerminal.ShowItemToolTips = True
        Me.sbrTerminal.Size = New System.Drawing.Size(348, 24)
        Me.sbrTerminal.TabIndex = 4
        '
        'tsslFGrp
        '
        Me.tsslFGrp.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslFGrp.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslFGrp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslFGrp.Name = "tsslFGrp"
        Me.tsslFGrp.Size = New System.Drawing.Size(17, 19)
        Me.tsslFGrp.Text = "1"
        Me.tsslFGrp.ToolTipText = "Function Key Group"
        '
        'tsslMsg
        '
        Me.tsslMsg.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslMsg.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslMsg.Name = "tsslMsg"
        Me.tsslMsg.Size = New System.Drawing.Size(44, 19)
        Me.tsslMsg.Spring = True
        Me.tsslMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslMsg.ToolTipText = "Messages"
        '
        'tsslCapture
        '
        Me.tsslCapture.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslCapture.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslCapture.DoubleClickEnabled = True
        Me.tsslCapture.Enabled = False
        Me.tsslCapture.Name = "tsslCapture"
        Me.tsslCapture.Size = New System.Drawing.Size(52, 19)
        Me.tsslCapture.Text = "Capture"
        Me.tsslCapture.ToolTipText = "Capture On/Off"
        '
        'tsslPortConnect
        '
        Me.tsslPortConnect.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslPortConnect.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslPortConnect.DoubleClickEnabled = True
        Me.tsslPortConnect.Name = "tsslPortConnect"
        Me.tsslPortConnect.Size = New System.Drawing.Size(70, 19)
        Me.tsslPortConnect.Text = "Port Closed"
        Me.tsslPortConnect.ToolTipText = "Port Open/Closed"
        '
        'tsslTx
        '
        Me.tsslTx.AutoSize = False
        Me.tsslTx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslTx.ForeColor = System.Drawing.Color.Red
        Me.tsslTx.Name = "tsslTx"
        Me.tsslTx.Size = New System.Drawing.Size(10, 19)
        Me.tsslTx.ToolTipText = "Transmit Indicator"
        '
        'tsslRx
        '
        Me.tsslRx.AutoSize = False
        Me.tsslRx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslRx.ForeColor = System.Drawing.Color.Blue
        Me.tsslRx.Name = "tsslRx"
        Me.tsslRx.Size = New System.Drawing.Size(10, 19)
        Me.tsslRx.ToolTipText = "Receive Indicator"
        '
        'tsslPortSettings
        '
        Me.tsslPortSettings.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslPortSettings.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslPortSettings.DoubleClickEnabled = True
        Me.tsslPortSettings.Name = "tsslPortSettings"
        Me.tsslPortSettings.Size = New System.Drawing.Size(50, 19)
        Me.tsslPortSettings.Text = "4 : 9600"
        '
        'tsslDevice
        '
        Me.tsslDevice.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslDevice.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslDevice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslDevice.DoubleClickEnabled = True
        Me.tsslDevice.Name = "tsslDevice"
        Me.tsslDevice.Size = New System.Drawing.Size(49, 19)
        Me.tsslDevice.Text = "LMDxM"
        Me.tsslDevice.ToolTipText = "Drive Type"
        '
        'Timer4
        '
        Me.Timer4.Interval = 200
        '
        'Timer5
        '
        Me.Timer5.Interval = 200
        '
        'mnuTerm
        '
        Me.mnuTerm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.clear, Me.ToolStripSeparator4, Me.copy, Me.paste, Me.ToolStripSeparator3, Me.selectall, Me.ToolStripSeparator1, Me.connect, Me.close, Me.ToolStripSeparator2, Me.settings, Me.savesettings, Me.savesettingsas})
        Me.mnuTerm.Name = "mnuTerm"
        Me.mnuTerm.Size = New System.Drawing.Size(167, 226)
        '
        'clear
        '
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(166, 22)
        Me.clear.Text = "Clear Terminal"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(163, 6)
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(166, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.paste.Size = New System.Drawing.Size(166, 22)
        Me.paste.Text = "Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(163, 6)
        '
        'selectall
        '
        Me.selectall.Name = "selectall"
        Me.selectall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selectall.Size = New System.Drawing.Size(166, 22)
        Me.selectall.Text = "Select All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'connect
        '
        Me.connect.Name = "connect"
        Me.connect.Size = New System.Drawing.Size(166, 22)
        Me.connect.Text = "Open Port"
        '
        'close
        '
        Me.close.Name = "close"
        Me.close.Size = New System.Drawing.Size(166, 22)
        Me.close.Text = "Close Port"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(163, 6)
        '
        'settings
        '
        Me.settings.Name = "settings"
        Me.settings.Size = New System.Drawing.Size(166, 22)
        Me.settings.Text = "Settings"
        '
        'savesettings
        '
        Me.savesettings.Name = "savesettings"
        Me.savesettings.Size = New System.Drawing.Size(166, 22)
        Me.savesettings.Text = "Save Settings"
        '
        'savesettingsas
        '
        Me.savesettingsas.Name = "savesettingsas"
        Me.savesettingsas.Size = New System.Drawing.Size(166, 22)
        Me.savesettingsas.Text = "Save Settings As..."
        '
        'mnuFuncGrps
        '
        Me.mnuFuncGrps.Name = "mnuFuncGrps"
        Me.mnuFuncGrps.Size = New System.Drawing.Size(61, 4)
        '
        'vellenoComm
        '
        Me.vellenoComm.Appearance = True
        Me.vellenoComm.AutoProcess = 0
        Me.vellenoComm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.vellenoComm.CommPort = 0
        Me.vellenoComm.ContextMenuStrip = Me.mnuTerm
        Me.vellenoComm.ctlBackColor = -1
        Me.vellenoComm.ctlForeColor = -16777216
        Me.vellenoComm.CursorColumn = 0
        Me.vellenoComm.CursorRow = 0
        Me.vellenoComm.FontName = "Microsoft Sans Serif"
        Me.vellenoComm.FontSize = 8.25!
        Me.vellenoComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.vellenoComm.InBufferSize = 8192
        Me.vellenoComm.Location = New System.Drawing.Point(3, 3)
        Me.vellenoComm.Name = "vellenoComm"
        Me.vellenoComm.OutBufferSize = 2048
        Me.vellenoComm.ScrollBars = 2
        Me.vellenoComm.ScrollRows = 0
        Me.vellenoComm.Size = New System.Drawing.Size(345, 255)
        Me.vellenoComm.TabIndex = 6
        Me.vellenoComm.TabSize = 0
        Me.vellenoComm.TerminalVisible = True
        '
        'tsFuncKeys2
        '
        Me.tsFuncKeys2.AutoSize = False
        Me.tsFuncKeys2.CanOverflow = False
        Me.tsFuncKeys2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsFuncKeys2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbF6, Me.tsbF7, Me.tsbF8, Me.tsbF9, Me.tsbF10})
        Me.tsFuncKeys2.Location = New System.Drawing.Point(0, 284)
        Me.tsFuncKeys2.Name = "tsFuncKeys2"
        Me.tsFuncKeys2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsFuncKeys2.Size = New System.Drawing.Size(348, 25)
        Me.tsFuncKeys2.TabIndex = 8
        '
        'tsbF6
        '
        Me.tsbF6.AutoSize = False
        Me.tsbF6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF6.Image = CType(resources.GetObject("tsbF6.Image"), System.Drawing.Image)
        Me.tsbF6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF6.Name = "tsbF6"
        Me.tsbF6.Size = New System.Drawing.Size(67, 22)
        Me.tsbF6.Tag = "6"
        Me.tsbF6.ToolTipText = "F6 Key"
        '
        'tsbF7
        '
        Me.tsbF7.AutoSize = False
        Me.tsbF7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF7.Image = CType(resources.GetObject("tsbF7.Image"), System.Drawing.Image)
        Me.tsbF7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF7.Name = "tsbF7"
        Me.tsbF7.Size = New System.Drawing.Size(67, 22)
        Me.tsbF7.Tag = "7"
        Me.tsbF7.ToolTipText = "F7 Key"
        '
        'tsbF8
        '
        Me.tsbF8.AutoSize = False
        Me.tsbF8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF8.Image = CType(resources.GetObject("tsbF8.Image"), System.Drawing.Image)
        Me.tsbF8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF8.Name = "tsbF8"
        Me.tsbF8.Size = New System.Drawing.Size(67, 22)
        Me.tsbF8.Tag = "8"
        Me.tsbF8.ToolTipText = "F8 Key"
        '
        'tsbF9
        '
        Me.tsbF9.AutoSize = False
        Me.tsbF9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF9.Image = CType(resources.GetObject("tsbF9.Image"), System.Drawing.Image)
        Me.tsbF9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF9.Name = "tsbF9"
        Me.tsbF9.Size = New System.Drawing.Size(67, 22)
        Me.tsbF9.Tag = "9"
        Me.tsbF9.ToolTipText = "F9 Key"
        '
        'tsbF10
        '
        Me.tsbF10.AutoSize = False
        Me.tsbF10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF10.Image = CType(resources.GetObject("tsbF10.Image"), System.Drawing.Image)
        Me.tsbF10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF10.Name = "tsbF10"
        Me.tsbF10.Size = New System.Drawing.Size(67, 22)
        Me.tsbF10.Tag = "10"
        Me.tsbF10.ToolTipText = "F10 Key"
        '
        'tsFuncKeys
        '
        Me.tsFuncKeys.AutoSize = False
        Me.tsFuncKeys.CanOverflow = False
        Me.tsFuncKeys.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsFuncKeys.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbF1, Me.tsbF2, Me.tsbF3, Me.tsbF4, Me.tsbF5})
        Me.tsFuncKeys.Location = New System.Drawing.Point(0, 259)
        Me.tsFuncKeys.Name = "tsFuncKeys"
        Me.tsFuncKeys.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsFuncKeys.Size = New System.Drawing.Size(348, 25)
        Me.tsFuncKeys.TabIndex = 9
        '
        'tsbF1
        '
        Me.tsbF1.AutoSize = False
        Me.tsbF1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF1.Image = CType(resources.GetObject("tsbF1.Image"), System.Drawing.Image)
        Me.tsbF1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF1.Name = "tsbF1"
        Me.tsbF1.Size = New System.Drawing.Size(67, 22)
        Me.tsbF1.Tag = "1"
        Me.tsbF1.ToolTipText = "F1 Key"
        '
        'tsbF2
        '
        Me.tsbF2.AutoSize = False
        Me.tsbF2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF2.Image = CType(resources.GetObject("tsbF2.Image"), System.Drawing.Image)
        Me.tsbF2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF2.Name = "tsbF2"
        Me.tsbF2.Size = New System.Drawing.Size(67, 22)
        Me.tsbF2.Tag = "2"
        Me.tsbF2.ToolTipText = "F2 Key"
        '
        'tsbF3
        '
        Me.tsbF3.AutoSize = False
        Me.tsbF3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF3.Image = CType(resources.GetObject("tsbF3.Image"), System.Drawing.Image)
        Me.tsbF3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF3.Name = "tsbF3"
        Me.tsbF3.Size = New System.Drawing.Size(67, 22)
        Me.tsbF3.Tag = "3"
        Me.tsbF3.ToolTipText = "F3 Key"
        '
        'tsbF4
        '
        Me.tsbF4.AutoSize = False
        Me.tsbF4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF4.Image = CType(resources.GetObject("tsbF4.Image"), System.Drawing.Image)
        Me.tsbF4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF4.Name = "tsbF4"
        Me.tsbF4.Size = New System.Drawing.Size(67, 22)
        Me.tsbF4.Tag = "4"
        Me.tsbF4.ToolTipText = "F4 Key"
        '
        'tsbF5
        '
        Me.tsbF5.AutoSize = False
        Me.tsbF5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbF5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tsbF5.Image = CType(resources.GetObject("tsbF5.Image"), System.Drawing.Image)
        Me.tsbF5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbF5.Name = "tsbF5"
        Me.tsbF5.Size = New System.Drawing.Size(67, 22)
        Me.tsbF5.Tag = "5"
        Me.tsbF5.ToolTipText = "F5 Key"
        '
        'userctlTerminal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.tsFuncKeys)
        Me.Controls.Add(Me.tsFuncKeys2)
        Me.Controls.Add(Me.sbrTerminal)
        Me.Controls.Add(Me.vellenoComm)
        Me.Name = "userctlTerminal"
        Me.Size = New System.Drawing.Size(348, 333)
        Me.sbrTerminal.ResumeLayout(False)
        Me.sbrTerminal.PerformLayout()
        Me.mnuTerm.ResumeLayout(False)
        Me.tsFuncKeys2.ResumeLayout(False)
        Me.tsFuncKeys2.PerformLayout()
        Me.tsFuncKeys.ResumeLayout(False)
        Me.tsFuncKeys.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sbrTerminal As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslFGrp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslCapture As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortConnect As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslDevice As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents vellenoComm As CommPort.SerComm
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents mnuTerm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents connect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents savesettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents savesettingsas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFuncGrps As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsFuncKeys2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbF6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFuncKeys As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbF1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbF5 As System.Windows.Forms.ToolStripButton

End Class
