Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtConnectBox = New System.Windows.Forms.TextBox
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabManMDbus = New System.Windows.Forms.TabPage
        Me.fraRecvm = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRcvData = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtRcvFnc = New System.Windows.Forms.TextBox
        Me.cmdSend1 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPDU_09 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtPDU_08 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPDU_07 = New System.Windows.Forms.TextBox
        Me.txtPDU_06 = New System.Windows.Forms.TextBox
        Me.txtPDU_05 = New System.Windows.Forms.TextBox
        Me.txtPDU_04 = New System.Windows.Forms.TextBox
        Me.txtPDU_03 = New System.Windows.Forms.TextBox
        Me.txtPDU_02 = New System.Windows.Forms.TextBox
        Me.txtPDU_01 = New System.Windows.Forms.TextBox
        Me.txtPDU_00 = New System.Windows.Forms.TextBox
        Me.txtMBAP3 = New System.Windows.Forms.TextBox
        Me.txtMBAP2 = New System.Windows.Forms.TextBox
        Me.txtMBAP1 = New System.Windows.Forms.TextBox
        Me.txtMBAP0 = New System.Windows.Forms.TextBox
        Me.tabSEM = New System.Windows.Forms.TabPage
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.cmdClearText = New System.Windows.Forms.Button
        Me.cmdBaud512 = New System.Windows.Forms.Button
        Me.zzzDebug = New System.Windows.Forms.Button
        Me.cmdBaud96 = New System.Windows.Forms.Button
        Me.cmdBaud11 = New System.Windows.Forms.Button
        Me.cmdBaud19 = New System.Windows.Forms.Button
        Me.cmdReadBaud = New System.Windows.Forms.Button
        Me.chkLocalEcho = New System.Windows.Forms.CheckBox
        Me.rtxtComWin = New System.Windows.Forms.RichTextBox
        Me.txtLineCmd = New System.Windows.Forms.TextBox
        Me.tabMODBUS = New System.Windows.Forms.TabPage
        Me.tabMDbus = New System.Windows.Forms.TabControl
        Me.tabDVID = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdFC_2B = New System.Windows.Forms.Button
        Me.lblOds_06 = New System.Windows.Forms.Label
        Me.lblOid_06 = New System.Windows.Forms.Label
        Me.lblOds_05 = New System.Windows.Forms.Label
        Me.lblOds_04 = New System.Windows.Forms.Label
        Me.lblOds_03 = New System.Windows.Forms.Label
        Me.lblOds_02 = New System.Windows.Forms.Label
        Me.lblOds_01 = New System.Windows.Forms.Label
        Me.lblOds_00 = New System.Windows.Forms.Label
        Me.lblOid_05 = New System.Windows.Forms.Label
        Me.lblOid_04 = New System.Windows.Forms.Label
        Me.lblOid_03 = New System.Windows.Forms.Label
        Me.lblOid_02 = New System.Windows.Forms.Label
        Me.lblOid_01 = New System.Windows.Forms.Label
        Me.lblOid_00 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tabMotion = New System.Windows.Forms.TabPage
        Me.txtMotTransID = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdWriteER = New System.Windows.Forms.Button
        Me.cmdReadER = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtER = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmdReadV = New System.Windows.Forms.Button
        Me.txtV = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmdReadP = New System.Windows.Forms.Button
        Me.txtP = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmdReadMV = New System.Windows.Forms.Button
        Me.txtMV = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmdWriteSL = New System.Windows.Forms.Button
        Me.txtSL = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmdWriteMR = New System.Windows.Forms.Button
        Me.txtMR = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmdWriteMA = New System.Windows.Forms.Button
        Me.txtMA = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmdWriteVM = New System.Windows.Forms.Button
        Me.cmdReadVM = New System.Windows.Forms.Button
        Me.txtVM = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdWriteVI = New System.Windows.Forms.Button
        Me.cmdReadVI = New System.Windows.Forms.Button
        Me.txtVI = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmdWriteD = New System.Windows.Forms.Button
        Me.cmdReadD = New System.Windows.Forms.Button
        Me.txtDECL = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmdWriteA = New System.Windows.Forms.Button
        Me.cmdReadA = New System.Windows.Forms.Button
        Me.txtACCL = New System.Windows.Forms.TextBox
        Me.tabIO = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.fraModel = New System.Windows.Forms.GroupBox
        Me.radMDrvAll = New System.Windows.Forms.RadioButton
        Me.radLEX17 = New System.Windows.Forms.RadioButton
        Me.radLEX23 = New System.Windows.Forms.RadioButton
        Me.chkIN4 = New System.Windows.Forms.CheckBox
        Me.chkIN3 = New System.Windows.Forms.CheckBox
        Me.chkIN2 = New System.Windows.Forms.CheckBox
        Me.chkIN1 = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.radOut4 = New System.Windows.Forms.RadioButton
        Me.radOut3 = New System.Windows.Forms.RadioButton
        Me.radOut2 = New System.Windows.Forms.RadioButton
        Me.radOut1 = New System.Windows.Forms.RadioButton
        Me.fraWC1 = New System.Windows.Forms.GroupBox
        Me.radCoff = New System.Windows.Forms.RadioButton
        Me.radCact = New System.Windows.Forms.RadioButton
        Me.chkC4 = New System.Windows.Forms.CheckBox
        Me.chkC3 = New System.Windows.Forms.CheckBox
        Me.chkC2 = New System.Windows.Forms.CheckBox
        Me.cmdWriteCoil = New System.Windows.Forms.Button
        Me.chkC1 = New System.Windows.Forms.CheckBox
        Me.cmdDiscInputs = New System.Windows.Forms.Button
        Me.txtIN = New System.Windows.Forms.TextBox
        Me.txtReadCoils = New System.Windows.Forms.TextBox
        Me.cmdReadCoils = New System.Windows.Forms.Button
        Me.txtIOTransID = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.tabConfig = New System.Windows.Forms.TabPage
        Me.cmdDispose_CS = New System.Windows.Forms.Button
        Me.cmd_Bind_CS = New System.Windows.Forms.Button
        Me.btnRstDrive = New System.Windows.Forms.Button
        Me.fraCC700 = New System.Windows.Forms.GroupBox
        Me.lblCloseGatewayVisb = New System.Windows.Forms.Label
        Me.lblGateway = New System.Windows.Forms.Label
        Me.cmdBDsync = New System.Windows.Forms.Button
        Me.fraEthVER = New System.Windows.Forms.GroupBox
        Me.txtSNreq = New System.Windows.Forms.TextBox
        Me.lblStackErr = New System.Windows.Forms.Label
        Me.cmdReadAppVer = New System.Windows.Forms.Button
        Me.txtAppVer = New System.Windows.Forms.TextBox
        Me.fraTftpdFile = New System.Windows.Forms.GroupBox
        Me.cmdTftpImageName = New System.Windows.Forms.Button
        Me.cmdTfFileNMread = New System.Windows.Forms.Button
        Me.cmdTfFileNMwrite = New System.Windows.Forms.Button
        Me.txtTfFileName = New System.Windows.Forms.TextBox
        Me.fraTftpd = New System.Windows.Forms.GroupBox
        Me.cmdLocalIP = New System.Windows.Forms.Button
        Me.cmdTFaddyread = New System.Windows.Forms.Button
        Me.cmdTFaddywrite = New System.Windows.Forms.Button
        Me.txtTFaddy0 = New System.Windows.Forms.TextBox
        Me.txtTFaddy1 = New System.Windows.Forms.TextBox
        Me.txtTFaddy2 = New System.Windows.Forms.TextBox
        Me.txtTFaddy3 = New System.Windows.Forms.TextBox
        Me.fraBroadcast = New System.Windows.Forms.GroupBox
        Me.lblBroadcastLabel = New System.Windows.Forms.Label
        Me.txtBroadcastAddy = New System.Windows.Forms.TextBox
        Me.cmdClearBroadcast = New System.Windows.Forms.Button
        Me.txtBroadcast = New System.Windows.Forms.TextBox
        Me.cmdUDP_Brdcst = New System.Windows.Forms.Button
        Me.fraIPaddy = New System.Windows.Forms.GroupBox
        Me.cmdPNIO_dn_help = New System.Windows.Forms.Button
        Me.lblPNIOdn = New System.Windows.Forms.Label
        Me.txtPNIOdn = New System.Windows.Forms.TextBox
        Me.cmdProfiDn = New System.Windows.Forms.Button
        Me.fraApp = New System.Windows.Forms.GroupBox
        Me.cmdSetApp = New System.Windows.Forms.Button
        Me.cboApp = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cmdGatwayWrite = New System.Windows.Forms.Button
        Me.txtGateWY0 = New System.Windows.Forms.TextBox
        Me.txtGateWY1 = New System.Windows.Forms.TextBox
        Me.txtGateWY2 = New System.Windows.Forms.TextBox
        Me.txtGateWY3 = New System.Windows.Forms.TextBox
        Me.cmdAltSEMportWR = New System.Windows.Forms.Button
        Me.lblSEMport = New System.Windows.Forms.Label
        Me.txtSEMaltPort = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmdSubMSKwrite = New System.Windows.Forms.Button
        Me.txtSubMsk0 = New System.Windows.Forms.TextBox
        Me.txtSubMsk1 = New System.Windows.Forms.TextBox
        Me.txtSubMsk2 = New System.Windows.Forms.TextBox
        Me.txtSubMsk3 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmdIPaddywrite = New System.Windows.Forms.Button
        Me.cmdIPaddyread = New System.Windows.Forms.Button
        Me.txtIPaddy0 = New System.Windows.Forms.TextBox
        Me.txtIPaddy1 = New System.Windows.Forms.TextBox
        Me.txtIPaddy2 = New System.Windows.Forms.TextBox
        Me.txtIPaddy3 = New System.Windows.Forms.TextBox
        Me.fraMAC = New System.Windows.Forms.GroupBox
        Me.cmdCalcCK = New System.Windows.Forms.Button
        Me.chkEIPenb = New System.Windows.Forms.CheckBox
        Me.txtSigCkSumL = New System.Windows.Forms.TextBox
        Me.txtSigCkSumH = New System.Windows.Forms.TextBox
        Me.txtSigName = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtMACaddy5 = New System.Windows.Forms.TextBox
        Me.txtMACaddy4 = New System.Windows.Forms.TextBox
        Me.txtMACaddy3 = New System.Windows.Forms.TextBox
        Me.txtMACaddy2 = New System.Windows.Forms.TextBox
        Me.txtMACaddy1 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtUnLockMAC = New System.Windows.Forms.TextBox
        Me.cmdWriteMAC = New System.Windows.Forms.Button
        Me.cmdReadMAC = New System.Windows.Forms.Button
        Me.txtMACaddy0 = New System.Windows.Forms.TextBox
        Me.tabEIP = New System.Windows.Forms.TabPage
        Me.fraEIPtggl = New System.Windows.Forms.GroupBox
        Me.cmdEIPtgglSET = New System.Windows.Forms.Button
        Me.cmdEIPtgglGET = New System.Windows.Forms.Button
        Me.cboEIP_tggl = New System.Windows.Forms.ComboBox
        Me.fraTCP_INAC_TMO = New System.Windows.Forms.GroupBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.cmdTCP_TMO_set = New System.Windows.Forms.Button
        Me.cmdTCP_TMO_get = New System.Windows.Forms.Button
        Me.cboTCP_TMO = New System.Windows.Forms.ComboBox
        Me.fraIOtest = New System.Windows.Forms.GroupBox
        Me.lblImpWR = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.cboNoImpWR = New System.Windows.Forms.ComboBox
        Me.cboIOtest = New System.Windows.Forms.ComboBox
        Me.cmdSetIOtest = New System.Windows.Forms.Button
        Me.cmdGetIOtest = New System.Windows.Forms.Button
        Me.fraAssyObj = New System.Windows.Forms.GroupBox
        Me.lblEIPwarning = New System.Windows.Forms.Label
        Me.cmdSetAsyObj = New System.Windows.Forms.Button
        Me.cmdGetAsyObj = New System.Windows.Forms.Button
        Me.fraIns112 = New System.Windows.Forms.GroupBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.cboAOins112_14 = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.cboAOins112_13 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_12 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_11 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_10 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_9 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_8 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_7 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_6 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_5 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_4 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_3 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_2 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_1 = New System.Windows.Forms.ComboBox
        Me.cboAOins112_0 = New System.Windows.Forms.ComboBox
        Me.fraIns100 = New System.Windows.Forms.GroupBox
        Me.zzzButton3 = New System.Windows.Forms.Button
        Me.zzzzDebug = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.cboAOins100_7 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_6 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_5 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_4 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_3 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_2 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_1 = New System.Windows.Forms.ComboBox
        Me.cboAOins100_0 = New System.Windows.Forms.ComboBox
        Me.tabPNIO = New System.Windows.Forms.TabPage
        Me.fraRISSslot = New System.Windows.Forms.GroupBox
        Me.cboRISS = New System.Windows.Forms.ComboBox
        Me.cmdRISSset = New System.Windows.Forms.Button
        Me.cmdRISSget = New System.Windows.Forms.Button
        Me.fraPNIOtest = New System.Windows.Forms.GroupBox
        Me.cboPNIOtest = New System.Windows.Forms.ComboBox
        Me.cmdSetPNIOtest = New System.Windows.Forms.Button
        Me.cmdGetPNIOtest = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmdPNIOdef = New System.Windows.Forms.Button
        Me.cmdPNIOset = New System.Windows.Forms.Button
        Me.cmdPNIOget = New System.Windows.Forms.Button
        Me.fraPNIOdata = New System.Windows.Forms.GroupBox
        Me.tabIOdata = New System.Windows.Forms.TabControl
        Me.tabIOouts = New System.Windows.Forms.TabPage
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtPNaddyOffset = New System.Windows.Forms.TextBox
        Me.lblO38 = New System.Windows.Forms.Label
        Me.Reg38 = New System.Windows.Forms.Label
        Me.lblO37 = New System.Windows.Forms.Label
        Me.Reg37 = New System.Windows.Forms.Label
        Me.lblO36 = New System.Windows.Forms.Label
        Me.Reg36 = New System.Windows.Forms.Label
        Me.lblO35 = New System.Windows.Forms.Label
        Me.Reg35 = New System.Windows.Forms.Label
        Me.lblO34 = New System.Windows.Forms.Label
        Me.Reg34 = New System.Windows.Forms.Label
        Me.lblO33 = New System.Windows.Forms.Label
        Me.Reg33 = New System.Windows.Forms.Label
        Me.lblO32 = New System.Windows.Forms.Label
        Me.Reg32 = New System.Windows.Forms.Label
        Me.lblO31 = New System.Windows.Forms.Label
        Me.Reg31 = New System.Windows.Forms.Label
        Me.lblO30 = New System.Windows.Forms.Label
        Me.Reg30 = New System.Windows.Forms.Label
        Me.lblO29 = New System.Windows.Forms.Label
        Me.Reg29 = New System.Windows.Forms.Label
        Me.lblO28 = New System.Windows.Forms.Label
        Me.Reg28 = New System.Windows.Forms.Label
        Me.lblO27 = New System.Windows.Forms.Label
        Me.Reg27 = New System.Windows.Forms.Label
        Me.lblO26 = New System.Windows.Forms.Label
        Me.Reg26 = New System.Windows.Forms.Label
        Me.lblO25 = New System.Windows.Forms.Label
        Me.Reg25 = New System.Windows.Forms.Label
        Me.lblO24 = New System.Windows.Forms.Label
        Me.Reg24 = New System.Windows.Forms.Label
        Me.lblO23 = New System.Windows.Forms.Label
        Me.Reg23 = New System.Windows.Forms.Label
        Me.lblO22 = New System.Windows.Forms.Label
        Me.Reg22 = New System.Windows.Forms.Label
        Me.lblO21 = New System.Windows.Forms.Label
        Me.Reg21 = New System.Windows.Forms.Label
        Me.lblO20 = New System.Windows.Forms.Label
        Me.Reg20 = New System.Windows.Forms.Label
        Me.lblO19 = New System.Windows.Forms.Label
        Me.Reg19 = New System.Windows.Forms.Label
        Me.lblO18 = New System.Windows.Forms.Label
        Me.Reg18 = New System.Windows.Forms.Label
        Me.lblO17 = New System.Windows.Forms.Label
        Me.Reg17 = New System.Windows.Forms.Label
        Me.lblO16 = New System.Windows.Forms.Label
        Me.Reg16 = New System.Windows.Forms.Label
        Me.lblO15 = New System.Windows.Forms.Label
        Me.Reg15 = New System.Windows.Forms.Label
        Me.lblO14 = New System.Windows.Forms.Label
        Me.Reg14 = New System.Windows.Forms.Label
        Me.lblO13 = New System.Windows.Forms.Label
        Me.Reg13 = New System.Windows.Forms.Label
        Me.lblO12 = New System.Windows.Forms.Label
        Me.Reg12 = New System.Windows.Forms.Label
        Me.lblO11 = New System.Windows.Forms.Label
        Me.Reg11 = New System.Windows.Forms.Label
        Me.lblO10 = New System.Windows.Forms.Label
        Me.Reg10 = New System.Windows.Forms.Label
        Me.lblO9 = New System.Windows.Forms.Label
        Me.Reg9 = New System.Windows.Forms.Label
        Me.lblO8 = New System.Windows.Forms.Label
        Me.Reg8 = New System.Windows.Forms.Label
        Me.lblO7 = New System.Windows.Forms.Label
        Me.Reg7 = New System.Windows.Forms.Label
        Me.lblO6 = New System.Windows.Forms.Label
        Me.Reg6 = New System.Windows.Forms.Label
        Me.lblO5 = New System.Windows.Forms.Label
        Me.Reg5 = New System.Windows.Forms.Label
        Me.lblO4 = New System.Windows.Forms.Label
        Me.Reg4 = New System.Windows.Forms.Label
        Me.lblO3 = New System.Windows.Forms.Label
        Me.Reg3 = New System.Windows.Forms.Label
        Me.lblO2 = New System.Windows.Forms.Label
        Me.Reg2 = New System.Windows.Forms.Label
        Me.lblO1 = New System.Windows.Forms.Label
        Me.Reg1 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdAddMnem = New System.Windows.Forms.Button
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.cboPNmnem = New System.Windows.Forms.ComboBox
        Me.cboPNoutReg = New System.Windows.Forms.ComboBox
        Me.tabIOins = New System.Windows.Forms.TabPage
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtPNaddyOffsetIns = New System.Windows.Forms.TextBox
        Me.lblI34 = New System.Windows.Forms.Label
        Me.Reg72 = New System.Windows.Forms.Label
        Me.lblI33 = New System.Windows.Forms.Label
        Me.Reg71 = New System.Windows.Forms.Label
        Me.lblI32 = New System.Windows.Forms.Label
        Me.Reg70 = New System.Windows.Forms.Label
        Me.lblI31 = New System.Windows.Forms.Label
        Me.Reg69 = New System.Windows.Forms.Label
        Me.lblI30 = New System.Windows.Forms.Label
        Me.Reg68 = New System.Windows.Forms.Label
        Me.lblI29 = New System.Windows.Forms.Label
        Me.Reg67 = New System.Windows.Forms.Label
        Me.lblI28 = New System.Windows.Forms.Label
        Me.Reg66 = New System.Windows.Forms.Label
        Me.lblI27 = New System.Windows.Forms.Label
        Me.Reg65 = New System.Windows.Forms.Label
        Me.lblI26 = New System.Windows.Forms.Label
        Me.Reg64 = New System.Windows.Forms.Label
        Me.lblI25 = New System.Windows.Forms.Label
        Me.Reg63 = New System.Windows.Forms.Label
        Me.lblI24 = New System.Windows.Forms.Label
        Me.Reg62 = New System.Windows.Forms.Label
        Me.lblI23 = New System.Windows.Forms.Label
        Me.Reg61 = New System.Windows.Forms.Label
        Me.lblI22 = New System.Windows.Forms.Label
        Me.Reg60 = New System.Windows.Forms.Label
        Me.lblI21 = New System.Windows.Forms.Label
        Me.Reg59 = New System.Windows.Forms.Label
        Me.lblI20 = New System.Windows.Forms.Label
        Me.Reg58 = New System.Windows.Forms.Label
        Me.lblI19 = New System.Windows.Forms.Label
        Me.Reg57 = New System.Windows.Forms.Label
        Me.lblI18 = New System.Windows.Forms.Label
        Me.Reg56 = New System.Windows.Forms.Label
        Me.lblI17 = New System.Windows.Forms.Label
        Me.Reg55 = New System.Windows.Forms.Label
        Me.lblI16 = New System.Windows.Forms.Label
        Me.Reg54 = New System.Windows.Forms.Label
        Me.lblI15 = New System.Windows.Forms.Label
        Me.Reg53 = New System.Windows.Forms.Label
        Me.lblI14 = New System.Windows.Forms.Label
        Me.Reg52 = New System.Windows.Forms.Label
        Me.lblI13 = New System.Windows.Forms.Label
        Me.Reg51 = New System.Windows.Forms.Label
        Me.lblI12 = New System.Windows.Forms.Label
        Me.Reg50 = New System.Windows.Forms.Label
        Me.lblI11 = New System.Windows.Forms.Label
        Me.Reg49 = New System.Windows.Forms.Label
        Me.lblI10 = New System.Windows.Forms.Label
        Me.Reg48 = New System.Windows.Forms.Label
        Me.lblI9 = New System.Windows.Forms.Label
        Me.Reg47 = New System.Windows.Forms.Label
        Me.lblI8 = New System.Windows.Forms.Label
        Me.Reg46 = New System.Windows.Forms.Label
        Me.lblI7 = New System.Windows.Forms.Label
        Me.Reg45 = New System.Windows.Forms.Label
        Me.lblI6 = New System.Windows.Forms.Label
        Me.Reg44 = New System.Windows.Forms.Label
        Me.lblI5 = New System.Windows.Forms.Label
        Me.Reg43 = New System.Windows.Forms.Label
        Me.lblI4 = New System.Windows.Forms.Label
        Me.Reg42 = New System.Windows.Forms.Label
        Me.lblI3 = New System.Windows.Forms.Label
        Me.Reg41 = New System.Windows.Forms.Label
        Me.lblI2 = New System.Windows.Forms.Label
        Me.Reg40 = New System.Windows.Forms.Label
        Me.lblI1 = New System.Windows.Forms.Label
        Me.Reg39 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmdAddMnem2 = New System.Windows.Forms.Button
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label183 = New System.Windows.Forms.Label
        Me.cboPNmnem2 = New System.Windows.Forms.ComboBox
        Me.cboPNoutReg2 = New System.Windows.Forms.ComboBox
        Me.tabDevTest = New System.Windows.Forms.TabPage
        Me.zzzIsConnected = New System.Windows.Forms.Button
        Me.cmdTestAES = New System.Windows.Forms.Button
        Me.cmdSalt = New System.Windows.Forms.Button
        Me.zzzMultiPack = New System.Windows.Forms.Button
        Me.cmdBroadcastBurst = New System.Windows.Forms.Button
        Me.chkBurstRpt = New System.Windows.Forms.CheckBox
        Me.cmdMultiCst = New System.Windows.Forms.Button
        Me.cmdRxUpgrade = New System.Windows.Forms.Button
        Me.chkTestC2 = New System.Windows.Forms.CheckBox
        Me.zzzzBtnC2 = New System.Windows.Forms.Button
        Me.chkclrkPSonMax = New System.Windows.Forms.CheckBox
        Me.txtClrk2 = New System.Windows.Forms.TextBox
        Me.txtClrk1 = New System.Windows.Forms.TextBox
        Me.chkClark = New System.Windows.Forms.CheckBox
        Me.zzzcmdClark = New System.Windows.Forms.Button
        Me.chkDontProc = New System.Windows.Forms.CheckBox
        Me.zzzDebugLoopPK = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblMaxTime = New System.Windows.Forms.Label
        Me.chkERpause = New System.Windows.Forms.CheckBox
        Me.chkAbort = New System.Windows.Forms.CheckBox
        Me.lblDebugTime = New System.Windows.Forms.Label
        Me.chkRun = New System.Windows.Forms.CheckBox
        Me.txtLoopCnt = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtTest = New System.Windows.Forms.TextBox
        Me.cmdTest = New System.Windows.Forms.Button
        Me.tabHW = New System.Windows.Forms.TabPage
        Me.cmdHWget = New System.Windows.Forms.Button
        Me.fraHWstatus = New System.Windows.Forms.GroupBox
        Me.rtxtStat = New System.Windows.Forms.RichTextBox
        Me.fraHWoutputs = New System.Windows.Forms.GroupBox
        Me.cmdHWoutSet = New System.Windows.Forms.Button
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.cboHWoutActv = New System.Windows.Forms.ComboBox
        Me.cboHWoutFunc = New System.Windows.Forms.ComboBox
        Me.cboHWoutpNo = New System.Windows.Forms.ComboBox
        Me.fraHWinputs = New System.Windows.Forms.GroupBox
        Me.cmdHWinpSet = New System.Windows.Forms.Button
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.cboInpActv = New System.Windows.Forms.ComboBox
        Me.cboHWinpFunc = New System.Windows.Forms.ComboBox
        Me.cboHWinpNo = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nupdnPort = New System.Windows.Forms.NumericUpDown
        Me.cboIPAddy = New System.Windows.Forms.ComboBox
        Me.radProtoUDP = New System.Windows.Forms.RadioButton
        Me.radProtoTCP = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.tDelay = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadUserPgmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpgradeMCodeFirmwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveUsrDataTypMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSettingsSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettingsOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEIPPNIOLegacyMode = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFont_UPoint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFontUPixel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCryptoDisable = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PacketWatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGatewatSyncVisb = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTFTPserver = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnableBroadcast = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLMDremap = New System.Windows.Forms.ToolStripMenuItem
        Me.Profinet32bitIOCustomCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilitiesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPulseAndDirectionInterfaceMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMotionControlInterfaceMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCANopenInterfaceMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ofdOpenApp = New System.Windows.Forms.OpenFileDialog
        Me.ofdOpenTftpdFileName = New System.Windows.Forms.OpenFileDialog
        Me.ofdOpenTftpdServer = New System.Windows.Forms.OpenFileDialog
        Me.sfdSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.fraNIC = New System.Windows.Forms.GroupBox
        Me.lblNICdesc = New System.Windows.Forms.Label
        Me.cmdSelectNIC = New System.Windows.Forms.Button
        Me.cmdRefNICs = New System.Windows.Forms.Button
        Me.cboNICs = New System.Windows.Forms.ComboBox
        Me.ofdOpenUpgrade = New System.Windows.Forms.OpenFileDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.tabMain.SuspendLayout()
        Me.tabManMDbus.SuspendLayout()
        Me.fraRecvm.SuspendLayout()
        Me.tabSEM.SuspendLayout()
        Me.tabMODBUS.SuspendLayout()
        Me.tabMDbus.SuspendLayout()
        Me.tabDVID.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabMotion.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabIO.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.fraModel.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.fraWC1.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.fraCC700.SuspendLayout()
        Me.fraEthVER.SuspendLayout()
        Me.fraTftpdFile.SuspendLayout()
        Me.fraTftpd.SuspendLayout()
        Me.fraBroadcast.SuspendLayout()
        Me.fraIPaddy.SuspendLayout()
        Me.fraApp.SuspendLayout()
        Me.fraMAC.SuspendLayout()
        Me.tabEIP.SuspendLayout()
        Me.fraEIPtggl.SuspendLayout()
        Me.fraTCP_INAC_TMO.SuspendLayout()
        Me.fraIOtest.SuspendLayout()
        Me.fraAssyObj.SuspendLayout()
        Me.fraIns112.SuspendLayout()
        Me.fraIns100.SuspendLayout()
        Me.tabPNIO.SuspendLayout()
        Me.fraRISSslot.SuspendLayout()
        Me.fraPNIOtest.SuspendLayout()
        Me.fraPNIOdata.SuspendLayout()
        Me.tabIOdata.SuspendLayout()
        Me.tabIOouts.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabIOins.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tabDevTest.SuspendLayout()
        Me.tabHW.SuspendLayout()
        Me.fraHWstatus.SuspendLayout()
        Me.fraHWoutputs.SuspendLayout()
        Me.fraHWinputs.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupdnPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.fraNIC.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtConnectBox
        '
        Me.txtConnectBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnectBox.Location = New System.Drawing.Point(140, 645)
        Me.txtConnectBox.Name = "txtConnectBox"
        Me.txtConnectBox.ReadOnly = True
        Me.txtConnectBox.Size = New System.Drawing.Size(431, 21)
        Me.txtConnectBox.TabIndex = 8
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabManMDbus)
        Me.tabMain.Controls.Add(Me.tabSEM)
        Me.tabMain.Controls.Add(Me.tabMODBUS)
        Me.tabMain.Controls.Add(Me.tabConfig)
        Me.tabMain.Controls.Add(Me.tabEIP)
        Me.tabMain.Controls.Add(Me.tabPNIO)
        Me.tabMain.Controls.Add(Me.tabDevTest)
        Me.tabMain.Controls.Add(Me.tabHW)
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(46, 112)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(651, 527)
        Me.tabMain.TabIndex = 9
        '
        'tabManMDbus
        '
        Me.tabManMDbus.Controls.Add(Me.fraRecvm)
        Me.tabManMDbus.Controls.Add(Me.cmdSend1)
        Me.tabManMDbus.Controls.Add(Me.Label14)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_09)
        Me.tabManMDbus.Controls.Add(Me.Label13)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_08)
        Me.tabManMDbus.Controls.Add(Me.Label12)
        Me.tabManMDbus.Controls.Add(Me.Label11)
        Me.tabManMDbus.Controls.Add(Me.Label10)
        Me.tabManMDbus.Controls.Add(Me.Label9)
        Me.tabManMDbus.Controls.Add(Me.Label8)
        Me.tabManMDbus.Controls.Add(Me.Label7)
        Me.tabManMDbus.Controls.Add(Me.Label6)
        Me.tabManMDbus.Controls.Add(Me.Label5)
        Me.tabManMDbus.Controls.Add(Me.Label4)
        Me.tabManMDbus.Controls.Add(Me.Label3)
        Me.tabManMDbus.Controls.Add(Me.Label2)
        Me.tabManMDbus.Controls.Add(Me.Label1)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_07)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_06)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_05)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_04)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_03)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_02)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_01)
        Me.tabManMDbus.Controls.Add(Me.txtPDU_00)
        Me.tabManMDbus.Controls.Add(Me.txtMBAP3)
        Me.tabManMDbus.Controls.Add(Me.txtMBAP2)
        Me.tabManMDbus.Controls.Add(Me.txtMBAP1)
        Me.tabManMDbus.Controls.Add(Me.txtMBAP0)
        Me.tabManMDbus.Location = New System.Drawing.Point(4, 18)
        Me.tabManMDbus.Name = "tabManMDbus"
        Me.tabManMDbus.Padding = New System.Windows.Forms.Padding(3)
        Me.tabManMDbus.Size = New System.Drawing.Size(643, 505)
        Me.tabManMDbus.TabIndex = 0
        Me.tabManMDbus.Text = "Manual"
        Me.tabManMDbus.UseVisualStyleBackColor = True
        '
        'fraRecvm
        '
        Me.fraRecvm.Controls.Add(Me.Label18)
        Me.fraRecvm.Controls.Add(Me.txtRcvData)
        Me.fraRecvm.Controls.Add(Me.Label17)
        Me.fraRecvm.Controls.Add(Me.txtRcvFnc)
        Me.fraRecvm.Location = New System.Drawing.Point(202, 153)
        Me.fraRecvm.Name = "fraRecvm"
        Me.fraRecvm.Size = New System.Drawing.Size(413, 253)
        Me.fraRecvm.TabIndex = 29
        Me.fraRecvm.TabStop = False
        Me.fraRecvm.Text = "Receive"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 12)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Data:"
        '
        'txtRcvData
        '
        Me.txtRcvData.Location = New System.Drawing.Point(23, 60)
        Me.txtRcvData.Multiline = True
        Me.txtRcvData.Name = "txtRcvData"
        Me.txtRcvData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRcvData.Size = New System.Drawing.Size(371, 169)
        Me.txtRcvData.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Func. / Error Code"
        '
        'txtRcvFnc
        '
        Me.txtRcvFnc.Location = New System.Drawing.Point(124, 22)
        Me.txtRcvFnc.Name = "txtRcvFnc"
        Me.txtRcvFnc.Size = New System.Drawing.Size(54, 17)
        Me.txtRcvFnc.TabIndex = 0
        '
        'cmdSend1
        '
        Me.cmdSend1.Location = New System.Drawing.Point(574, 431)
        Me.cmdSend1.Name = "cmdSend1"
        Me.cmdSend1.Size = New System.Drawing.Size(46, 20)
        Me.cmdSend1.TabIndex = 28
        Me.cmdSend1.Text = "Send"
        Me.cmdSend1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(82, 387)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "PDU byte 0x09"
        '
        'txtPDU_09
        '
        Me.txtPDU_09.Location = New System.Drawing.Point(21, 384)
        Me.txtPDU_09.Name = "txtPDU_09"
        Me.txtPDU_09.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_09.TabIndex = 26
        Me.txtPDU_09.Text = "0x00"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(82, 358)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "PDU byte 0x08"
        '
        'txtPDU_08
        '
        Me.txtPDU_08.Location = New System.Drawing.Point(21, 358)
        Me.txtPDU_08.Name = "txtPDU_08"
        Me.txtPDU_08.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_08.TabIndex = 24
        Me.txtPDU_08.Text = "0x00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(82, 335)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "PDU byte 0x07"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(82, 309)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "PDU byte 0x06"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(82, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "PDU byte 0x05"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(82, 257)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "PDU byte 0x04"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(82, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "PDU byte 0x03"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(82, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "PDU byte 0x02"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(82, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "PDU byte 0x01"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(82, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Function Code"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(82, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Unit ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(82, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Length (of following bytes)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(82, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Protocol"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(82, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Transaction ID"
        '
        'txtPDU_07
        '
        Me.txtPDU_07.Location = New System.Drawing.Point(21, 332)
        Me.txtPDU_07.Name = "txtPDU_07"
        Me.txtPDU_07.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_07.TabIndex = 11
        Me.txtPDU_07.Text = "0x00"
        '
        'txtPDU_06
        '
        Me.txtPDU_06.Location = New System.Drawing.Point(21, 306)
        Me.txtPDU_06.Name = "txtPDU_06"
        Me.txtPDU_06.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_06.TabIndex = 10
        Me.txtPDU_06.Text = "0x00"
        '
        'txtPDU_05
        '
        Me.txtPDU_05.Location = New System.Drawing.Point(21, 280)
        Me.txtPDU_05.Name = "txtPDU_05"
        Me.txtPDU_05.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_05.TabIndex = 9
        Me.txtPDU_05.Text = "0x00"
        '
        'txtPDU_04
        '
        Me.txtPDU_04.Location = New System.Drawing.Point(21, 254)
        Me.txtPDU_04.Name = "txtPDU_04"
        Me.txtPDU_04.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_04.TabIndex = 8
        Me.txtPDU_04.Text = "0x00"
        '
        'txtPDU_03
        '
        Me.txtPDU_03.Location = New System.Drawing.Point(21, 228)
        Me.txtPDU_03.Name = "txtPDU_03"
        Me.txtPDU_03.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_03.TabIndex = 7
        Me.txtPDU_03.Text = "0x00"
        '
        'txtPDU_02
        '
        Me.txtPDU_02.Location = New System.Drawing.Point(21, 202)
        Me.txtPDU_02.Name = "txtPDU_02"
        Me.txtPDU_02.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_02.TabIndex = 6
        Me.txtPDU_02.Text = "0x00"
        '
        'txtPDU_01
        '
        Me.txtPDU_01.Location = New System.Drawing.Point(21, 176)
        Me.txtPDU_01.Name = "txtPDU_01"
        Me.txtPDU_01.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_01.TabIndex = 5
        Me.txtPDU_01.Text = "0x00"
        '
        'txtPDU_00
        '
        Me.txtPDU_00.Location = New System.Drawing.Point(21, 150)
        Me.txtPDU_00.Name = "txtPDU_00"
        Me.txtPDU_00.Size = New System.Drawing.Size(37, 17)
        Me.txtPDU_00.TabIndex = 4
        Me.txtPDU_00.Text = "0x00"
        '
        'txtMBAP3
        '
        Me.txtMBAP3.Location = New System.Drawing.Point(21, 124)
        Me.txtMBAP3.Name = "txtMBAP3"
        Me.txtMBAP3.Size = New System.Drawing.Size(37, 17)
        Me.txtMBAP3.TabIndex = 3
        Me.txtMBAP3.Text = "0x00"
        '
        'txtMBAP2
        '
        Me.txtMBAP2.Location = New System.Drawing.Point(21, 98)
        Me.txtMBAP2.Name = "txtMBAP2"
        Me.txtMBAP2.Size = New System.Drawing.Size(55, 17)
        Me.txtMBAP2.TabIndex = 2
        Me.txtMBAP2.Text = "0x0000"
        '
        'txtMBAP1
        '
        Me.txtMBAP1.Location = New System.Drawing.Point(21, 72)
        Me.txtMBAP1.Name = "txtMBAP1"
        Me.txtMBAP1.Size = New System.Drawing.Size(55, 17)
        Me.txtMBAP1.TabIndex = 1
        Me.txtMBAP1.Text = "0x0000"
        '
        'txtMBAP0
        '
        Me.txtMBAP0.Location = New System.Drawing.Point(21, 46)
        Me.txtMBAP0.Name = "txtMBAP0"
        Me.txtMBAP0.Size = New System.Drawing.Size(55, 17)
        Me.txtMBAP0.TabIndex = 0
        Me.txtMBAP0.Text = "0x0000"
        '
        'tabSEM
        '
        Me.tabSEM.Controls.Add(Me.Label70)
        Me.tabSEM.Controls.Add(Me.Label69)
        Me.tabSEM.Controls.Add(Me.cmdClearText)
        Me.tabSEM.Controls.Add(Me.cmdBaud512)
        Me.tabSEM.Controls.Add(Me.zzzDebug)
        Me.tabSEM.Controls.Add(Me.cmdBaud96)
        Me.tabSEM.Controls.Add(Me.cmdBaud11)
        Me.tabSEM.Controls.Add(Me.cmdBaud19)
        Me.tabSEM.Controls.Add(Me.cmdReadBaud)
        Me.tabSEM.Controls.Add(Me.chkLocalEcho)
        Me.tabSEM.Controls.Add(Me.rtxtComWin)
        Me.tabSEM.Controls.Add(Me.txtLineCmd)
        Me.tabSEM.Location = New System.Drawing.Point(4, 18)
        Me.tabSEM.Name = "tabSEM"
        Me.tabSEM.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSEM.Size = New System.Drawing.Size(643, 505)
        Me.tabSEM.TabIndex = 2
        Me.tabSEM.Text = "VELLENO Port"
        Me.tabSEM.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(598, 418)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(25, 13)
        Me.Label70.TabIndex = 11
        Me.Label70.Text = "Tx."
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(598, 36)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(34, 13)
        Me.Label69.TabIndex = 10
        Me.Label69.Text = "Rcv."
        '
        'cmdClearText
        '
        Me.cmdClearText.Location = New System.Drawing.Point(48, 442)
        Me.cmdClearText.Name = "cmdClearText"
        Me.cmdClearText.Size = New System.Drawing.Size(62, 26)
        Me.cmdClearText.TabIndex = 9
        Me.cmdClearText.Text = "Clear"
        Me.cmdClearText.UseVisualStyleBackColor = True
        '
        'cmdBaud512
        '
        Me.cmdBaud512.Location = New System.Drawing.Point(3, 250)
        Me.cmdBaud512.Name = "cmdBaud512"
        Me.cmdBaud512.Size = New System.Drawing.Size(42, 40)
        Me.cmdBaud512.TabIndex = 8
        Me.cmdBaud512.Text = "512k" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Baud"
        Me.cmdBaud512.UseVisualStyleBackColor = True
        Me.cmdBaud512.Visible = False
        '
        'zzzDebug
        '
        Me.zzzDebug.Location = New System.Drawing.Point(349, 7)
        Me.zzzDebug.Name = "zzzDebug"
        Me.zzzDebug.Size = New System.Drawing.Size(61, 22)
        Me.zzzDebug.TabIndex = 7
        Me.zzzDebug.Text = "Debug"
        Me.zzzDebug.UseVisualStyleBackColor = True
        Me.zzzDebug.Visible = False
        '
        'cmdBaud96
        '
        Me.cmdBaud96.Location = New System.Drawing.Point(3, 182)
        Me.cmdBaud96.Name = "cmdBaud96"
        Me.cmdBaud96.Size = New System.Drawing.Size(42, 40)
        Me.cmdBaud96.TabIndex = 6
        Me.cmdBaud96.Text = "9.6k" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Baud"
        Me.cmdBaud96.UseVisualStyleBackColor = True
        Me.cmdBaud96.Visible = False
        '
        'cmdBaud11
        '
        Me.cmdBaud11.Location = New System.Drawing.Point(4, 136)
        Me.cmdBaud11.Name = "cmdBaud11"
        Me.cmdBaud11.Size = New System.Drawing.Size(42, 40)
        Me.cmdBaud11.TabIndex = 5
        Me.cmdBaud11.Text = "115k" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Baud"
        Me.cmdBaud11.UseVisualStyleBackColor = True
        Me.cmdBaud11.Visible = False
        '
        'cmdBaud19
        '
        Me.cmdBaud19.Location = New System.Drawing.Point(3, 90)
        Me.cmdBaud19.Name = "cmdBaud19"
        Me.cmdBaud19.Size = New System.Drawing.Size(42, 40)
        Me.cmdBaud19.TabIndex = 4
        Me.cmdBaud19.Text = "19.2k" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Baud"
        Me.cmdBaud19.UseVisualStyleBackColor = True
        Me.cmdBaud19.Visible = False
        '
        'cmdReadBaud
        '
        Me.cmdReadBaud.Location = New System.Drawing.Point(4, 44)
        Me.cmdReadBaud.Name = "cmdReadBaud"
        Me.cmdReadBaud.Size = New System.Drawing.Size(42, 40)
        Me.cmdReadBaud.TabIndex = 3
        Me.cmdReadBaud.Text = "Read" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Baud"
        Me.cmdReadBaud.UseVisualStyleBackColor = True
        Me.cmdReadBaud.Visible = False
        '
        'chkLocalEcho
        '
        Me.chkLocalEcho.AutoSize = True
        Me.chkLocalEcho.Location = New System.Drawing.Point(512, 437)
        Me.chkLocalEcho.Name = "chkLocalEcho"
        Me.chkLocalEcho.Size = New System.Drawing.Size(69, 16)
        Me.chkLocalEcho.TabIndex = 2
        Me.chkLocalEcho.Text = "Local Echo"
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
        Call Me.InitializeComponentPart6()
    End Sub

End Class
