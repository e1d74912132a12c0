<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPWM_Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPWM_Settings))
        Me.txtSFRQ = New System.Windows.Forms.MaskedTextBox()
        Me.txtMSK = New System.Windows.Forms.MaskedTextBox()
        Me.txtCTL = New System.Windows.Forms.MaskedTextBox()
        Me.txtCTL_B0 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B1 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B2 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B3 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B4 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B5 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B6 = New System.Windows.Forms.TextBox()
        Me.txtCTL_B7 = New System.Windows.Forms.TextBox()
        Me.nudSFRQ_MIN = New System.Windows.Forms.NumericUpDown()
        Me.nudMSK_FOR = New System.Windows.Forms.NumericUpDown()
        Me.nudSFRQ_MAX = New System.Windows.Forms.NumericUpDown()
        Me.nudMSK_REV = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudPER = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ssPWMSettings = New System.Windows.Forms.StatusStrip()
        Me.tsslMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPortSettings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.spPWMSettings = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TTP = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSEMMotors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecall = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.nudSFRQ_MIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMSK_FOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSFRQ_MAX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMSK_REV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssPWMSettings.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSFRQ
        '
        Me.txtSFRQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSFRQ.HidePromptOnLeave = True
        Me.txtSFRQ.Location = New System.Drawing.Point(59, 131)
        Me.txtSFRQ.Mask = "000"
        Me.txtSFRQ.Name = "txtSFRQ"
        Me.txtSFRQ.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSFRQ.Size = New System.Drawing.Size(36, 20)
        Me.txtSFRQ.TabIndex = 50
        Me.txtSFRQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMSK
        '
        Me.txtMSK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSK.HidePromptOnLeave = True
        Me.txtMSK.Location = New System.Drawing.Point(59, 47)
        Me.txtMSK.Mask = "000"
        Me.txtMSK.Name = "txtMSK"
        Me.txtMSK.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMSK.Size = New System.Drawing.Size(36, 20)
        Me.txtMSK.TabIndex = 49
        Me.txtMSK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCTL
        '
        Me.txtCTL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL.HidePromptOnLeave = True
        Me.txtCTL.Location = New System.Drawing.Point(59, 173)
        Me.txtCTL.Mask = "000"
        Me.txtCTL.Name = "txtCTL"
        Me.txtCTL.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCTL.Size = New System.Drawing.Size(36, 20)
        Me.txtCTL.TabIndex = 48
        Me.txtCTL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCTL_B0
        '
        Me.txtCTL_B0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B0.Location = New System.Drawing.Point(261, 173)
        Me.txtCTL_B0.Name = "txtCTL_B0"
        Me.txtCTL_B0.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B0.TabIndex = 47
        Me.txtCTL_B0.Text = "0"
        Me.txtCTL_B0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCTL_B1
        '
        Me.txtCTL_B1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B1.Location = New System.Drawing.Point(245, 173)
        Me.txtCTL_B1.Name = "txtCTL_B1"
        Me.txtCTL_B1.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B1.TabIndex = 46
        Me.txtCTL_B1.Text = "1"
        Me.txtCTL_B1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B1, "Turn On Delay :: bits 3 to 1, 0 to 350 nS in 50 nS steps")
        '
        'txtCTL_B2
        '
        Me.txtCTL_B2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B2.Location = New System.Drawing.Point(229, 173)
        Me.txtCTL_B2.Name = "txtCTL_B2"
        Me.txtCTL_B2.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B2.TabIndex = 45
        Me.txtCTL_B2.Text = "0"
        Me.txtCTL_B2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B2, "Turn On Delay :: bits 3 to 1, 0 to 350 nS in 50 nS steps")
        '
        'txtCTL_B3
        '
        Me.txtCTL_B3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B3.Location = New System.Drawing.Point(213, 173)
        Me.txtCTL_B3.Name = "txtCTL_B3"
        Me.txtCTL_B3.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B3.TabIndex = 44
        Me.txtCTL_B3.Text = "0"
        Me.txtCTL_B3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B3, "Turn On Delay :: bits 3 to 1, 0 to 350 nS in 50 nS steps")
        '
        'txtCTL_B4
        '
        Me.txtCTL_B4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B4.Location = New System.Drawing.Point(191, 173)
        Me.txtCTL_B4.Name = "txtCTL_B4"
        Me.txtCTL_B4.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B4.TabIndex = 43
        Me.txtCTL_B4.Text = "0"
        Me.txtCTL_B4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B4, "Recirculate :: 0 = low, 1 = high")
        '
        'txtCTL_B5
        '
        Me.txtCTL_B5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B5.Location = New System.Drawing.Point(175, 173)
        Me.txtCTL_B5.Name = "txtCTL_B5"
        Me.txtCTL_B5.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B5.TabIndex = 42
        Me.txtCTL_B5.Text = "1"
        Me.txtCTL_B5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B5, "Sync Enable")
        '
        'txtCTL_B6
        '
        Me.txtCTL_B6.Enabled = False
        Me.txtCTL_B6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B6.Location = New System.Drawing.Point(159, 173)
        Me.txtCTL_B6.Name = "txtCTL_B6"
        Me.txtCTL_B6.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B6.TabIndex = 41
        Me.txtCTL_B6.Text = "-"
        Me.txtCTL_B6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCTL_B7
        '
        Me.txtCTL_B7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTL_B7.Location = New System.Drawing.Point(143, 173)
        Me.txtCTL_B7.Name = "txtCTL_B7"
        Me.txtCTL_B7.Size = New System.Drawing.Size(13, 20)
        Me.txtCTL_B7.TabIndex = 40
        Me.txtCTL_B7.Text = "0"
        Me.txtCTL_B7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTP.SetToolTip(Me.txtCTL_B7, "Quiet")
        '
        'nudSFRQ_MIN
        '
        Me.nudSFRQ_MIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSFRQ_MIN.Hexadecimal = True
        Me.nudSFRQ_MIN.Location = New System.Drawing.Point(211, 132)
        Me.nudSFRQ_MIN.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSFRQ_MIN.Name = "nudSFRQ_MIN"
        Me.nudSFRQ_MIN.Size = New System.Drawing.Size(43, 20)
        Me.nudSFRQ_MIN.TabIndex = 39
        Me.nudSFRQ_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudMSK_FOR
        '
        Me.nudMSK_FOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMSK_FOR.Hexadecimal = True
        Me.nudMSK_FOR.Location = New System.Drawing.Point(211, 48)
        Me.nudMSK_FOR.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudMSK_FOR.Name = "nudMSK_FOR"
        Me.nudMSK_FOR.Size = New System.Drawing.Size(43, 20)
        Me.nudMSK_FOR.TabIndex = 38
        Me.nudMSK_FOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudSFRQ_MAX
        '
        Me.nudSFRQ_MAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSFRQ_MAX.Hexadecimal = True
        Me.nudSFRQ_MAX.Location = New System.Drawing.Point(142, 132)
        Me.nudSFRQ_MAX.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSFRQ_MAX.Name = "nudSFRQ_MAX"
        Me.nudSFRQ_MAX.Size = New System.Drawing.Size(43, 20)
        Me.nudSFRQ_MAX.TabIndex = 37
        Me.nudSFRQ_MAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudMSK_REV
        '
        Me.nudMSK_REV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMSK_REV.Hexadecimal = True
        Me.nudMSK_REV.Location = New System.Drawing.Point(142, 48)
        Me.nudMSK_REV.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudMSK_REV.Name = "nudMSK_REV"
        Me.nudMSK_REV.Size = New System.Drawing.Size(43, 20)
        Me.nudMSK_REV.TabIndex = 36
        Me.nudMSK_REV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(111, 176)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(13, 13)
        Me.Label57.TabIndex = 35
        Me.Label57.Text = "="
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(111, 135)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(13, 13)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "="
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(111, 51)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(13, 13)
        Me.Label54.TabIndex = 33
        Me.Label54.Text = "="
        '
        'nudPER
        '
        Me.nudPER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPER.Location = New System.Drawing.Point(59, 89)
        Me.nudPER.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.nudPER.Name = "nudPER"
        Me.nudPER.Size = New System.Drawing.Size(53, 20)
        Me.nudPER.TabIndex = 32
        Me.nudPER.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(24, 176)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 13)
        Me.Label53.TabIndex = 31
        Me.Label53.Text = "CTL:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(15, 135)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(39, 13)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "SFRQ:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(21, 91)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 13)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "PER:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(21, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 13)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "MSK:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(209, 207)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 24)
        Me.btnCancel.TabIndex = 52
        Me.btnCancel.Text = "Done"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(119, 207)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 24)
        Me.btnOK.TabIndex = 51
        Me.btnOK.Text = "Set"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ssPWMSettings
        '
        Me.ssPWMSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMessages, Me.tsslTx, Me.tsslRx, Me.tsslPortSettings})
        Me.ssPWMSettings.Location = New System.Drawing.Point(0, 244)
        Me.ssPWMSettings.Name = "ssPWMSettings"
        Me.ssPWMSettings.ShowItemToolTips = True
        Me.ssPWMSettings.Size = New System.Drawing.Size(297, 22)
        Me.ssPWMSettings.SizingGrip = False
        Me.ssPWMSettings.TabIndex = 140
        Me.ssPWMSettings.Text = "StatusStrip1"
        '
        'tsslMessages
        '
        Me.tsslMessages.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslMessages.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslMessages.Name = "tsslMessages"
        Me.tsslMessages.Size = New System.Drawing.Size(179, 17)
        Me.tsslMessages.Spring = True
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
        Me.tsslPortSettings.ToolTipText = "Port Number and Baudrate \r"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(145, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "Rev"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "For"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(145, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(215, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 144
        Me.Label4.Text = "Min"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(144, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "7"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.mnuRecall})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(297, 24)
        Me.MenuStrip1.TabIndex = 150
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSEMMotors})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'mnuSEMMotors
        '
        Me.mnuSEMMotors.Name = "mnuSEMMotors"
        Me.mnuSEMMotors.Size = New System.Drawing.Size(135, 22)
        Me.mnuSEMMotors.Text = "VELLENO Motors"
        '
        'mnuRecall
        '
        Me.mnuRecall.Name = "mnuRecall"
        Me.mnuRecall.Size = New System.Drawing.Size(50, 20)
        Me.mnuRecall.Text = "Recall"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(175, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 151
        Me.Label6.Text = "5"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(192, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 152
        Me.Label7.Text = "4"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(213, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 13)
        Me.Label8.TabIndex = 153
        Me.Label8.Text = "3"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(261, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "0"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(245, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 155
        Me.Label10.Text = "1"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(230, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 13)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "2"
        '
        'frmPWM_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 266)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ssPWMSettings)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtSFRQ)
        Me.Controls.Add(Me.txtMSK)
        Me.Controls.Add(Me.txtCTL)
        Me.Controls.Add(Me.txtCTL_B0)
        Me.Controls.Add(Me.txtCTL_B1)
        Me.Controls.Add(Me.txtCTL_B2)
        Me.Controls.Add(Me.txtCTL_B3)
        Me.Controls.Add(Me.txtCTL_B4)
        Me.Controls.Add(Me.txtCTL_B5)
        Me.Controls.Add(Me.txtCTL_B6)
        Me.Controls.Add(Me.txtCTL_B7)
        Me.Controls.Add(Me.nudSFRQ_MIN)
        Me.Controls.Add(Me.nudMSK_FOR)
        Me.Controls.Add(Me.nudSFRQ_MAX)
        Me.Controls.Add(Me.nudMSK_REV)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.nudPER)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label28)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPWM_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Motor PWM Settings"
        Me.TopMost = True
        CType(Me.nudSFRQ_MIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMSK_FOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSFRQ_MAX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMSK_REV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssPWMSettings.ResumeLayout(False)
        Me.ssPWMSettings.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSFRQ As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtMSK As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCTL As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCTL_B0 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCTL_B7 As System.Windows.Forms.TextBox
    Friend WithEvents nudSFRQ_MIN As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMSK_FOR As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSFRQ_MAX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMSK_REV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudPER As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ssPWMSettings As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents spPWMSettings As System.IO.Ports.SerialPort
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TTP As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSEMMotors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
