Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHartBeatEnb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSVdisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCLdisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBaudSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud4800 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud9600 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud19200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud38400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud115200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFaultFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolBalloonType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMotionControlInterface = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEthernInterface = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCANopenInterface = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOnlineManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFactory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbcmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdSave = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdInfo = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.tDelay = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.lblSVdisabled = New System.Windows.Forms.Label()
        Me.lblDLstatus = New System.Windows.Forms.Label()
        Me.fraBasic = New System.Windows.Forms.GroupBox()
        Me.fraCIb = New System.Windows.Forms.GroupBox()
        Me.chkCI1b = New System.Windows.Forms.CheckBox()
        Me.chkCI2b = New System.Windows.Forms.CheckBox()
        Me.cmdFDb = New System.Windows.Forms.Button()
        Me.nupdnFEb = New System.Windows.Forms.NumericUpDown()
        Me.txtFEb = New System.Windows.Forms.TextBox()
        Me.lblFEb = New System.Windows.Forms.Label()
        Me.nupdnEAb = New System.Windows.Forms.NumericUpDown()
        Me.txtEAb = New System.Windows.Forms.TextBox()
        Me.nupdnFMb = New System.Windows.Forms.NumericUpDown()
        Me.txtFMb = New System.Windows.Forms.TextBox()
        Me.nupdnCMb = New System.Windows.Forms.NumericUpDown()
        Me.txtCMb = New System.Windows.Forms.TextBox()
        Me.nupdnHTb = New System.Windows.Forms.NumericUpDown()
        Me.txtHTb = New System.Windows.Forms.TextBox()
        Me.nupdnMSELb = New System.Windows.Forms.NumericUpDown()
        Me.txtMSELb = New System.Windows.Forms.TextBox()
        Me.nupdnHCb = New System.Windows.Forms.NumericUpDown()
        Me.txtHCb = New System.Windows.Forms.TextBox()
        Me.nupdnRCb = New System.Windows.Forms.NumericUpDown()
        Me.txtRCb = New System.Windows.Forms.TextBox()
        Me.lblEAb = New System.Windows.Forms.Label()
        Me.lblFMb = New System.Windows.Forms.Label()
        Me.lblCMb = New System.Windows.Forms.Label()
        Me.lblHTb = New System.Windows.Forms.Label()
        Me.lblHCb = New System.Windows.Forms.Label()
        Me.lblRCb = New System.Windows.Forms.Label()
        Me.lblMSELb = New System.Windows.Forms.Label()
        Me.ssbProgBar = New System.Windows.Forms.ProgressBar()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbgAccuStep = New System.Windows.Forms.TabPage()
        Me.TabAccuStep = New System.Windows.Forms.TabControl()
        Me.TabAccuSETUP = New System.Windows.Forms.TabPage()
        Me.fraST = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkST128 = New System.Windows.Forms.CheckBox()
        Me.chkST64 = New System.Windows.Forms.CheckBox()
        Me.chkST32 = New System.Windows.Forms.CheckBox()
        Me.chkST16 = New System.Windows.Forms.CheckBox()
        Me.chkST8 = New System.Windows.Forms.CheckBox()
        Me.chkST4 = New System.Windows.Forms.CheckBox()
        Me.chkST2 = New System.Windows.Forms.CheckBox()
        Me.chkST1 = New System.Windows.Forms.CheckBox()
        Me.txtST = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.fraCAL = New System.Windows.Forms.GroupBox()
        Me.cmdSC0 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCA2 = New System.Windows.Forms.TextBox()
        Me.nupdnCA2 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCA = New System.Windows.Forms.TextBox()
        Me.nupdnCT = New System.Windows.Forms.NumericUpDown()
        Me.nupdnCA = New System.Windows.Forms.NumericUpDown()
        Me.txtCT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.nupdnCC = New System.Windows.Forms.NumericUpDown()
        Me.fraHMT = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAS = New System.Windows.Forms.TextBox()
        Me.nupdnEL = New System.Windows.Forms.NumericUpDown()
        Me.nupdnAS = New System.Windows.Forms.NumericUpDown()
        Me.txtEL = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdSC1 = New System.Windows.Forms.Button()
        Me.TabAccuOperation = New System.Windows.Forms.TabPage()
        Me.nupdnSS = New System.Windows.Forms.NumericUpDown()
        Me.txtSS = New System.Windows.Forms.TextBox()
        Me.lblSS = New System.Windows.Forms.Label()
        Me.fraTorque = New System.Windows.Forms.GroupBox()
        Me.lblVF = New System.Windows.Forms.Label()
        Me.nupdnVF = New System.Windows.Forms.NumericUpDown()
        Me.txtVF = New System.Windows.Forms.TextBox()
        Me.nupdnTQ = New System.Windows.Forms.NumericUpDown()
        Me.txtTQ = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtT = New System.Windows.Forms.TextBox()
        Me.lblT = New System.Windows.Forms.Label()
        Me.chkMU = New System.Windows.Forms.CheckBox()
        Me.cmdCF = New System.Windows.Forms.Button()
        Me.nupdnMF = New System.Windows.Forms.NumericUpDown()
        Me.txtMF = New System.Windows.Forms.TextBox()
        Me.lblMF = New System.Windows.Forms.Label()
        Me.nupdnMU = New System.Windows.Forms.NumericUpDown()
        Me.txtMU = New System.Windows.Forms.TextBox()
        Me.lblMU = New System.Windows.Forms.Label()
        Me.nupdnLT = New System.Windows.Forms.NumericUpDown()
        Me.txtLT = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblCF = New System.Windows.Forms.Label()
        Me.txtLR = New System.Windows.Forms.TextBox()
        Me.lblLR = New System.Windows.Forms.Label()
        Me.nupdnLG = New System.Windows.Forms.NumericUpDown()
        Me.txtLG = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nupdnLD = New System.Windows.Forms.NumericUpDown()
        Me.txtLD = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtLL = New System.Windows.Forms.TextBox()
        Me.lblLL = New System.Windows.Forms.Label()
        Me.nupdnCB = New System.Windows.Forms.NumericUpDown()
        Me.txtCB = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbgComm = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nupdnEM = New System.Windows.Forms.NumericUpDown()
        Me.fraES = New System.Windows.Forms.GroupBox()
        Me.radES3 = New System.Windows.Forms.RadioButton()
        Me.radES2 = New System.Windows.Forms.RadioButton()
        Me.radES1 = New System.Windows.Forms.RadioButton()
        Me.radES0 = New System.Windows.Forms.RadioButton()
        Me.txtEM = New System.Windows.Forms.TextBox()
        Me.nupdnBD = New System.Windows.Forms.NumericUpDown()
        Me.txtBD = New System.Windows.Forms.TextBox()
        Me.fraQD = New System.Windows.Forms.GroupBox()
        Me.radQDdis = New System.Windows.Forms.RadioButton()
        Me.radQDenb = New System.Windows.Forms.RadioButton()
        Me.fraPY = New System.Windows.Forms.GroupBox()
        Me.radPYdis = New System.Windows.Forms.RadioButton()
        Me.radPYenb = New System.Windows.Forms.RadioButton()
        Me.fraDG = New System.Windows.Forms.GroupBox()
        Me.radDGdis = New System.Windows.Forms.RadioButton()
        Me.radDGenb = New System.Windows.Forms.RadioButton()
        Me.fraCheckSum = New System.Windows.Forms.GroupBox()
        Me.radCK2 = New System.Windows.Forms.RadioButton()
        Me.radCK1 = New System.Windows.Forms.RadioButton()
        Me.radCKoff = New System.Windows.Forms.RadioButton()
        Me.fraContC = New System.Windows.Forms.GroupBox()
        Me.radCntCaddy = New System.Windows.Forms.RadioButton()
        Me.radCntCdis = New System.Windows.Forms.RadioButton()
        Me.radCntCenb = New System.Windows.Forms.RadioButton()
        Me.txtDN = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbgIO = New System.Windows.Forms.TabPage()
        Me.fraAO = New System.Windows.Forms.GroupBox()
        Me.TabAO = New System.Windows.Forms.TabControl()
        Me.TabAObyte0 = New System.Windows.Forms.TabPage()
        Me.chkAO1 = New System.Windows.Forms.CheckBox()
        Me.chkAO2 = New System.Windows.Forms.CheckBox()
        Me.chkAO4 = New System.Windows.Forms.CheckBox()
        Me.chkAO8 = New System.Windows.Forms.CheckBox()
        Me.chkAO128 = New System.Windows.Forms.CheckBox()
        Me.chkAO16 = New System.Windows.Forms.CheckBox()
        Me.chkAO32 = New System.Windows.Forms.CheckBox()
        Me.chkAO64 = New System.Windows.Forms.CheckBox()
        Me.TabAObyte1 = New System.Windows.Forms.TabPage()
        Me.chkAO16384 = New System.Windows.Forms.CheckBox()
        Me.chkAO8192 = New System.Windows.Forms.CheckBox()
        Me.chkAO4096 = New System.Windows.Forms.CheckBox()
        Me.chkAO2048 = New System.Windows.Forms.CheckBox()
        Me.chkAO1024 = New System.Windows.Forms.CheckBox()
        Me.chkAO512 = New System.Windows.Forms.CheckBox()
        Me.chkAO256 = New System.Windows.Forms.CheckBox()
        Me.fraCM = New System.Windows.Forms.GroupBox()
        Me.txtWT = New System.Windows.Forms.TextBox()
        Me.nupdnWT = New System.Windows.Forms.NumericUpDown()
        Me.lblWT = New System.Windows.Forms.Label()
        Me.fraCI = New System.Windows.Forms.GroupBox()
        Me.chkCI2 = New System.Windows.Forms.CheckBox()
        Me.chkCI1 = New System.Windows.Forms.CheckBox()
        Me.fraIA = New System.Windows.Forms.GroupBox()
        Me.chkIA = New System.Windows.Forms.CheckBox()
        Me.nupdnFM = New System.Windows.Forms.NumericUpDown()
        Me.lblEA = New System.Windows.Forms.Label()
        Me.txtFM = New System.Windows.Forms.TextBox()
        Me.nupdnFE = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nupdnEA = New System.Windows.Forms.NumericUpDown()
        Me.txtCW = New System.Windows.Forms.TextBox()
        Me.nupdnCW = New System.Windows.Forms.NumericUpDown()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.txtEA = New System.Windows.Forms.TextBox()
        Me.lblSP = New System.Windows.Forms.Label()
        Me.txtFE = New System.Windows.Forms.TextBox()
        Me.nupdnSP = New System.Windows.Forms.NumericUpDown()
        Me.txtSP = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nupdnID = New System.Windows.Forms.NumericUpDown()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblDD = New System.Windows.Forms.Label()
        Me.nupdnSD = New System.Windows.Forms.NumericUpDown()
        Me.nupdnDD = New System.Windows.Forms.NumericUpDown()
        Me.txtSD = New System.Windows.Forms.TextBox()
        Me.nupdnCM = New System.Windows.Forms.NumericUpDown()
        Me.txtDD = New System.Windows.Forms.TextBox()
        Me.lblSD = New System.Windows.Forms.Label()
        Me.txtCM = New System.Windows.Forms.TextBox()
        Me.lblCM = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabConfigIO = New System.Windows.Forms.TabControl()
        Me.tpgInputs = New System.Windows.Forms.TabPage()
        Me.txtI6 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtI5 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtI4 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtI3 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtI2 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtI1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tpgOutputs = New System.Windows.Forms.TabPage()
        Me.txtO2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtO1 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.tbgMotion = New System.Windows.Forms.TabPage()
        Me.TabMotion = New System.Windows.Forms.TabControl()
        Me.tpgMotion1 = New System.Windows.Forms.TabPage()
        Me.fraHCDT = New System.Windows.Forms.GroupBox()
        Me.txtC2 = New System.Windows.Forms.TextBox()
        Me.txtC1 = New System.Windows.Forms.TextBox()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.nupdnMT = New System.Windows.Forms.NumericUpDown()
        Me.txtMT = New System.Windows.Forms.TextBox()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.nupdnHT = New System.Windows.Forms.NumericUpDown()
        Me.txtHT = New System.Windows.Forms.TextBox()
        Me.lblHT = New System.Windows.Forms.Label()
        Me.fraDE = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.radDEdis = New System.Windows.Forms.RadioButton()
        Me.radDEenb = New System.Windows.Forms.RadioButton()
        Me.txtDE = New System.Windows.Forms.TextBox()
        Me.fraRCHC = New System.Windows.Forms.GroupBox()
        Me.nupdnMSEL = New System.Windows.Forms.NumericUpDown()
        Me.nupdnHC = New System.Windows.Forms.NumericUpDown()
        Me.nupdnRC = New System.Windows.Forms.NumericUpDown()
        Me.txtMSEL = New System.Windows.Forms.TextBox()
        Me.txtHC = New System.Windows.Forms.TextBox()
        Me.txtRC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblHC = New System.Windows.Forms.Label()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.tpgMotion2 = New System.Windows.Forms.TabPage()
        Me.fraAccDecl = New System.Windows.Forms.GroupBox()
        Me.fraMotionFlags = New System.Windows.Forms.GroupBox()
        Me.txtV = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtVC = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtMV = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.fraVEL = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSL = New System.Windows.Forms.Label()
        Me.cmdSL = New System.Windows.Forms.Button()
        Me.txtSL = New System.Windows.Forms.TextBox()
        Me.nupdnVM = New System.Windows.Forms.NumericUpDown()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nupdnVI = New System.Windows.Forms.NumericUpDown()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nupdnD = New System.Windows.Forms.NumericUpDown()
        Me.txtD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nupdnA = New System.Windows.Forms.NumericUpDown()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tpgMotion3 = New System.Windows.Forms.TabPage()
        Me.fraAI = New System.Windows.Forms.GroupBox()
        Me.txtAI = New System.Windows.Forms.TextBox()
        Me.fraAnaCts = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAF = New System.Windows.Forms.TextBox()
        Me.nupdnAF = New System.Windows.Forms.NumericUpDown()
        Me.nupdnAA = New System.Windows.Forms.NumericUpDown()
        Me.txtAC = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtAA = New System.Windows.Forms.TextBox()
        Me.nupdnAC = New System.Windows.Forms.NumericUpDown()
        Me.nupdnAD = New System.Windows.Forms.NumericUpDown()
        Me.txtAD = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.fraAM = New System.Windows.Forms.GroupBox()
        Me.radAM3 = New System.Windows.Forms.RadioButton()
        Me.radAM2 = New System.Windows.Forms.RadioButton()
        Me.radAM1 = New System.Windows.Forms.RadioButton()
        Me.radAM0 = New System.Windows.Forms.RadioButton()
        Me.tbgDeviceID = New System.Windows.Forms.TabPage()
        Me.fraRestore = New System.Windows.Forms.GroupBox()
        Me.cmdFindCom = New System.Windows.Forms.Button()
        Me.radRestoPrev = New System.Windows.Forms.RadioButton()
        Me.radRestoDef = New System.Windows.Forms.RadioButton()
        Me.cmdRestore = New System.Windows.Forms.Button()
        Me.txtDefaults = New System.Windows.Forms.RichTextBox()
        Me.fraDevID = New System.Windows.Forms.GroupBox()
        Me.txtBTver = New System.Windows.Forms.TextBox()
        Me.lblBTver = New System.Windows.Forms.Label()
        Me.fraPW = New System.Windows.Forms.GroupBox()
        Me.txtPWM1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtPWM2 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtPWM3 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtPWM4 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPN = New System.Windows.Forms.Label()
        Me.txtHWVer = New System.Windows.Forms.TextBox()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.txtFWVer = New System.Windows.Forms.TextBox()
        Me.txtPartno = New System.Windows.Forms.TextBox()
        Me.lblHWVer = New System.Windows.Forms.Label()
        Me.txtSerNo = New System.Windows.Forms.TextBox()
        Me.lblFWVer = New System.Windows.Forms.Label()
        Me.tbgFactory = New System.Windows.Forms.TabPage()
        Me.fraConfig1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBV = New System.Windows.Forms.TextBox()
        Me.txtFX = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nupdnFX = New System.Windows.Forms.NumericUpDown()
        Me.txtAV = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.fraPWMft = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtCTLft = New System.Windows.Forms.TextBox()
        Me.txtFRQft = New System.Windows.Forms.TextBox()
        Me.txtPERft = New System.Windows.Forms.TextBox()
        Me.txtMSKft = New System.Windows.Forms.TextBox()
        Me.fraENCft = New System.Windows.Forms.GroupBox()
        Me.txtENClineFT = New System.Windows.Forms.TextBox()
        Me.fraSNft = New System.Windows.Forms.GroupBox()
        Me.txtSNft = New System.Windows.Forms.TextBox()
        Me.fraPNft = New System.Windows.Forms.GroupBox()
        Me.txtPNft = New System.Windows.Forms.TextBox()
        Me.fraOptionSet = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtOpt3 = New System.Windows.Forms.TextBox()
        Me.txtOpt2 = New System.Windows.Forms.TextBox()
        Me.txtOpt1 = New System.Windows.Forms.TextBox()
        Me.cmdUnLock = New System.Windows.Forms.Button()
        Me.txtUnlock = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.fraDevIDb = New System.Windows.Forms.GroupBox()
        Me.txtHWVerB = New System.Windows.Forms.TextBox()
        Me.txtFWVerB = New System.Windows.Forms.TextBox()
        Me.txtSerNoB = New System.Windows.Forms.TextBox()
        Me.txtPartnoB = New System.Windows.Forms.TextBox()
        Me.lblHWVerB = New System.Windows.Forms.Label()
        Me.lblFWVerB = New System.Windows.Forms.Label()
        Me.lblSNb = New System.Windows.Forms.Label()
        Me.lblPNb = New System.Windows.Forms.Label()
        Me.fraError = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtIT2 = New System.Windows.Forms.TextBox()
        Me.txtVT = New System.Windows.Forms.TextBox()
        Me.lblSupply = New System.Windows.Forms.Label()
        Me.cmdERreset = New System.Windows.Forms.Button()
        Me.txtER = New System.Windows.Forms.TextBox()
        Me.txtIT = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.fraAppSelect = New System.Windows.Forms.GroupBox()
        Me.cmdAppDefs = New System.Windows.Forms.Button()
        Me.txtApp = New System.Windows.Forms.TextBox()
        Me.nupdnApp = New System.Windows.Forms.NumericUpDown()
        Me.radAdvancedMode = New System.Windows.Forms.RadioButton()
        Me.radBasicMode = New System.Windows.Forms.RadioButton()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.cmdLoadAp = New System.Windows.Forms.Button()
        Me.zzzlblDebug = New System.Windows.Forms.Button()
        Me.lblDebug = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslblPic = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblComStat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblBaud = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslCyriRioStat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslHartBeatInd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.tmrHeartBeat = New System.Windows.Forms.Timer(Me.components)
        Me.tUsageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ofdOpenApp = New System.Windows.Forms.OpenFileDialog()
        Me.sfdSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.ofdOpenUpgrade = New System.Windows.Forms.OpenFileDialog()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmdSet = New System.Windows.Forms.Button()
        Me.cmdRecall = New System.Windows.Forms.Button()
        Me.chkPScan = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.fraBasic.SuspendLayout()
        Me.fraCIb.SuspendLayout()
        CType(Me.nupdnFEb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnEAb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnFMb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCMb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnHTb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnMSELb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnHCb,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnRCb,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabMain.SuspendLayout
        Me.tbgAccuStep.SuspendLayout
        Me.TabAccuStep.SuspendLayout
        Me.TabAccuSETUP.SuspendLayout
        Me.fraST.SuspendLayout
        Me.fraCAL.SuspendLayout
        CType(Me.nupdnCA2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCT,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCA,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCC,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraHMT.SuspendLayout
        CType(Me.nupdnEL,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnAS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabAccuOperation.SuspendLayout
        CType(Me.nupdnSS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraTorque.SuspendLayout
        CType(Me.nupdnVF,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnTQ,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnMF,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnMU,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnLT,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnLG,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnLD,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCB,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tbgComm.SuspendLayout
        CType(Me.nupdnEM,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraES.SuspendLayout
        CType(Me.nupdnBD,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraQD.SuspendLayout
        Me.fraPY.SuspendLayout
        Me.fraDG.SuspendLayout
        Me.fraCheckSum.SuspendLayout
        Me.fraContC.SuspendLayout
        Me.tbgIO.SuspendLayout
        Me.fraAO.SuspendLayout
        Me.TabAO.SuspendLayout
        Me.TabAObyte0.SuspendLayout
        Me.TabAObyte1.SuspendLayout
        Me.fraCM.SuspendLayout
        CType(Me.nupdnWT,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraCI.SuspendLayout
        Me.fraIA.SuspendLayout
        CType(Me.nupdnFM,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnFE,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnEA,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCW,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnSP,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnID,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnSD,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnDD,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnCM,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabConfigIO.SuspendLayout
        Me.tpgInputs.SuspendLayout
        Me.tpgOutputs.SuspendLayout
        Me.tbgMotion.SuspendLayout
        Me.TabMotion.SuspendLayout
        Me.tpgMotion1.SuspendLayout
        Me.fraHCDT.SuspendLayout
        CType(Me.nupdnMT,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnHT,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraDE.SuspendLayout
        Me.fraRCHC.SuspendLayout
        CType(Me.nupdnMSEL,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnHC,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnRC,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tpgMotion2.SuspendLayout
        Me.fraAccDecl.SuspendLayout
        Me.fraMotionFlags.SuspendLayout
        Me.fraVEL.SuspendLayout
        CType(Me.nupdnVM,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnVI,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnD,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnA,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tpgMotion3.SuspendLayout
        Me.fraAI.SuspendLayout
        Me.fraAnaCts.SuspendLayout
        CType(Me.nupdnAF,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnAA,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnAC,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nupdnAD,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraAM.SuspendLayout
        Me.tbgDeviceID.SuspendLayout
        Me.fraRestore.SuspendLayout
        Me.fraDevID.SuspendLayout
        Me.fraPW.SuspendLayout
        Me.tbgFactory.SuspendLayout
        Me.fraConfig1.SuspendLayout
        CType(Me.nupdnFX,System.ComponentModel.ISupportInitialize).BeginInit
        Me.fraPWMft.SuspendLayout
        Me.fraENCft.SuspendLayout
        Me.fraSNft.SuspendLayout
        Me.fraPNft.SuspendLayout
        Me.fraOptionSet.SuspendLayout
        Me.fraDevIDb.SuspendLayout
        Me.fraError.SuspendLayout
        Me.fraAppSelect.SuspendLayout
        CType(Me.nupdnApp,System.ComponentModel.ISupportInitialize).BeginInit
        Me.StatusStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mnuEdit, Me.ViewToolStripMenuItem, Me.mnuUpgrade, Me.mnuUtilities, Me.HelpToolStripMenuItem, Me.mnuFactory})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSettingsOpen, Me.mnuSaveSettings, Me.ToolStripSeparator1, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuSettingsOpen
        '
        Me.mnuSettingsOpen.Name = "mnuSettingsOpen"
        Me.mnuSettingsOpen.Size = New System.Drawing.Size(141, 22)
        Me.mnuSettingsOpen.Text = "Load Settings"
        '
        'mnuSaveSettings
        '
        Me.mnuSaveSettings.Name = "mnuSaveSettings"
        Me.mnuSaveSettings.Size = New System.Drawing.Size(141, 22)
        Me.mnuSaveSettings.Text = "Save Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(141, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHartBeatEnb, Me.mnuSVdisable, Me.mnuRCLdisable, Me.ToolStripSeparator2, Me.mnuBaudSet})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(36, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuHartBeatEnb
        '
        Me.mnuHartBeatEnb.Name = "mnuHartBeatEnb"
        Me.mnuHartBeatEnb.Size = New System.Drawing.Size(179, 22)
        Me.mnuHartBeatEnb.Text = "Heart Beat"
        '
        'mnuSVdisable
        '
        Me.mnuSVdisable.CheckOnClick = true
        Me.mnuSVdisable.Name = "mnuSVdisable"
        Me.mnuSVdisable.Size = New System.Drawing.Size(179, 22)
        Me.mnuSVdisable.Text = "Disable Save on 'Set'"
        '
        'mnuRCLdisable
        '
        Me.mnuRCLdisable.Checked = true
        Me.mnuRCLdisable.CheckOnClick = true
        Me.mnuRCLdisable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuRCLdisable.Name = "mnuRCLdisable"
        Me.mnuRCLdisable.Size = New System.Drawing.Size(179, 22)
        Me.mnuRCLdisable.Text = "Disable Recall on 'Set'"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'mnuBaudSet
        '
        Me.mnuBaudSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaud4800, Me.mnuBaud9600, Me.mnuBaud19200, Me.mnuBaud38400, Me.mnuBaud115200})
        Me.mnuBaudSet.Name = "mnuBaudSet"
        Me.mnuBaudSet.Size = New System.Drawing.Size(179, 22)
        Me.mnuBaudSet.Text = "Select Baud:"
        '
        'mnuBaud4800
        '
        Me.mnuBaud4800.Name = "mnuBaud4800"
        Me.mnuBaud4800.Size = New System.Drawing.Size(112, 22)
        Me.mnuBaud4800.Tag = "4800"
        Me.mnuBaud4800.Text = "4800"
        '
        'mnuBaud9600
        '
        Me.mnuBaud9600.Name = "mnuBaud9600"
        Me.mnuBaud9600.Size = New System.Drawing.Size(112, 22)
        Me.mnuBaud9600.Tag = "9600"
        Me.mnuBaud9600.Text = "9600"
        '
        'mnuBaud19200
        '
        Me.mnuBaud19200.Name = "mnuBaud19200"
        Me.mnuBaud19200.Size = New System.Drawing.Size(112, 22)
        Me.mnuBaud19200.Tag = "19200"
        Me.mnuBaud19200.Text = "19,200"
        '
        'mnuBaud38400
        '
        Me.mnuBaud38400.Name = "mnuBaud38400"
        Me.mnuBaud38400.Size = New System.Drawing.Size(112, 22)
        Me.mnuBaud38400.Tag = "38400"
        Me.mnuBaud38400.Text = "38,400"
        '
        'mnuBaud115200
        '
        Me.mnuBaud115200.Name = "mnuBaud115200"
        Me.mnuBaud115200.Size = New System.Drawing.Size(112, 22)
        Me.mnuBaud115200.Tag = "115200"
        Me.mnuBaud115200.Text = "115,200"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFaultFrame, Me.ToolTipsToolStripMenuItem, Me.mnuReMap})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'mnuFaultFrame
        '
        Me.mnuFaultFrame.CheckOnClick = true
        Me.mnuFaultFrame.Name = "mnuFaultFrame"
        Me.mnuFaultFrame.Size = New System.Drawing.Size(178, 22)
        Me.mnuFaultFrame.Text = "Fault Frame"
        '
        'ToolTipsToolStripMenuItem
        '
        Me.ToolTipsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolOff, Me.mnuToolOn, Me.mnuToolBalloonType})
        Me.ToolTipsToolStripMenuItem.Name = "ToolTipsToolStripMenuItem"
        Me.ToolTipsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ToolTipsToolStripMenuItem.Text = "Tool tips"
        '
        'mnuToolOff
        '
        Me.mnuToolOff.CheckOnClick = true
        Me.mnuToolOff.Name = "mnuToolOff"
        Me.mnuToolOff.Size = New System.Drawing.Size(133, 22)
        Me.mnuToolOff.Text = "Off"
        '
        'mnuToolOn
        '
        Me.mnuToolOn.Checked = true
        Me.mnuToolOn.CheckOnClick = true
        Me.mnuToolOn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuToolOn.Name = "mnuToolOn"
        Me.mnuToolOn.Size = New System.Drawing.Size(133, 22)
        Me.mnuToolOn.Text = "On"
        '
        'mnuToolBalloonType
        '
        Me.mnuToolBalloonType.CheckOnClick = true
        Me.mnuToolBalloonType.Name = "mnuToolBalloonType"
        Me.mnuToolBalloonType.Size = New System.Drawing.Size(133, 22)
        Me.mnuToolBalloonType.Text = "Balloon type"
        '
        'mnuReMap
        '
        Me.mnuReMap.Name = "mnuReMap"
        Me.mnuReMap.Size = New System.Drawing.Size(178, 22)
        Me.mnuReMap.Text = "Encoder Remap Utility"
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(102, 20)
        Me.mnuUpgrade.Tag = "19200"
        Me.mnuUpgrade.Text = "Update Firmware"
        '
        'mnuUtilities
        '
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMotionControlInterface, Me.mnuEthernInterface, Me.mnuCANopenInterface})
        Me.mnuUtilities.Name = "mnuUtilities"
        Me.mnuUtilities.Size = New System.Drawing.Size(52, 20)
        Me.mnuUtilities.Text = "Utilities"
        '
        'mnuMotionControlInterface
        '
        Me.mnuMotionControlInterface.Enabled = false
        Me.mnuMotionControlInterface.Name = "mnuMotionControlInterface"
        Me.mnuMotionControlInterface.Size = New System.Drawing.Size(193, 22)
        Me.mnuMotionControlInterface.Text = "Motion Terminal Interface"
        '
        'mnuEthernInterface
        '
        Me.mnuEthernInterface.Enabled = false
        Me.mnuEthernInterface.Name = "mnuEthernInterface"
        Me.mnuEthernInterface.Size = New System.Drawing.Size(193, 22)
        Me.mnuEthernInterface.Text = "Ethernet Interface"
        '
        'mnuCANopenInterface
        '
        Me.mnuCANopenInterface.Enabled = false
        Me.mnuCANopenInterface.Name = "mnuCANopenInterface"
        Me.mnuCANopenInterface.Size = New System.Drawing.Size(193, 22)
        Me.mnuCANopenInterface.Text = "CANopen Interface"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuOnlineManual})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(141, 22)
        Me.mnuAbout.Text = "&About"
        '
        'mnuOnlineManual
        '
        Me.mnuOnlineManual.Name = "mnuOnlineManual"
        Me.mnuOnlineManual.Size = New System.Drawing.Size(141, 22)
        Me.mnuOnlineManual.Text = "Online Manual"
        '
        'mnuFactory
        '
        Me.mnuFactory.Name = "mnuFactory"
        Me.mnuFactory.Size = New System.Drawing.Size(56, 20)
        Me.mnuFactory.Text = "Factory"
        Me.mnuFactory.Visible = false
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbcmdOpen, Me.tbcmdSave, Me.tbcmdInfo, Me.tbcmdHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbcmdOpen
        '
        Me.tbcmdOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbcmdOpen.Image = CType(resources.GetObject("tbcmdOpen.Image"),System.Drawing.Image)
        Me.tbcmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbcmdOpen.Name = "tbcmdOpen"
        Me.tbcmdOpen.Size = New System.Drawing.Size(23, 22)
        Me.tbcmdOpen.Text = "ToolStripButton1"
        Me.tbcmdOpen.ToolTipText = "Load settings"
        '
        'tbcmdSave
        '
        Me.tbcmdSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbcmdSave.Image = CType(resources.GetObject("tbcmdSave.Image"),System.Drawing.Image)
        Me.tbcmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbcmdSave.Name = "tbcmdSave"
        Me.tbcmdSave.Size = New System.Drawing.Size(23, 22)
        Me.tbcmdSave.Text = "ToolStripButton1"
        Me.tbcmdSave.ToolTipText = "Save settings"
        '
        'tbcmdInfo
        '
        Me.tbcmdInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbcmdInfo.Image = CType(resources.GetObject("tbcmdInfo.Image"),System.Drawing.Image)
        Me.tbcmdInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbcmdInfo.Name = "tbcmdInfo"
        Me.tbcmdInfo.Size = New System.Drawing.Size(23, 22)
        Me.tbcmdInfo.Text = "ToolStripButton1"
        Me.tbcmdInfo.ToolTipText = "Info"
        '
        'tbcmdHelp
        '
        Me.tbcmdHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbcmdHelp.Image = CType(resources.GetObject("tbcmdHelp.Image"),System.Drawing.Image)
        Me.tbcmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbcmdHelp.Name = "tbcmdHelp"
        Me.tbcmdHelp.Size = New System.Drawing.Size(23, 22)
        Me.tbcmdHelp.Text = "ToolStripButton1"
        Me.tbcmdHelp.ToolTipText = "Help"
        '
        'fraMain
        '
        Me.fraMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lblSVdisabled)
        Me.fraMain.Controls.Add(Me.lblDLstatus)
        Me.fraMain.Controls.Add(Me.fraBasic)
        Me.fraMain.Controls.Add(Me.ssbProgBar)
        Me.fraMain.Controls.Add(Me.tabMain)
        Me.fraMain.Controls.Add(Me.fraDevIDb)
        Me.fraMain.Controls.Add(Me.fraError)
        Me.fraMain.Controls.Add(Me.fraAppSelect)
        Me.fraMain.Controls.Add(Me.zzzlblDebug)
        Me.fraMain.Controls.Add(Me.lblDebug)
        Me.fraMain.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.fraMain.Location = New System.Drawing.Point(0, 74)
        Me.fraMain.MaximumSize = New System.Drawing.Size(1024, 635)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(1016, 601)
        Me.fraMain.TabIndex = 2
        Me.fraMain.TabStop = false
        Me.fraMain.Text = "Ver:"
        '
        'lblSVdisabled
        '
        Me.lblSVdisabled.AutoSize = true
        Me.lblSVdisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0,Byte))
        Me.lblSVdisabled.ForeColor = System.Drawing.Color.Red
        Me.lblSVdisabled.Location = New System.Drawing.Point(888, 578)
        Me.lblSVdisabled.Name = "lblSVdisabled"
        Me.lblSVdisabled.Size = New System.Drawing.Size(119, 12)
        Me.lblSVdisabled.TabIndex = 59
        Me.lblSVdisabled.Text = "Save on 'Set' Disabled"
        Me.lblSVdisabled.Visible = false
        '
        'lblDLstatus
        '
        Me.lblDLstatus.Location = New System.Drawing.Point(500, 507)
        Me.lblDLstatus.Name = "lblDLstatus"
        Me.lblDLstatus.Size = New System.Drawing.Size(165, 26)
        Me.lblDLstatus.TabIndex = 33
        Me.lblDLstatus.Text = "Status:"
        '
        'fraBasic
        '
        Me.fraBasic.Controls.Add(Me.fraCIb)
        Me.fraBasic.Controls.Add(Me.cmdFDb)
        Me.fraBasic.Controls.Add(Me.nupdnFEb)
        Me.fraBasic.Controls.Add(Me.txtFEb)
        Me.fraBasic.Controls.Add(Me.lblFEb)
        Me.fraBasic.Controls.Add(Me.nupdnEAb)
        Me.fraBasic.Controls.Add(Me.txtEAb)
        Me.fraBasic.Controls.Add(Me.nupdnFMb)
        Me.fraBasic.Controls.Add(Me.txtFMb)
        Me.fraBasic.Controls.Add(Me.nupdnCMb)
        Me.fraBasic.Controls.Add(Me.txtCMb)
        Me.fraBasic.Controls.Add(Me.nupdnHTb)
        Me.fraBasic.Controls.Add(Me.txtHTb)
        Me.fraBasic.Controls.Add(Me.nupdnMSELb)
        Me.fraBasic.Controls.Add(Me.txtMSELb)
        Me.fraBasic.Controls.Add(Me.nupdnHCb)
        Me.fraBasic.Controls.Add(Me.txtHCb)
        Me.fraBasic.Controls.Add(Me.nupdnRCb)
        Me.fraBasic.Controls.Add(Me.txtRCb)
        Me.fraBasic.Controls.Add(Me.lblEAb)
        Me.fraBasic.Controls.Add(Me.lblFMb)
        Me.fraBasic.Controls.Add(Me.lblCMb)
        Me.fraBasic.Controls.Add(Me.lblHTb)
        Me.fraBasic.Controls.Add(Me.lblHCb)
        Me.fraBasic.Controls.Add(Me.lblRCb)
        Me.fraBasic.Controls.Add(Me.lblMSELb)
        Me.fraBasic.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0,Byte))
        Me.fraBasic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBasic.Location = New System.Drawing.Point(462, 536)
        Me.fraBasic.Name = "fraBasic"
        Me.fraBasic.Size = New System.Drawing.Size(224, 59)
        Me.fraBasic.TabIndex = 5
        Me.fraBasic.TabStop = false
        Me.fraBasic.Text = "Basic parameters"
        '
        'fraCIb
        '
        Me.fraCIb.Controls.Add(Me.chkCI1b)
        Me.fraCIb.Controls.Add(Me.chkCI2b)
        Me.fraCIb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCIb.Location = New System.Drawing.Point(269, 258)
        Me.fraCIb.Name = "fraCIb"
        Me.fraCIb.Size = New System.Drawing.Size(141, 60)
        Me.fraCIb.TabIndex = 38
        Me.fraCIb.TabStop = false
        '
        'chkCI1b
        '
        Me.chkCI1b.AccessibleName = "chkCI1b"
        Me.chkCI1b.AutoSize = true
        Me.chkCI1b.Location = New System.Drawing.Point(6, 14)
        Me.chkCI1b.Name = "chkCI1b"
        Me.chkCI1b.Size = New System.Drawing.Size(118, 19)
        Me.chkCI1b.TabIndex = 35
        Me.chkCI1b.Tag = "1"
        Me.chkCI1b.Text = "Invert direction in"
        Me.chkCI1b.UseVisualStyleBackColor = true
        '
        'chkCI2b
        '
        Me.chkCI2b.AccessibleName = "chkCI2b"
        Me.chkCI2b.AutoSize = true
        Me.chkCI2b.Location = New System.Drawing.Point(6, 35)
        Me.chkCI2b.Name = "chkCI2b"
        Me.chkCI2b.Size = New System.Drawing.Size(102, 19)
        Me.chkCI2b.TabIndex = 36
        Me.chkCI2b.Tag = "2"
        Me.chkCI2b.Text = "Invert pulse in"
        Me.chkCI2b.UseVisualStyleBackColor = true
        '
        'cmdFDb
        '
        Me.cmdFDb.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0,Byte))
        Me.cmdFDb.Location = New System.Drawing.Point(30, 282)
        Me.cmdFDb.Name = "cmdFDb"
        Me.cmdFDb.Size = New System.Drawing.Size(122, 29)
        Me.cmdFDb.TabIndex = 37
        Me.cmdFDb.Text = "Factory Defaults"
        Me.cmdFDb.UseVisualStyleBackColor = true
        '
        'nupdnFEb
        '
        Me.nupdnFEb.Location = New System.Drawing.Point(403, 233)
        Me.nupdnFEb.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnFEb.Name = "nupdnFEb"
        Me.nupdnFEb.Size = New System.Drawing.Size(18, 21)
        Me.nupdnFEb.TabIndex = 34
        Me.nupdnFEb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFEb
        '
        Me.txtFEb.BackColor = System.Drawing.SystemColors.Window
        Me.txtFEb.Location = New System.Drawing.Point(269, 233)
        Me.txtFEb.Name = "txtFEb"
        Me.txtFEb.ReadOnly = true
        Me.txtFEb.Size = New System.Drawing.Size(135, 21)
        Me.txtFEb.TabIndex = 33
        Me.txtFEb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFEb
        '
        Me.lblFEb.AutoSize = true
        Me.lblFEb.Location = New System.Drawing.Point(266, 209)
        Me.lblFEb.Name = "lblFEb"
        Me.lblFEb.Size = New System.Drawing.Size(102, 15)
        Me.lblFEb.TabIndex = 32
        Me.lblFEb.Text = "Enable input filter"
        '
        'nupdnEAb
        '
        Me.nupdnEAb.Location = New System.Drawing.Point(403, 168)
        Me.nupdnEAb.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnEAb.Name = "nupdnEAb"
        Me.nupdnEAb.Size = New System.Drawing.Size(18, 21)
        Me.nupdnEAb.TabIndex = 31
        Me.nupdnEAb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtEAb
        '
        Me.txtEAb.BackColor = System.Drawing.SystemColors.Window
        Me.txtEAb.Location = New System.Drawing.Point(269, 168)
        Me.txtEAb.Name = "txtEAb"
        Me.txtEAb.ReadOnly = true
        Me.txtEAb.Size = New System.Drawing.Size(135, 21)
        Me.txtEAb.TabIndex = 30
        Me.txtEAb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnFMb
        '
        Me.nupdnFMb.Location = New System.Drawing.Point(403, 108)
        Me.nupdnFMb.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nupdnFMb.Name = "nupdnFMb"
        Me.nupdnFMb.Size = New System.Drawing.Size(18, 21)
        Me.nupdnFMb.TabIndex = 29
        Me.nupdnFMb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFMb
        '
        Me.txtFMb.BackColor = System.Drawing.SystemColors.Window
        Me.txtFMb.Location = New System.Drawing.Point(269, 108)
        Me.txtFMb.Name = "txtFMb"
        Me.txtFMb.ReadOnly = true
        Me.txtFMb.Size = New System.Drawing.Size(135, 21)
        Me.txtFMb.TabIndex = 28
        '
        'nupdnCMb
        '
        Me.nupdnCMb.Location = New System.Drawing.Point(403, 49)
        Me.nupdnCMb.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnCMb.Name = "nupdnCMb"
        Me.nupdnCMb.Size = New System.Drawing.Size(18, 21)
        Me.nupdnCMb.TabIndex = 27
        Me.nupdnCMb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCMb
        '
        Me.txtCMb.BackColor = System.Drawing.SystemColors.Window
        Me.txtCMb.Location = New System.Drawing.Point(269, 49)
        Me.txtCMb.Name = "txtCMb"
        Me.txtCMb.ReadOnly = true
        Me.txtCMb.Size = New System.Drawing.Size(135, 21)
        Me.txtCMb.TabIndex = 26
        Me.txtCMb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnHTb
        '
        Me.nupdnHTb.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnHTb.Location = New System.Drawing.Point(106, 233)
        Me.nupdnHTb.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnHTb.Name = "nupdnHTb"
        Me.nupdnHTb.Size = New System.Drawing.Size(19, 21)
        Me.nupdnHTb.TabIndex = 25
        Me.nupdnHTb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtHTb
        '
        Me.txtHTb.BackColor = System.Drawing.SystemColors.Window
        Me.txtHTb.Location = New System.Drawing.Point(30, 233)
        Me.txtHTb.Name = "txtHTb"
        Me.txtHTb.ReadOnly = true
        Me.txtHTb.Size = New System.Drawing.Size(79, 21)
        Me.txtHTb.TabIndex = 24
        Me.txtHTb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnMSELb
        '
        Me.nupdnMSELb.Location = New System.Drawing.Point(79, 50)
        Me.nupdnMSELb.Maximum = New Decimal(New Integer() {19, 0, 0, 0})
        Me.nupdnMSELb.Name = "nupdnMSELb"
        Me.nupdnMSELb.Size = New System.Drawing.Size(16, 21)
        Me.nupdnMSELb.TabIndex = 23
        Me.nupdnMSELb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMSELb
        '
        Me.txtMSELb.BackColor = System.Drawing.SystemColors.Window
        Me.txtMSELb.Location = New System.Drawing.Point(30, 50)
        Me.txtMSELb.Name = "txtMSELb"
        Me.txtMSELb.ReadOnly = true
        Me.txtMSELb.Size = New System.Drawing.Size(50, 21)
        Me.txtMSELb.TabIndex = 22
        Me.txtMSELb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupdnHCb
        '
        Me.nupdnHCb.Location = New System.Drawing.Point(79, 169)
        Me.nupdnHCb.Name = "nupdnHCb"
        Me.nupdnHCb.Size = New System.Drawing.Size(16, 21)
        Me.nupdnHCb.TabIndex = 21
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
