' Holds the control references and private working state of the main Windows Forms window, which
' is a Form with tab pages named tabManMDbus, tabDevTest, tabSEM, tabMODBUS, tabEIP and tabHW. The
' WithEvents fields let event handlers attach to the buttons, combo boxes, text boxes, check boxes
' and menu items. The private fields below them form a shared scratch area: send and receive byte
' buffers, typed values of 16, 32 and 64 bits and IEEE single precision, and single bytes for
' hand-entered Modbus header and PDU fields. Timing doubles and network adapter arrays also live
' here. A platform call into the Windows IP Helper library resolves a hardware address through
' ARP.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a value, so it stays Nothing until assigned; it is typed as IContainer, the
    ''' interface Windows Forms uses to group components for disposal.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control visible to any code in the same assembly. WithEvents lets a
    ''' procedure bind to the control's events with a Handles clause, and assigning a new instance
    ''' to the field moves those bindings to the new object.
    ''' </summary>
    Friend WithEvents txtConnectBox As System.Windows.Forms.TextBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabManMDbus As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPDU_07 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_06 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_05 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_04 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_03 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_02 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_01 As System.Windows.Forms.TextBox
    Friend WithEvents txtPDU_00 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' There are four MBAP boxes and ten PDU boxes, matching the four ucMBAPn groups and the ten
    ''' ucPDU_nnval bytes declared further down.
    ''' </summary>
    Friend WithEvents txtMBAP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMBAP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMBAP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMBAP0 As System.Windows.Forms.TextBox
    Friend WithEvents tabDevTest As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPDU_09 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPDU_08 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdSend1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Both txtPortNo and nupdnPort hold a port entry. Only nupdnPort restricts input by type: its
    ''' Decimal Value stays within its Minimum and Maximum and must be converted before use as an
    ''' Integer port, where TCP and UDP ports run 0 to 65535.
    ''' </summary>
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents fraRecvm As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRcvData As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRcvFnc As System.Windows.Forms.TextBox
    Friend WithEvents txtTest As System.Windows.Forms.TextBox
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents txtLoopCnt As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkRun As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButtons that share a parent container clear each other automatically. When they share
    ''' one, at most one of radProtoUDP and radProtoTCP reads Checked = True, and code can test just
    ''' one of them to pick the transport.
    ''' </summary>
    Friend WithEvents radProtoUDP As System.Windows.Forms.RadioButton
    Friend WithEvents radProtoTCP As System.Windows.Forms.RadioButton
    Friend WithEvents tabSEM As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A RichTextBox is used here rather than a TextBox, so text can carry per-range colour and
    ''' font through SelectionColor and SelectionFont, while txtLineCmd holds a single line of
    ''' input.
    ''' </summary>
    Friend WithEvents rtxtComWin As System.Windows.Forms.RichTextBox
    Friend WithEvents txtLineCmd As System.Windows.Forms.TextBox
    Friend WithEvents tabMODBUS As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblOds_05 As System.Windows.Forms.Label
    Friend WithEvents lblOds_04 As System.Windows.Forms.Label
    Friend WithEvents lblOds_03 As System.Windows.Forms.Label
    Friend WithEvents lblOds_02 As System.Windows.Forms.Label
    Friend WithEvents lblOds_01 As System.Windows.Forms.Label
    Friend WithEvents lblOds_00 As System.Windows.Forms.Label
    Friend WithEvents lblOid_05 As System.Windows.Forms.Label
    Friend WithEvents lblOid_04 As System.Windows.Forms.Label
    Friend WithEvents lblOid_03 As System.Windows.Forms.Label
    Friend WithEvents lblOid_02 As System.Windows.Forms.Label
    Friend WithEvents lblOid_01 As System.Windows.Forms.Label
    Friend WithEvents txtTFaddy3 As System.Windows.Forms.TextBox
    Friend WithEvents fraTftpdFile As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTfFileNMread As System.Windows.Forms.Button
    Friend WithEvents cmdTfFileNMwrite As System.Windows.Forms.Button
    Friend WithEvents txtTfFileName As System.Windows.Forms.TextBox
    Friend WithEvents cmdLocalIP As System.Windows.Forms.Button
    Friend WithEvents cmdTftpImageName As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog is a component, not a control, so these are never placed on a tab. ShowDialog
    ''' returns DialogResult.OK when the user picks a file, and the chosen path is then in FileName.
    ''' </summary>
    Friend WithEvents ofdOpenTftpdFileName As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ofdOpenTftpdServer As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdClearBroadcast As System.Windows.Forms.Button
    Friend WithEvents nupdnPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents zzzDebug As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmdAltSEMportWR As System.Windows.Forms.Button
    Friend WithEvents lblSEMport As System.Windows.Forms.Label
    Friend WithEvents txtSEMaltPort As System.Windows.Forms.TextBox
    Friend WithEvents fraEthVER As System.Windows.Forms.GroupBox
    Friend WithEvents txtAppVer As System.Windows.Forms.TextBox
    Friend WithEvents cmdReadAppVer As System.Windows.Forms.Button
    Friend WithEvents zzzDebugLoopPK As System.Windows.Forms.Button
    Friend WithEvents chkDontProc As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmdGatwayWrite As System.Windows.Forms.Button
    Friend WithEvents txtGateWY0 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateWY1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateWY2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateWY3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSigCkSumL As System.Windows.Forms.TextBox
    Friend WithEvents txtSigCkSumH As System.Windows.Forms.TextBox
    Friend WithEvents txtSigName As System.Windows.Forms.TextBox
    Friend WithEvents chkEIPenb As System.Windows.Forms.CheckBox
    Friend WithEvents fraApp As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSetApp As System.Windows.Forms.Button
    Friend WithEvents tabEIP As System.Windows.Forms.TabPage
    Friend WithEvents cmdCalcCK As System.Windows.Forms.Button
    Friend WithEvents fraAssyObj As System.Windows.Forms.GroupBox
    Friend WithEvents fraIns100 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAOins100_4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins100_5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents fraIns112 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAOins112_0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins112_13 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins112_12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAOins112_11 As System.Windows.Forms.ComboBox
    Friend WithEvents txtClrk2 As System.Windows.Forms.TextBox
    Friend WithEvents txtClrk1 As System.Windows.Forms.TextBox
    Friend WithEvents lblI2 As System.Windows.Forms.Label
    Friend WithEvents Reg40 As System.Windows.Forms.Label
    Friend WithEvents lblI1 As System.Windows.Forms.Label
    Friend WithEvents Reg39 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddMnem2 As System.Windows.Forms.Button
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents cboPNmnem2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPNoutReg2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPNIOdef As System.Windows.Forms.Button
    Friend WithEvents cmdRxUpgrade As System.Windows.Forms.Button
    Friend WithEvents ofdOpenUpgrade As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdMultiCst As System.Windows.Forms.Button
    Friend WithEvents chkBurstRpt As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Menu items of type ToolStripMenuItem expose a Checked property, which items such as
    ''' mnuEnableBroadcast and mnuCryptoDisable can use as an on/off setting read elsewhere.
    ''' </summary>
    Friend WithEvents mnuSettingsSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettingsOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBroadcastBurst As System.Windows.Forms.Button
    Friend WithEvents fraTCP_INAC_TMO As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTCP_TMO_set As System.Windows.Forms.Button
    Friend WithEvents cmdTCP_TMO_get As System.Windows.Forms.Button
    Friend WithEvents cboTCP_TMO As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents btnRstDrive As System.Windows.Forms.Button
    Friend WithEvents mnuEnableBroadcast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents cmdClearText As System.Windows.Forms.Button
    Friend WithEvents mnuLMDremap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtPNaddyOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtPNaddyOffsetIns As System.Windows.Forms.TextBox
    Friend WithEvents fraPNIOtest As System.Windows.Forms.GroupBox
    Friend WithEvents cboPNIOtest As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSetPNIOtest As System.Windows.Forms.Button
    Friend WithEvents cmdGetPNIOtest As System.Windows.Forms.Button
    Friend WithEvents lblStackErr As System.Windows.Forms.Label
    Friend WithEvents zzzMultiPack As System.Windows.Forms.Button
    Friend WithEvents cboNoImpWR As System.Windows.Forms.ComboBox
    Friend WithEvents lblImpWR As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents mnuEIPPNIOLegacyMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPulseAndDirectionInterfaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMotionControlInterfaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCANopenInterfaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFont_UPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFontUPixel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPNIO_dn_help As System.Windows.Forms.Button
    Friend WithEvents cmdDispose_CS As System.Windows.Forms.Button
    Friend WithEvents cmd_Bind_CS As System.Windows.Forms.Button
    Friend WithEvents tabHW As System.Windows.Forms.TabPage
    Friend WithEvents fraHWoutputs As System.Windows.Forms.GroupBox
    Friend WithEvents fraHWinputs As System.Windows.Forms.GroupBox
    Friend WithEvents fraHWstatus As System.Windows.Forms.GroupBox
    Friend WithEvents rtxtStat As System.Windows.Forms.RichTextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cboHWoutActv As System.Windows.Forms.ComboBox
    Friend WithEvents cboHWoutFunc As System.Windows.Forms.ComboBox
    Friend WithEvents cboHWoutpNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents cboInpActv As System.Windows.Forms.ComboBox
    Friend WithEvents cboHWinpFunc As System.Windows.Forms.ComboBox
    Friend WithEvents cboHWinpNo As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHWget As System.Windows.Forms.Button
    Friend WithEvents cmdHWoutSet As System.Windows.Forms.Button
    Friend WithEvents cmdHWinpSet As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents fraRISSslot As System.Windows.Forms.GroupBox
    Friend WithEvents cboRISS As System.Windows.Forms.ComboBox
    Friend WithEvents cmdRISSset As System.Windows.Forms.Button
    Friend WithEvents cmdRISSget As System.Windows.Forms.Button
    Friend WithEvents fraEIPtggl As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEIPtgglSET As System.Windows.Forms.Button
    Friend WithEvents cmdEIPtgglGET As System.Windows.Forms.Button
    Friend WithEvents cboEIP_tggl As System.Windows.Forms.ComboBox
    Friend WithEvents Profinet32bitIOCustomCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSalt As System.Windows.Forms.Button
    Friend WithEvents cmdTestAES As System.Windows.Forms.Button
    Friend WithEvents mnuCryptoDisable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSNreq As System.Windows.Forms.TextBox
    Friend WithEvents zzzIsConnected As System.Windows.Forms.Button

    ''' <summary>
    ''' This is the only Public field in the shown declarations, so any code holding a reference to
    ''' the form can read or change it. As an Integer field it starts at 0.
    ''' </summary>
    Public iTimed_Out As Integer
    ''' <summary>
    ''' The array has no bounds at declaration, so it is Nothing until assigned with ReDim or an
    ''' array expression, and reading Length before then throws a NullReferenceException.
    ''' </summary>
    Private ucSndBuf() As Byte
    ''' <summary>
    ''' Integer in Visual Basic .NET is a signed 32-bit value, range -2147483648 to 2147483647,
    ''' whatever the field's name suggests.
    ''' </summary>
    Private long_101 As Integer
    ''' <summary>
    ''' Short is signed, range -32768 to 32767. A 16-bit register value of &amp;HFFFF stored here
    ''' reads back as -1, and &amp;H8000 reads back as -32768, so an unsigned reading must mask with
    ''' And &amp;HFFFF after widening.
    ''' </summary>
    Private word_103 As Short '16 bits 
    Private word_104 As Short '16 bits 
    ''' <summary>
    ''' A Single holds four bytes in IEEE 754 binary32 form. For example, 1.0 is 3F 80 00 00 with
    ''' the most significant byte first. BitConverter on a little-endian Windows host expects the
    ''' reverse order, 00 00 80 3F, when building the value from bytes.
    ''' </summary>
    Private float_105 As Single '32 bits = 4 bytes IEEE FLOATING POINT FORMAT
    ''' <summary>
    ''' This is a second signed 32-bit Integer, separate from long_101 and with the same range.
    ''' </summary>
    Private long_107 As Integer
    ''' <summary>
    ''' A separate array from ucSndBuf, so the received bytes kept here are not overwritten when an
    ''' outgoing frame is built. Like ucSndBuf, it is Nothing until assigned.
    ''' </summary>
    Private ucRcvBufCpy() As Byte
    ''' <summary>
    ''' Three HI/LO byte pairs and one single byte follow the Modbus TCP MBAP header layout of three
    ''' 16-bit fields, sent high byte first, and a one-byte unit identifier. For example, a field
    ''' value of 0x0106 splits into HI = &amp;H01 and LO = &amp;H06.
    ''' </summary>
    Private ucMBAP0valHI As Byte
    Private ucMBAP0valLO As Byte
    Private ucMBAP1valHI As Byte
    Private ucMBAP1valLO As Byte
    Private ucMBAP2valHI As Byte
    Private ucMBAP2valLO As Byte
    Private ucMBAP3val As Byte
    ''' <summary>
    ''' Ten one-byte PDU slots, numbered 00 to 09, pair with the ten txtPDU_nn text boxes. A Byte
    ''' only holds 0 to 255, so converting a larger entered value into one of these fields raises an
    ''' OverflowException.
    ''' </summary>
    Private ucPDU_00val As Byte
    Private ucPDU_01val As Byte
    Private ucPDU_02val As Byte
    Private ucPDU_03val As Byte
    Private ucPDU_04val As Byte
    Private ucPDU_05val As Byte
    Private ucPDU_06val As Byte
    Private ucPDU_07val As Byte
    Private ucPDU_08val As Byte
    Private ucPDU_09val As Byte
    ''' <summary>
    ''' The start and end times are kept as a Double pair, so an interval is the end time minus the
    ''' start time, in whatever unit the stored clock values use.
    ''' </summary>
    Private dblClrkStrtTime As Double
    Private dblClrkEndTime As Double
    ''' <summary>
    ''' Four unbounded arrays (addresses, subnet strings, adapter names and adapter descriptions)
    ''' stay Nothing until filled. Nothing at declaration ties their lengths together.
    ''' </summary>
    Private addys() As System.Net.IPAddress
    Private strSubnets() As String
    Private strNICnam() As String
    Private strNICdesc() As String
    ''' <summary>
    ''' Long is signed 64-bit, so this byte count does not overflow where the 32-bit Integer fields
    ''' above would, past 2147483647.
    ''' </summary>
    Private lngNumOfBytes As Long

    ''' <summary>
    ''' SendARP from the Windows IP Helper API sends an ARP request for the IPv4 address in DestIP,
    ''' given as a 32-bit value in network byte order. It writes the hardware address into pMacAddr,
    ''' and PhyAddrLen goes in as the buffer size and comes back as the bytes written, usually 6. A
    ''' return of 0 means success. Ansi sets string marshalling only and has no effect on these
    ''' integer and byte arguments.
    ''' </summary>
    Private Declare Ansi Function SendARP Lib "iphlpapi.dll" (ByVal DestIP As Integer, ByVal SrcIP As Integer, ByVal pMacAddr As Byte(), ByRef PhyAddrLen As Integer) As Integer

End Class
