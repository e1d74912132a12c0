<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommSettings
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tbcTerminal = New System.Windows.Forms.TabControl()
        Me.tbpCommSettings = New System.Windows.Forms.TabPage()
        Me.ckbRefresh = New System.Windows.Forms.CheckBox()
        Me.nudLineDelay = New System.Windows.Forms.NumericUpDown()
        Me.ckbDTR = New System.Windows.Forms.CheckBox()
        Me.ckbRTS = New System.Windows.Forms.CheckBox()
        Me.ckbTCP = New System.Windows.Forms.CheckBox()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.cboDevice = New System.Windows.Forms.ComboBox()
        Me.gboDisplay = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ckbAbove7F = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckbVisCharsDecode = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ckbNotCRLF = New System.Windows.Forms.CheckBox()
        Me.ckbCtlCharsDecode = New System.Windows.Forms.CheckBox()
        Me.ckbRcvTranslate = New System.Windows.Forms.CheckBox()
        Me.ckbXmitTranslate = New System.Windows.Forms.CheckBox()
        Me.lblLineDelay = New System.Windows.Forms.Label()
        Me.pnlSerComm = New System.Windows.Forms.Panel()
        Me.lblStopBits = New System.Windows.Forms.Label()
        Me.rbtnTwoStopBits = New System.Windows.Forms.RadioButton()
        Me.rbtnOneStopBit = New System.Windows.Forms.RadioButton()
        Me.nudCharDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblCharDelay = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.pnlIPSettings = New System.Windows.Forms.Panel()
        Me.cboNICIPAddress = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSyncConn = New System.Windows.Forms.CheckBox()
        Me.chkOverride = New System.Windows.Forms.CheckBox()
        Me.txtCurrentConn_IP = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSerNum = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboTCPIPDevices = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbpTermFormat = New System.Windows.Forms.TabPage()
        Me.lblSample = New System.Windows.Forms.Label()
        Me.lblScrollBars = New System.Windows.Forms.Label()
        Me.cboScrollBars = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudTabSize = New System.Windows.Forms.NumericUpDown()
        Me.nudScrollRows = New System.Windows.Forms.NumericUpDown()
        Me.lblScrollRows = New System.Windows.Forms.Label()
        Me.ckbWrapLines = New System.Windows.Forms.CheckBox()
        Me.gboFuncKeys = New System.Windows.Forms.GroupBox()
        Me.lblRX = New System.Windows.Forms.Label()
        Me.nudGroups = New System.Windows.Forms.NumericUpDown()
        Me.ckbFuncKeyEnable = New System.Windows.Forms.CheckBox()
        Me.cboSize = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ckbItalic = New System.Windows.Forms.CheckBox()
        Me.ckbBold = New System.Windows.Forms.CheckBox()
        Me.txtFontName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTermName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ckbAutoName = New System.Windows.Forms.CheckBox()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.lbxField = New System.Windows.Forms.ListBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.gbxApplyTo = New System.Windows.Forms.GroupBox()
        Me.chkAll = New System.Windows.Forms.RadioButton()
        Me.chkActive = New System.Windows.Forms.RadioButton()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbcTerminal.SuspendLayout()
        Me.tbpCommSettings.SuspendLayout()
        CType(Me.nudLineDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboDisplay.SuspendLayout()
        Me.pnlSerComm.SuspendLayout()
        CType(Me.nudCharDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIPSettings.SuspendLayout()
        Me.tbpTermFormat.SuspendLayout()
        CType(Me.nudTabSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScrollRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboFuncKeys.SuspendLayout()
        CType(Me.nudGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbxApplyTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(284, 387)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 21)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(184, 387)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 21)
        Me.btnOK.TabIndex = 26
        Me.btnOK.Text = "Set"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tbcTerminal
        '
        Me.tbcTerminal.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tbcTerminal.Controls.Add(Me.tbpCommSettings)
        Me.tbcTerminal.Controls.Add(Me.tbpTermFormat)
        Me.tbcTerminal.Location = New System.Drawing.Point(3, 0)
        Me.tbcTerminal.Name = "tbcTerminal"
        Me.tbcTerminal.SelectedIndex = 0
        Me.tbcTerminal.Size = New System.Drawing.Size(358, 319)
        Me.tbcTerminal.TabIndex = 28
        '
        'tbpCommSettings
        '
        Me.tbpCommSettings.Controls.Add(Me.ckbRefresh)
        Me.tbpCommSettings.Controls.Add(Me.nudLineDelay)
        Me.tbpCommSettings.Controls.Add(Me.ckbDTR)
        Me.tbpCommSettings.Controls.Add(Me.ckbRTS)
        Me.tbpCommSettings.Controls.Add(Me.ckbTCP)
        Me.tbpCommSettings.Controls.Add(Me.lblDevice)
        Me.tbpCommSettings.Controls.Add(Me.cboDevice)
        Me.tbpCommSettings.Controls.Add(Me.gboDisplay)
        Me.tbpCommSettings.Controls.Add(Me.ckbRcvTranslate)
        Me.tbpCommSettings.Controls.Add(Me.ckbXmitTranslate)
        Me.tbpCommSettings.Controls.Add(Me.lblLineDelay)
        Me.tbpCommSettings.Controls.Add(Me.pnlSerComm)
        Me.tbpCommSettings.Controls.Add(Me.pnlIPSettings)
        Me.tbpCommSettings.Location = New System.Drawing.Point(4, 25)
        Me.tbpCommSettings.Name = "tbpCommSettings"
        Me.tbpCommSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCommSettings.Size = New System.Drawing.Size(350, 290)
        Me.tbpCommSettings.TabIndex = 0
        Me.tbpCommSettings.Text = "Communication Settings"
        Me.tbpCommSettings.UseVisualStyleBackColor = True
        '
        'ckbRefresh
        '
        Me.ckbRefresh.AutoSize = True
        Me.ckbRefresh.Location = New System.Drawing.Point(103, 15)
        Me.ckbRefresh.Name = "ckbRefresh"
        Me.ckbRefresh.Size = New System.Drawing.Size(63, 17)
        Me.ckbRefresh.TabIndex = 51
        Me.ckbRefresh.Text = "Refresh"
        Me.ckbRefresh.UseVisualStyleBackColor = True
        Me.ckbRefresh.Visible = False
        '
        'nudLineDelay
        '
        Me.nudLineDelay.Location = New System.Drawing.Point(82, 199)
        Me.nudLineDelay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudLineDelay.Name = "nudLineDelay"
        Me.nudLineDelay.Size = New System.Drawing.Size(64, 20)
        Me.nudLineDelay.TabIndex = 48
        Me.nudLineDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckbDTR
        '
        Me.ckbDTR.AutoSize = True
        Me.ckbDTR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbDTR.Location = New System.Drawing.Point(272, 239)
        Me.ckbDTR.Name = "ckbDTR"
        Me.ckbDTR.Size = New System.Drawing.Size(52, 17)
        Me.ckbDTR.TabIndex = 46
        Me.ckbDTR.Text = "DTR:"
        Me.ckbDTR.UseVisualStyleBackColor = True
        '
        'ckbRTS
        '
        Me.ckbRTS.AutoSize = True
        Me.ckbRTS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbRTS.Location = New System.Drawing.Point(190, 239)
        Me.ckbRTS.Name = "ckbRTS"
        Me.ckbRTS.Size = New System.Drawing.Size(51, 17)
        Me.ckbRTS.TabIndex = 45
        Me.ckbRTS.Text = "RTS:"
        Me.ckbRTS.UseVisualStyleBackColor = True
        '
        'ckbTCP
        '
        Me.ckbTCP.AutoSize = True
        Me.ckbTCP.Location = New System.Drawing.Point(50, 15)
        Me.ckbTCP.Name = "ckbTCP"
        Me.ckbTCP.Size = New System.Drawing.Size(47, 17)
        Me.ckbTCP.TabIndex = 43
        Me.ckbTCP.Text = "TCP"
        Me.ckbTCP.UseVisualStyleBackColor = True
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(26, 240)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(44, 13)
        Me.lblDevice.TabIndex = 42
        Me.lblDevice.Text = "Device:"
        '
        'cboDevice
        '
        Me.cboDevice.FormattingEnabled = True
        Me.cboDevice.Items.AddRange(New Object() {"Select Device", "LMDxM", "LMDAM", "LMDxP", "LMMxM", "MAI", "MDI", "MAMs", "LYNX/uLYNX"})
        Me.cboDevice.Location = New System.Drawing.Point(72, 237)
        Me.cboDevice.Name = "cboDevice"
        Me.cboDevice.Size = New System.Drawing.Size(74, 21)
        Me.cboDevice.TabIndex = 41
        '
        'gboDisplay
        '
        Me.gboDisplay.Controls.Add(Me.Label4)
        Me.gboDisplay.Controls.Add(Me.ckbAbove7F)
        Me.gboDisplay.Controls.Add(Me.Label3)
        Me.gboDisplay.Controls.Add(Me.ckbVisCharsDecode)
        Me.gboDisplay.Controls.Add(Me.Label2)
        Me.gboDisplay.Controls.Add(Me.ckbNotCRLF)
        Me.gboDisplay.Controls.Add(Me.ckbCtlCharsDecode)
        Me.gboDisplay.Location = New System.Drawing.Point(186, 78)
        Me.gboDisplay.Name = "gboDisplay"
        Me.gboDisplay.Size = New System.Drawing.Size(151, 144)
        Me.gboDisplay.TabIndex = 40
        Me.gboDisplay.TabStop = False
        Me.gboDisplay.Text = "Display:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "(80-FF)"
        '
        'ckbAbove7F
        '
        Me.ckbAbove7F.AutoSize = True
        Me.ckbAbove7F.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbAbove7F.Location = New System.Drawing.Point(14, 106)
        Me.ckbAbove7F.Name = "ckbAbove7F"
        Me.ckbAbove7F.Size = New System.Drawing.Size(124, 17)
        Me.ckbAbove7F.TabIndex = 24
        Me.ckbAbove7F.Text = "Ctl. Char. => <HEX>:"
        Me.ckbAbove7F.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ckbAbove7F.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "(20-7F)"
        '
        'ckbVisCharsDecode
        '
        Me.ckbVisCharsDecode.AutoSize = True
        Me.ckbVisCharsDecode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbVisCharsDecode.Location = New System.Drawing.Point(14, 75)
        Me.ckbVisCharsDecode.Name = "ckbVisCharsDecode"
        Me.ckbVisCharsDecode.Size = New System.Drawing.Size(124, 17)
        Me.ckbVisCharsDecode.TabIndex = 22
        Me.ckbVisCharsDecode.Text = "Ctl. Char. => <HEX>:"
        Me.ckbVisCharsDecode.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ckbVisCharsDecode.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "(00-1F)"
        '
        'ckbNotCRLF
        '
        Me.ckbNotCRLF.AutoSize = True
        Me.ckbNotCRLF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbNotCRLF.Location = New System.Drawing.Point(36, 48)
        Me.ckbNotCRLF.Name = "ckbNotCRLF"
        Me.ckbNotCRLF.Size = New System.Drawing.Size(102, 17)
        Me.ckbNotCRLF.TabIndex = 20
        Me.ckbNotCRLF.Text = "(except CR/LF):"
        Me.ckbNotCRLF.UseVisualStyleBackColor = True
        '
        'ckbCtlCharsDecode
        '
        Me.ckbCtlCharsDecode.AutoSize = True
        Me.ckbCtlCharsDecode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbCtlCharsDecode.Location = New System.Drawing.Point(14, 17)
        Me.ckbCtlCharsDecode.Name = "ckbCtlCharsDecode"
        Me.ckbCtlCharsDecode.Size = New System.Drawing.Size(124, 17)
        Me.ckbCtlCharsDecode.TabIndex = 19
        Me.ckbCtlCharsDecode.Text = "Ctl. Char. => <HEX>:"
        Me.ckbCtlCharsDecode.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ckbCtlCharsDecode.UseVisualStyleBackColor = True
        '
        'ckbRcvTranslate
        '
        Me.ckbRcvTranslate.AutoSize = True
        Me.ckbRcvTranslate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbRcvTranslate.Enabled = False
        Me.ckbRcvTranslate.Location = New System.Drawing.Point(189, 50)
        Me.ckbRcvTranslate.Name = "ckbRcvTranslate"
        Me.ckbRcvTranslate.Size = New System.Drawing.Size(135, 17)
        Me.ckbRcvTranslate.TabIndex = 39
        Me.ckbRcvTranslate.Text = "Receive, CR => CRLF:"
        Me.ckbRcvTranslate.UseVisualStyleBackColor = True
        '
        'ckbXmitTranslate
        '
        Me.ckbXmitTranslate.AutoSize = True
        Me.ckbXmitTranslate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbXmitTranslate.Enabled = False
        Me.ckbXmitTranslate.Location = New System.Drawing.Point(189, 29)
        Me.ckbXmitTranslate.Name = "ckbXmitTranslate"
        Me.ckbXmitTranslate.Size = New System.Drawing.Size(135, 17)
        Me.ckbXmitTranslate.TabIndex = 38
        Me.ckbXmitTranslate.Text = "Transmit, CR => CRLF:"
        Me.ckbXmitTranslate.UseVisualStyleBackColor = True
        '
        'lblLineDelay
        '
        Me.lblLineDelay.Location = New System.Drawing.Point(18, 197)
        Me.lblLineDelay.Name = "lblLineDelay"
        Me.lblLineDelay.Size = New System.Drawing.Size(58, 27)
        Me.lblLineDelay.TabIndex = 37
        Me.lblLineDelay.Text = "Line Delay (mSec):"
        Me.lblLineDelay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSerComm
        '
        Me.pnlSerComm.Controls.Add(Me.lblStopBits)
        Me.pnlSerComm.Controls.Add(Me.rbtnTwoStopBits)
        Me.pnlSerComm.Controls.Add(Me.rbtnOneStopBit)
        Me.pnlSerComm.Controls.Add(Me.nudCharDelay)
        Me.pnlSerComm.Controls.Add(Me.lblCharDelay)
        Me.pnlSerComm.Controls.Add(Me.cboBaud)
        Me.pnlSerComm.Controls.Add(Me.lblBaud)
        Me.pnlSerComm.Controls.Add(Me.cboPort)
        Me.pnlSerComm.Controls.Add(Me.lblPort)
        Me.pnlSerComm.Location = New System.Drawing.Point(11, 54)
        Me.pnlSerComm.Name = "pnlSerComm"
        Me.pnlSerComm.Size = New System.Drawing.Size(160, 137)
        Me.pnlSerComm.TabIndex = 49
        Me.pnlSerComm.Visible = False
        '
        'lblStopBits
        '
        Me.lblStopBits.AutoSize = True
        Me.lblStopBits.Location = New System.Drawing.Point(12, 79)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(52, 13)
        Me.lblStopBits.TabIndex = 57
        Me.lblStopBits.Text = "Stop Bits:"
        Me.lblStopBits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbtnTwoStopBits
        '
        Me.rbtnTwoStopBits.AutoSize = True
        Me.rbtnTwoStopBits.Location = New System.Drawing.Point(109, 77)
        Me.rbtnTwoStopBits.Name = "rbtnTwoStopBits"
        Me.rbtnTwoStopBits.Size = New System.Drawing.Size(31, 17)
        Me.rbtnTwoStopBits.TabIndex = 56
        Me.rbtnTwoStopBits.Text = "2"
        Me.rbtnTwoStopBits.UseVisualStyleBackColor = True
        '
        'rbtnOneStopBit
        '
        Me.rbtnOneStopBit.AutoSize = True
        Me.rbtnOneStopBit.Checked = True
        Me.rbtnOneStopBit.Location = New System.Drawing.Point(72, 77)
        Me.rbtnOneStopBit.Name = "rbtnOneStopBit"
        Me.rbtnOneStopBit.Size = New System.Drawing.Size(31, 17)
        Me.rbtnOneStopBit.TabIndex = 55
        Me.rbtnOneStopBit.TabStop = True
        Me.rbtnOneStopBit.Text = "1"
        Me.rbtnOneStopBit.UseVisualStyleBackColor = True
        '
        'nudCharDelay
        '
        Me.nudCharDelay.Location = New System.Drawing.Point(71, 106)
        Me.nudCharDelay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudCharDelay.Name = "nudCharDelay"
        Me.nudCharDelay.Size = New System.Drawing.Size(64, 20)
        Me.nudCharDelay.TabIndex = 53
        Me.nudCharDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCharDelay
        '
        Me.lblCharDelay.Location = New System.Drawing.Point(2, 99)
        Me.lblCharDelay.Name = "lblCharDelay"
        Me.lblCharDelay.Size = New System.Drawing.Size(63, 33)
        Me.lblCharDelay.TabIndex = 52
        Me.lblCharDelay.Text = "Char. Delay (mSec):"
        Me.lblCharDelay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBaud
        '
        Me.cboBaud.FormattingEnabled = True
        Me.cboBaud.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "115200", "250000", "500000"})
        Me.cboBaud.Location = New System.Drawing.Point(71, 45)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(64, 21)
        Me.cboBaud.TabIndex = 51
        '
        'lblBaud
        '
        Me.lblBaud.AutoSize = True
        Me.lblBaud.Location = New System.Drawing.Point(12, 46)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(53, 13)
        Me.lblBaud.TabIndex = 50
        Me.lblBaud.Text = "Baudrate:"
        Me.lblBaud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(71, 13)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(64, 21)
        Me.cboPort.TabIndex = 49
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(36, 16)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 48
        Me.lblPort.Text = "Port:"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlIPSettings
        '
        Me.pnlIPSettings.Controls.Add(Me.cboNICIPAddress)
        Me.pnlIPSettings.Controls.Add(Me.Label1)
        Me.pnlIPSettings.Controls.Add(Me.chkSyncConn)
        Me.pnlIPSettings.Controls.Add(Me.chkOverride)
        Me.pnlIPSettings.Controls.Add(Me.txtCurrentConn_IP)
        Me.pnlIPSettings.Controls.Add(Me.Label12)
        Me.pnlIPSettings.Controls.Add(Me.txtSerNum)
        Me.pnlIPSettings.Controls.Add(Me.Label11)
        Me.pnlIPSettings.Controls.Add(Me.cboTCPIPDevices)
        Me.pnlIPSettings.Controls.Add(Me.Label9)
        Me.pnlIPSettings.Location = New System.Drawing.Point(11, 38)
        Me.pnlIPSettings.Name = "pnlIPSettings"
        Me.pnlIPSettings.Size = New System.Drawing.Size(160, 153)
        Me.pnlIPSettings.TabIndex = 50
        '
        'cboNICIPAddress
        '
        Me.cboNICIPAddress.FormattingEnabled = True
        Me.cboNICIPAddress.Location = New System.Drawing.Point(39, 7)
        Me.cboNICIPAddress.Name = "cboNICIPAddress"
        Me.cboNICIPAddress.Size = New System.Drawing.Size(107, 21)
        Me.cboNICIPAddress.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 29)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Avail. NICs"
        '
        'chkSyncConn
        '
        Me.chkSyncConn.Location = New System.Drawing.Point(94, 123)
        Me.chkSyncConn.Name = "chkSyncConn"
        Me.chkSyncConn.Size = New System.Drawing.Size(52, 30)
        Me.chkSyncConn.TabIndex = 8
        Me.chkSyncConn.Text = "Sync Conn."
        Me.chkSyncConn.UseVisualStyleBackColor = True
        '
        'chkOverride
        '
        Me.chkOverride.Location = New System.Drawing.Point(12, 123)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Size = New System.Drawing.Size(76, 30)
        Me.chkOverride.TabIndex = 7
        Me.chkOverride.Text = "Override Cur. Conn."
        Me.chkOverride.UseVisualStyleBackColor = True
        '
        'txtCurrentConn_IP
        '
        Me.txtCurrentConn_IP.Location = New System.Drawing.Point(41, 97)
        Me.txtCurrentConn_IP.Name = "txtCurrentConn_IP"
        Me.txtCurrentConn_IP.Size = New System.Drawing.Size(106, 20)
        Me.txtCurrentConn_IP.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(5, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 29)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Cur. Conn."
        '
        'txtSerNum
        '
        Me.txtSerNum.Location = New System.Drawing.Point(40, 69)
        Me.txtSerNum.Name = "txtSerNum"
        Me.txtSerNum.Size = New System.Drawing.Size(106, 20)
        Me.txtSerNum.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(9, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 29)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Ser. Num."
        '
        'cboTCPIPDevices
        '
        Me.cboTCPIPDevices.FormattingEnabled = True
        Me.cboTCPIPDevices.Location = New System.Drawing.Point(40, 38)
        Me.cboTCPIPDevices.Name = "cboTCPIPDevices"
        Me.cboTCPIPDevices.Size = New System.Drawing.Size(107, 21)
        Me.cboTCPIPDevices.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 29)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Avail. Devs."
        '
        'tbpTermFormat
        '
        Me.tbpTermFormat.Controls.Add(Me.lblSample)
        Me.tbpTermFormat.Controls.Add(Me.lblScrollBars)
        Me.tbpTermFormat.Controls.Add(Me.cboScrollBars)
        Me.tbpTermFormat.Controls.Add(Me.Label6)
        Me.tbpTermFormat.Controls.Add(Me.nudTabSize)
        Me.tbpTermFormat.Controls.Add(Me.nudScrollRows)
        Me.tbpTermFormat.Controls.Add(Me.lblScrollRows)
        Me.tbpTermFormat.Controls.Add(Me.ckbWrapLines)
        Me.tbpTermFormat.Controls.Add(Me.gboFuncKeys)
        Me.tbpTermFormat.Controls.Add(Me.cboSize)
        Me.tbpTermFormat.Controls.Add(Me.Label10)
        Me.tbpTermFormat.Controls.Add(Me.btnFont)
        Me.tbpTermFormat.Controls.Add(Me.Label8)
        Me.tbpTermFormat.Controls.Add(Me.ckbItalic)
        Me.tbpTermFormat.Controls.Add(Me.ckbBold)
        Me.tbpTermFormat.Controls.Add(Me.txtFontName)
        Me.tbpTermFormat.Controls.Add(Me.Label7)
        Me.tbpTermFormat.Controls.Add(Me.GroupBox1)
        Me.tbpTermFormat.Controls.Add(Me.btnColor)
        Me.tbpTermFormat.Controls.Add(Me.lbxField)
        Me.tbpTermFormat.Location = New System.Drawing.Point(4, 25)
        Me.tbpTermFormat.Name = "tbpTermFormat"
        Me.tbpTermFormat.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTermFormat.Size = New System.Drawing.Size(350, 290)
        Me.tbpTermFormat.TabIndex = 1
        Me.tbpTermFormat.Text = "Terminal Format"
        Me.tbpTermFormat.UseVisualStyleBackColor = True
        '
        'lblSample
        '
        Me.lblSample.BackColor = System.Drawing.SystemColors.Window
        Me.lblSample.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSample.Location = New System.Drawing.Point(169, 131)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.Size = New System.Drawing.Size(139, 30)
        Me.lblSample.TabIndex = 60
        Me.lblSample.Text = "ABCXYZabcxyz"
        Me.lblSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScrollBars
        '
        Me.lblScrollBars.Location = New System.Drawing.Point(19, 106)
        Me.lblScrollBars.Name = "lblScrollBars"
        Me.lblScrollBars.Size = New System.Drawing.Size(37, 26)
        Me.lblScrollBars.TabIndex = 54
        Me.lblScrollBars.Text = "Scroll Bars:"
        '
        'cboScrollBars
        '
        Me.cboScrollBars.FormattingEnabled = True
        Me.cboScrollBars.Items.AddRange(New Object() {"None", "Horizontal", "Vertical", "Both"})
        Me.cboScrollBars.Location = New System.Drawing.Point(54, 111)
        Me.cboScrollBars.Name = "cboScrollBars"
        Me.cboScrollBars.Size = New System.Drawing.Size(80, 21)
        Me.cboScrollBars.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(19, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 29)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Tab Size:"
        '
        'nudTabSize
        '
        Me.nudTabSize.Location = New System.Drawing.Point(60, 53)
        Me.nudTabSize.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudTabSize.Name = "nudTabSize"
        Me.nudTabSize.Size = New System.Drawing.Size(46, 20)
        Me.nudTabSize.TabIndex = 58
        Me.nudTabSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTabSize.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudScrollRows
        '
        Me.nudScrollRows.Location = New System.Drawing.Point(60, 144)
        Me.nudScrollRows.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudScrollRows.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudScrollRows.Name = "nudScrollRows"
        Me.nudScrollRows.Size = New System.Drawing.Size(73, 20)
        Me.nudScrollRows.TabIndex = 57
        Me.nudScrollRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudScrollRows.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblScrollRows
        '
        Me.lblScrollRows.Location = New System.Drawing.Point(19, 140)
        Me.lblScrollRows.Name = "lblScrollRows"
        Me.lblScrollRows.Size = New System.Drawing.Size(37, 26)
        Me.lblScrollRows.TabIndex = 56
        Me.lblScrollRows.Text = "Scroll Rows:"
        '
        'ckbWrapLines
        '
        Me.ckbWrapLines.AutoSize = True
        Me.ckbWrapLines.Location = New System.Drawing.Point(22, 84)
        Me.ckbWrapLines.Name = "ckbWrapLines"
        Me.ckbWrapLines.Size = New System.Drawing.Size(81, 17)
        Me.ckbWrapLines.TabIndex = 55
        Me.ckbWrapLines.Text = "Word Wrap"
        Me.ckbWrapLines.UseVisualStyleBackColor = True
        '
        'gboFuncKeys
        '
        Me.gboFuncKeys.Controls.Add(Me.lblRX)
        Me.gboFuncKeys.Controls.Add(Me.nudGroups)
        Me.gboFuncKeys.Controls.Add(Me.ckbFuncKeyEnable)
        Me.gboFuncKeys.Location = New System.Drawing.Point(22, 235)
        Me.gboFuncKeys.Name = "gboFuncKeys"
        Me.gboFuncKeys.Size = New System.Drawing.Size(301, 49)
        Me.gboFuncKeys.TabIndex = 52
        Me.gboFuncKeys.TabStop = False
        Me.gboFuncKeys.Text = "Function Keys:"
        '
        'lblRX
        '
        Me.lblRX.Location = New System.Drawing.Point(151, 21)
        Me.lblRX.Name = "lblRX"
        Me.lblRX.Size = New System.Drawing.Size(54, 14)
        Me.lblRX.TabIndex = 2
        Me.lblRX.Text = "Groups"
        Me.lblRX.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'nudGroups
        '
        Me.nudGroups.Location = New System.Drawing.Point(211, 19)
        Me.nudGroups.Name = "nudGroups"
        Me.nudGroups.Size = New System.Drawing.Size(53, 20)
        Me.nudGroups.TabIndex = 1
        Me.nudGroups.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckbFuncKeyEnable
        '
        Me.ckbFuncKeyEnable.AutoSize = True
        Me.ckbFuncKeyEnable.Location = New System.Drawing.Point(86, 19)
        Me.ckbFuncKeyEnable.Name = "ckbFuncKeyEnable"
        Me.ckbFuncKeyEnable.Size = New System.Drawing.Size(59, 17)
        Me.ckbFuncKeyEnable.TabIndex = 0
        Me.ckbFuncKeyEnable.Text = "Enable"
        Me.ckbFuncKeyEnable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ckbFuncKeyEnable.UseVisualStyleBackColor = True
        '
        'cboSize
        '
        Me.cboSize.FormattingEnabled = True
        Me.cboSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "24"})
        Me.cboSize.Location = New System.Drawing.Point(260, 54)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(63, 21)
        Me.cboSize.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Sample:"
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(277, 90)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(47, 21)
        Me.btnFont.TabIndex = 9
        Me.btnFont.Text = "Font..."
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(224, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Size:"
        '
        'ckbItalic
        '
        Me.ckbItalic.AutoSize = True
        Me.ckbItalic.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbItalic.Location = New System.Drawing.Point(155, 79)
        Me.ckbItalic.Name = "ckbItalic"
        Me.ckbItalic.Size = New System.Drawing.Size(48, 17)
        Me.ckbItalic.TabIndex = 6
        Me.ckbItalic.Text = "Italic"
        Me.ckbItalic.UseVisualStyleBackColor = True
        '
        'ckbBold
        '
        Me.ckbBold.AutoSize = True
        Me.ckbBold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbBold.Location = New System.Drawing.Point(156, 56)
        Me.ckbBold.Name = "ckbBold"
        Me.ckbBold.Size = New System.Drawing.Size(47, 17)
        Me.ckbBold.TabIndex = 5
        Me.ckbBold.Text = "Bold"
        Me.ckbBold.UseVisualStyleBackColor = True
        '
        'txtFontName
        '
        Me.txtFontName.Location = New System.Drawing.Point(156, 24)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.Size = New System.Drawing.Size(168, 20)
        Me.txtFontName.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(153, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Font:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTermName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ckbAutoName)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 57)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Terminal Name"
        '
        'txtTermName
        '
        Me.txtTermName.Location = New System.Drawing.Point(101, 27)
        Me.txtTermName.Name = "txtTermName"
        Me.txtTermName.Size = New System.Drawing.Size(185, 20)
        Me.txtTermName.TabIndex = 52
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(98, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Name:"
        '
        'ckbAutoName
        '
        Me.ckbAutoName.AutoSize = True
        Me.ckbAutoName.Location = New System.Drawing.Point(13, 29)
        Me.ckbAutoName.Name = "ckbAutoName"
        Me.ckbAutoName.Size = New System.Drawing.Size(79, 17)
        Me.ckbAutoName.TabIndex = 0
        Me.ckbAutoName.Text = "Auto Name"
        Me.ckbAutoName.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(215, 90)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(47, 21)
        Me.btnColor.TabIndex = 1
        Me.btnColor.Text = "Color..."
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'lbxField
        '
        Me.lbxField.FormattingEnabled = True
        Me.lbxField.Items.AddRange(New Object() {"Text", "Background"})
        Me.lbxField.Location = New System.Drawing.Point(22, 14)
        Me.lbxField.Name = "lbxField"
        Me.lbxField.Size = New System.Drawing.Size(99, 30)
        Me.lbxField.TabIndex = 0
        '
        'gbxApplyTo
        '
        Me.gbxApplyTo.Controls.Add(Me.chkAll)
        Me.gbxApplyTo.Controls.Add(Me.chkActive)
        Me.gbxApplyTo.Controls.Add(Me.chkDefault)
        Me.gbxApplyTo.Location = New System.Drawing.Point(29, 321)
        Me.gbxApplyTo.Name = "gbxApplyTo"
        Me.gbxApplyTo.Size = New System.Drawing.Size(301, 55)
        Me.gbxApplyTo.TabIndex = 29
        Me.gbxApplyTo.TabStop = False
        Me.gbxApplyTo.Text = "Apply to..."
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(231, 23)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(36, 17)
        Me.chkAll.TabIndex = 4
        Me.chkAll.TabStop = True
        Me.chkAll.Text = "All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(134, 23)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(55, 17)
        Me.chkActive.TabIndex = 3
        Me.chkActive.TabStop = True
        Me.chkActive.Text = "Active"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Location = New System.Drawing.Point(32, 23)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(60, 17)
        Me.chkDefault.TabIndex = 0
        Me.chkDefault.Text = "Default"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'frmCommSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 420)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxApplyTo)
        Me.Controls.Add(Me.tbcTerminal)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCommSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Terminal Settings"
        Me.tbcTerminal.ResumeLayout(False)
        Me.tbpCommSettings.ResumeLayout(False)
        Me.tbpCommSettings.PerformLayout()
        CType(Me.nudLineDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboDisplay.ResumeLayout(False)
        Me.gboDisplay.PerformLayout()
        Me.pnlSerComm.ResumeLayout(False)
        Me.pnlSerComm.PerformLayout()
        CType(Me.nudCharDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIPSettings.ResumeLayout(False)
        Me.pnlIPSettings.PerformLayout()
        Me.tbpTermFormat.ResumeLayout(False)
        Me.tbpTermFormat.PerformLayout()
        CType(Me.nudTabSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScrollRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboFuncKeys.ResumeLayout(False)
        Me.gboFuncKeys.PerformLayout()
        CType(Me.nudGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbxApplyTo.ResumeLayout(False)
        Me.gbxApplyTo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbcTerminal As System.Windows.Forms.TabControl
    Friend WithEvents tbpCommSettings As System.Windows.Forms.TabPage
    Friend WithEvents nudLineDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbDTR As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRTS As System.Windows.Forms.CheckBox
    Friend WithEvents ckbTCP As System.Windows.Forms.CheckBox
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents cboDevice As System.Windows.Forms.ComboBox
    Friend WithEvents gboDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckbAbove7F As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckbVisCharsDecode As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckbNotCRLF As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCtlCharsDecode As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRcvTranslate As System.Windows.Forms.CheckBox
    Friend WithEvents ckbXmitTranslate As System.Windows.Forms.CheckBox
    Friend WithEvents lblLineDelay As System.Windows.Forms.Label
    Friend WithEvents tbpTermFormat As System.Windows.Forms.TabPage
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ckbItalic As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBold As System.Windows.Forms.CheckBox
    Friend WithEvents txtFontName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTermName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ckbAutoName As System.Windows.Forms.CheckBox
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents lbxField As System.Windows.Forms.ListBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents gbxApplyTo As System.Windows.Forms.GroupBox
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSerComm As System.Windows.Forms.Panel
    Friend WithEvents nudCharDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCharDelay As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents pnlIPSettings As System.Windows.Forms.Panel
    Friend WithEvents chkSyncConn As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverride As System.Windows.Forms.CheckBox
    Friend WithEvents txtCurrentConn_IP As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSerNum As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboTCPIPDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gboFuncKeys As System.Windows.Forms.GroupBox
    Friend WithEvents lblRX As System.Windows.Forms.Label
    Friend WithEvents nudGroups As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbFuncKeyEnable As System.Windows.Forms.CheckBox
    Friend WithEvents cboNICIPAddress As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckbRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.RadioButton
    Friend WithEvents chkActive As System.Windows.Forms.RadioButton
    Friend WithEvents lblScrollBars As System.Windows.Forms.Label
    Friend WithEvents cboScrollBars As System.Windows.Forms.ComboBox
    Friend WithEvents ckbWrapLines As System.Windows.Forms.CheckBox
    Friend WithEvents nudScrollRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScrollRows As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudTabSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblSample As System.Windows.Forms.Label
    Friend WithEvents lblStopBits As System.Windows.Forms.Label
    Friend WithEvents rbtnTwoStopBits As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOneStopBit As System.Windows.Forms.RadioButton
End Class
