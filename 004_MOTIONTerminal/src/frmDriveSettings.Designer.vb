<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriveSettings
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDriveSettings))
        Me.tbcOptions = New System.Windows.Forms.TabControl
        Me.tbpgOptions = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHexOptions = New System.Windows.Forms.TextBox
        Me.txtOptions = New System.Windows.Forms.MaskedTextBox
        Me.pnlOptions = New System.Windows.Forms.Panel
        Me.lvCOLS = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.tbpgPN = New System.Windows.Forms.TabPage
        Me.txtPN_ChrCt = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.mnuDrvSettings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.selectall = New System.Windows.Forms.ToolStripMenuItem
        Me.copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbpgSN = New System.Windows.Forms.TabPage
        Me.nudSN = New System.Windows.Forms.NumericUpDown
        Me.ckbSN = New System.Windows.Forms.CheckBox
        Me.txtSN_ChrCt = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSN = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbpgAbsE = New System.Windows.Forms.TabPage
        Me.pnlPVL = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboCmd = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboWrite = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboRead = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.rtbRead = New MOTION_Terminal.RichTextBoxEx
        Me.ckbPreLow = New System.Windows.Forms.CheckBox
        Me.ckbPVL_On = New System.Windows.Forms.CheckBox
        Me.tscboColor = New System.Windows.Forms.ToolStripComboBox
        Me.btnDone = New System.Windows.Forms.Button
        Me.cboTerminal = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslTx = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslRx = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslPortSettings = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnSend = New System.Windows.Forms.Button
        Me.cdlgColor = New System.Windows.Forms.ColorDialog
        Me.ctsmColors = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmnuColors = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClear = New System.Windows.Forms.Button
        Me.tbcOptions.SuspendLayout()
        Me.tbpgOptions.SuspendLayout()
        Me.tbpgPN.SuspendLayout()
        Me.mnuDrvSettings.SuspendLayout()
        Me.tbpgSN.SuspendLayout()
        CType(Me.nudSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgAbsE.SuspendLayout()
        Me.pnlPVL.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ctsmColors.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcOptions
        '
        Me.tbcOptions.Controls.Add(Me.tbpgOptions)
        Me.tbcOptions.Controls.Add(Me.tbpgPN)
        Me.tbcOptions.Controls.Add(Me.tbpgSN)
        Me.tbcOptions.Controls.Add(Me.tbpgAbsE)
        Me.tbcOptions.Location = New System.Drawing.Point(14, 37)
        Me.tbcOptions.Name = "tbcOptions"
        Me.tbcOptions.SelectedIndex = 0
        Me.tbcOptions.Size = New System.Drawing.Size(298, 261)
        Me.tbcOptions.TabIndex = 1
        Me.tbcOptions.Tag = "4"
        '
        'tbpgOptions
        '
        Me.tbpgOptions.Controls.Add(Me.Label1)
        Me.tbpgOptions.Controls.Add(Me.txtHexOptions)
        Me.tbpgOptions.Controls.Add(Me.txtOptions)
        Me.tbpgOptions.Controls.Add(Me.pnlOptions)
        Me.tbpgOptions.Controls.Add(Me.lvCOLS)
        Me.tbpgOptions.Location = New System.Drawing.Point(4, 22)
        Me.tbpgOptions.Name = "tbpgOptions"
        Me.tbpgOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgOptions.Size = New System.Drawing.Size(290, 235)
        Me.tbpgOptions.TabIndex = 1
        Me.tbpgOptions.Tag = "1"
        Me.tbpgOptions.Text = "Options"
        Me.tbpgOptions.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Options:"
        '
        'txtHexOptions
        '
        Me.txtHexOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHexOptions.Location = New System.Drawing.Point(58, 204)
        Me.txtHexOptions.Name = "txtHexOptions"
        Me.txtHexOptions.ReadOnly = True
        Me.txtHexOptions.Size = New System.Drawing.Size(174, 20)
        Me.txtHexOptions.TabIndex = 19
        '
        'txtOptions
        '
        Me.txtOptions.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.txtOptions.Location = New System.Drawing.Point(58, 178)
        Me.txtOptions.Name = "txtOptions"
        Me.txtOptions.Size = New System.Drawing.Size(174, 20)
        Me.txtOptions.TabIndex = 18
        '
        'pnlOptions
        '
        Me.pnlOptions.AutoScroll = True
        Me.pnlOptions.Location = New System.Drawing.Point(2, 25)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(286, 143)
        Me.pnlOptions.TabIndex = 17
        '
        'lvCOLS
        '
        Me.lvCOLS.AutoArrange = False
        Me.lvCOLS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvCOLS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvCOLS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCOLS.HideSelection = False
        Me.lvCOLS.LabelWrap = False
        Me.lvCOLS.Location = New System.Drawing.Point(0, 0)
        Me.lvCOLS.MultiSelect = False
        Me.lvCOLS.Name = "lvCOLS"
        Me.lvCOLS.Scrollable = False
        Me.lvCOLS.Size = New System.Drawing.Size(291, 23)
        Me.lvCOLS.TabIndex = 13
        Me.lvCOLS.UseCompatibleStateImageBehavior = False
        Me.lvCOLS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "BIT"
        Me.ColumnHeader1.Width = 92
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Unchecked"
        Me.ColumnHeader2.Width = 85
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Checked"
        Me.ColumnHeader3.Width = 84
        '
        'tbpgPN
        '
        Me.tbpgPN.Controls.Add(Me.txtPN_ChrCt)
        Me.tbpgPN.Controls.Add(Me.Label5)
        Me.tbpgPN.Controls.Add(Me.txtPN)
        Me.tbpgPN.Controls.Add(Me.Label3)
        Me.tbpgPN.Location = New System.Drawing.Point(4, 22)
        Me.tbpgPN.Name = "tbpgPN"
        Me.tbpgPN.Size = New System.Drawing.Size(290, 235)
        Me.tbpgPN.TabIndex = 2
        Me.tbpgPN.Tag = "2"
        Me.tbpgPN.Text = "Part Number"
        Me.tbpgPN.UseVisualStyleBackColor = True
        '
        'txtPN_ChrCt
        '
        Me.txtPN_ChrCt.BackColor = System.Drawing.SystemColors.Window
        Me.txtPN_ChrCt.Location = New System.Drawing.Point(136, 104)
        Me.txtPN_ChrCt.Name = "txtPN_ChrCt"
        Me.txtPN_ChrCt.ReadOnly = True
        Me.txtPN_ChrCt.Size = New System.Drawing.Size(31, 20)
        Me.txtPN_ChrCt.TabIndex = 3
        Me.txtPN_ChrCt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Character Count:"
        '
        'txtPN
        '
        Me.txtPN.ContextMenuStrip = Me.mnuDrvSettings
        Me.txtPN.ForeColor = System.Drawing.Color.Blue
        Me.txtPN.Location = New System.Drawing.Point(44, 70)
        Me.txtPN.MaxLength = 32
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(196, 20)
        Me.txtPN.TabIndex = 1
        '
        'mnuDrvSettings
        '
        Me.mnuDrvSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.selectall, Me.copy})
        Me.mnuDrvSettings.Name = "mnuRamViewer"
        Me.mnuDrvSettings.Size = New System.Drawing.Size(121, 48)
        '
        'selectall
        '
        Me.selectall.Name = "selectall"
        Me.selectall.Size = New System.Drawing.Size(120, 22)
        Me.selectall.Text = "Select All"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(120, 22)
        Me.copy.Text = "Copy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Part Number:"
        '
        'tbpgSN
        '
        Me.tbpgSN.Controls.Add(Me.nudSN)
        Me.tbpgSN.Controls.Add(Me.ckbSN)
        Me.tbpgSN.Controls.Add(Me.txtSN_ChrCt)
        Me.tbpgSN.Controls.Add(Me.Label6)
        Me.tbpgSN.Controls.Add(Me.txtSN)
        Me.tbpgSN.Controls.Add(Me.Label4)
        Me.tbpgSN.Location = New System.Drawing.Point(4, 22)
        Me.tbpgSN.Name = "tbpgSN"
        Me.tbpgSN.Size = New System.Drawing.Size(290, 235)
        Me.tbpgSN.TabIndex = 3
        Me.tbpgSN.Tag = "3"
        Me.tbpgSN.Text = "Serial Number"
        Me.tbpgSN.UseVisualStyleBackColor = True
        '
        'nudSN
        '
        Me.nudSN.ContextMenuStrip = Me.mnuDrvSettings
        Me.nudSN.Location = New System.Drawing.Point(41, 65)
        Me.nudSN.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.nudSN.Name = "nudSN"
        Me.nudSN.Size = New System.Drawing.Size(129, 20)
        Me.nudSN.TabIndex = 7
        '
        'ckbSN
        '
        Me.ckbSN.AutoSize = True
        Me.ckbSN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbSN.Checked = True
        Me.ckbSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSN.Location = New System.Drawing.Point(46, 136)
        Me.ckbSN.Name = "ckbSN"
        Me.ckbSN.Size = New System.Drawing.Size(89, 17)
        Me.ckbSN.TabIndex = 6
        Me.ckbSN.Text = "Numeric Only"
        Me.ckbSN.UseVisualStyleBackColor = True
        '
        'txtSN_ChrCt
        '
        Me.txtSN_ChrCt.BackColor = System.Drawing.SystemColors.Window
        Me.txtSN_ChrCt.Location = New System.Drawing.Point(136, 100)
        Me.txtSN_ChrCt.Name = "txtSN_ChrCt"
        Me.txtSN_ChrCt.ReadOnly = True
        Me.txtSN_ChrCt.Size = New System.Drawing.Size(31, 20)
        Me.txtSN_ChrCt.TabIndex = 5
        Me.txtSN_ChrCt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Character Count:"
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(41, 66)
        Me.txtSN.MaxLength = 16
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Size = New System.Drawing.Size(102, 20)
        Me.txtSN.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Serial Number:"
        '
        'tbpgAbsE
        '
        Me.tbpgAbsE.Controls.Add(Me.pnlPVL)
        Me.tbpgAbsE.Location = New System.Drawing.Point(4, 22)
        Me.tbpgAbsE.Name = "tbpgAbsE"
        Me.tbpgAbsE.Size = New System.Drawing.Size(290, 235)
        Me.tbpgAbsE.TabIndex = 4
        Me.tbpgAbsE.Tag = "4"
        Me.tbpgAbsE.Text = "AbsE"
        Me.tbpgAbsE.UseVisualStyleBackColor = True
        '
        'pnlPVL
        '
        Me.pnlPVL.Controls.Add(Me.Label10)
        Me.pnlPVL.Controls.Add(Me.cboCmd)
        Me.pnlPVL.Controls.Add(Me.Label8)
        Me.pnlPVL.Controls.Add(Me.cboWrite)
        Me.pnlPVL.Controls.Add(Me.Label9)
        Me.pnlPVL.Controls.Add(Me.cboRead)
        Me.pnlPVL.Controls.Add(Me.Label7)
        Me.pnlPVL.Controls.Add(Me.rtbRead)
        Me.pnlPVL.Controls.Add(Me.ckbPreLow)
        Me.pnlPVL.Controls.Add(Me.ckbPVL_On)
        Me.pnlPVL.Location = New System.Drawing.Point(0, 0)
        Me.pnlPVL.Name = "pnlPVL"
        Me.pnlPVL.Size = New System.Drawing.Size(290, 204)
        Me.pnlPVL.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Log:"
        '
        'cboCmd
        '
        Me.cboCmd.FormattingEnabled = True
        Me.cboCmd.Items.AddRange(New Object() {"Blank", "RESET", "SLEEP On", "SCLR", "SLEEP Off"})
        Me.cboCmd.Location = New System.Drawing.Point(64, 65)
        Me.cboCmd.Name = "cboCmd"
        Me.cboCmd.Size = New System.Drawing.Size(81, 21)
        Me.cboCmd.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(152, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "To"
        '
        'cboWrite
        '
        Me.cboWrite.FormattingEnabled = True
        Me.cboWrite.Items.AddRange(New Object() {"Command", "Config. def", "Config. 5 kA/m", "Status"})
        Me.cboWrite.Location = New System.Drawing.Point(179, 65)
        Me.cboWrite.Name = "cboWrite"
        Me.cboWrite.Size = New System.Drawing.Size(81, 21)
        Me.cboWrite.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Write:"
        '
        'cboRead
        '
        Me.cboRead.FormattingEnabled = True
        Me.cboRead.Items.AddRange(New Object() {"Config.", "MT Count", "All", "Status", "Map PVL"})
        Me.cboRead.Location = New System.Drawing.Point(64, 35)
        Me.cboRead.Name = "cboRead"
        Me.cboRead.Size = New System.Drawing.Size(81, 21)
        Me.cboRead.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Read:"
        '
        'rtbRead
        '
        Me.rtbRead.ContextMenuStrip = Me.mnuDrvSettings
        Me.rtbRead.Location = New System.Drawing.Point(28, 104)
        Me.rtbRead.Name = "rtbRead"
        Me.rtbRead.ShowSelectionMargin = True
        Me.rtbRead.Size = New System.Drawing.Size(237, 91)
        Me.rtbRead.TabIndex = 14
        Me.rtbRead.Text = ""
        Me.rtbRead.WordWrap = False
        '
        'ckbPreLow
        '
        Me.ckbPreLow.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbPreLow.Checked = True
        Me.ckbPreLow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbPreLow.Location = New System.Drawing.Point(165, 12)
        Me.ckbPreLow.Name = "ckbPreLow"
        Me.ckbPreLow.Size = New System.Drawing.Size(100, 17)
        Me.ckbPreLow.TabIndex = 13
        Me.ckbPreLow.Text = "PVL Pre Low"
        Me.ckbPreLow.UseVisualStyleBackColor = True
        '
        'ckbPVL_On
        '
        Me.ckbPVL_On.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbPVL_On.Checked = True
        Me.ckbPVL_On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbPVL_On.Location = New System.Drawing.Point(28, 11)
        Me.ckbPVL_On.Name = "ckbPVL_On"
        Me.ckbPVL_On.Size = New System.Drawing.Size(100, 19)
        Me.ckbPVL_On.TabIndex = 12
        Me.ckbPVL_On.Text = "PVL On (+5)"
        Me.ckbPVL_On.UseVisualStyleBackColor = True
        '
        'tscboColor
        '
        Me.tscboColor.AutoCompleteCustomSource.AddRange(New String() {"Black", "Dim Gray", "Gray", "Dark Gray", "Silver", "Light Gray", "Gainsboro", "White Smoke", "White"})
        Me.tscboColor.Items.AddRange(New Object() {"Blue", "Steel Blue", "Light Steel Blue", "Deep Sky Blue", "Light Blue", "Light Sky Blue", "Alice Blue (default)", "Black", "Dim Gray", "Gray", "Dark Gray", "Silver", "Light Gray", "Gainsboro", "White Smoke", "White"})
        Me.tscboColor.MaxDropDownItems = 10
        Me.tscboColor.Name = "tscboColor"
        Me.tscboColor.Size = New System.Drawing.Size(121, 21)
        Me.tscboColor.Text = "Back Color"
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(240, 311)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(66, 21)
        Me.btnDone.TabIndex = 2
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'cboTerminal
        '
        Me.cboTerminal.FormattingEnabled = True
        Me.cboTerminal.Location = New System.Drawing.Point(80, 7)
        Me.cboTerminal.Name = "cboTerminal"
        Me.cboTerminal.Size = New System.Drawing.Size(125, 21)
        Me.cboTerminal.TabIndex = 128
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Terminal:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMsg, Me.tsslTx, Me.tsslRx, Me.tsslPortSettings})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 345)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(330, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 138
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslMsg
        '
        Me.tsslMsg.AutoSize = False
        Me.tsslMsg.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tsslMsg.Name = "tsslMsg"
        Me.tsslMsg.Size = New System.Drawing.Size(212, 17)
        Me.tsslMsg.Spring = True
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
        Me.tsslPortSettings.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslPortSettings.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslPortSettings.DoubleClickEnabled = True
        Me.tsslPortSettings.Name = "tsslPortSettings"
        Me.tsslPortSettings.Size = New System.Drawing.Size(83, 17)
        Me.tsslPortSettings.Text = "192.168.33.17"
        Me.tsslPortSettings.ToolTipText = "Port Number and Baudrate \r"
        '
        'btnSend
        '
        Me.btnSend.Enabled = False
        Me.btnSend.Location = New System.Drawing.Point(132, 311)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(66, 21)
        Me.btnSend.TabIndex = 139
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'ctsmColors
        '
        Me.ctsmColors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuColors})
        Me.ctsmColors.Name = "ContextMenuStrip1"
        Me.ctsmColors.Size = New System.Drawing.Size(150, 26)
        '
        'tsmnuColors
        '
        Me.tsmnuColors.Name = "tsmnuColors"
        Me.tsmnuColors.Size = New System.Drawing.Size(149, 22)
        Me.tsmnuColors.Text = "Choose Colors"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(20, 311)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(66, 21)
        Me.btnClear.TabIndex = 140
        Me.btnClear.Text = "Reset"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'frmDriveSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 367)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cboTerminal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.tbcOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDriveSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Drive Options"
        Me.tbcOptions.ResumeLayout(False)
        Me.tbpgOptions.ResumeLayout(False)
        Me.tbpgOptions.PerformLayout()
        Me.tbpgPN.ResumeLayout(False)
        Me.tbpgPN.PerformLayout()
        Me.mnuDrvSettings.ResumeLayout(False)
        Me.tbpgSN.ResumeLayout(False)
        Me.tbpgSN.PerformLayout()
        CType(Me.nudSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgAbsE.ResumeLayout(False)
        Me.pnlPVL.ResumeLayout(False)
        Me.pnlPVL.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ctsmColors.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbcOptions As System.Windows.Forms.TabControl
    Friend WithEvents tbpgOptions As System.Windows.Forms.TabPage
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents lvCOLS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbpgPN As System.Windows.Forms.TabPage
    Friend WithEvents tbpgSN As System.Windows.Forms.TabPage
    Friend WithEvents cboTerminal As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPN_ChrCt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSN_ChrCt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckbSN As System.Windows.Forms.CheckBox
    Friend WithEvents nudSN As System.Windows.Forms.NumericUpDown
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents tbpgAbsE As System.Windows.Forms.TabPage
    Friend WithEvents pnlPVL As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboWrite As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboRead As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rtbRead As MOTION_Terminal.RichTextBoxEx
    Friend WithEvents ckbPreLow As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPVL_On As System.Windows.Forms.CheckBox
    Friend WithEvents cboCmd As System.Windows.Forms.ComboBox
    Friend WithEvents mnuDrvSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents tscboColor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtOptions As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtHexOptions As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cdlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents ctsmColors As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmnuColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.Button
End Class
