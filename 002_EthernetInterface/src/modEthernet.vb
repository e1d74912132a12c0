' Holds the state that the parts of modEthernet share: tab indexes, device register code lists,
' XML text fragments for a data type export, crypto buffers and flags, network ports, TFTP opcodes
' and upgrade flags. ClientSocket lives in the same partial module, so it reads these names
' without qualification. MAX_RECVBUF sizes its buffers, and netRemoteIP, l_LocEPxfer,
' blnDynamicLocalPort, TFTP_DATA_PORT and blnUpgInProg decide what it binds and listens on. It
' writes r_RemEPxfer, UDP_Connected and g_CryptoAuthIsGood back here. These are plain module
' fields, and the receive threads write them without any lock.
Imports System.Net

Partial Module modEthernet
    'Tab indexes
    Public Const TABMANUAL_IDX As Integer = 0
    ''' <summary>
    ''' The eight tab indexes use each value from 0 to 7 exactly once, even though they are declared
    ''' out of numeric order, so no two tabs share an index.
    ''' </summary>
    Public Const TABPNIO_IDX As Integer = 5
    Public Const TABTEST_IDX As Integer = 7
    Public Const TABHARDW_IDX As Integer = 6
    Public Const TABSEM_IDX As Integer = 1
    Public Const TABMODBUS_IDX As Integer = 2
    Public Const TABCFG_IDX As Integer = 3
    Public Const TABEIP_IDX As Integer = 4

    'Encryption checking values
    Public ucCrypto_OOB As Byte = 0

    Public g_ucPbase As Byte
    Public g_ucPmodu As Byte
    Public g_ucPrivKy As Byte

    ''' <summary>
    ''' Each key array has an upper bound of 15, so it holds 16 bytes.
    ''' </summary>
    Public g_aryPrivKy(15) As Byte
    Public g_aryGUIpubKy(15) As Byte
    Public g_aryDRVpubKy(15) As Byte
    Public g_arySharedKy(15) As Byte
    Public g_aryDEBUG(127) As Byte

    ''' <summary>
    ''' AES_BLOCKLEN holds 15, the upper index of a 16-byte AES block, which matches the (15) bounds
    ''' of the key and IV arrays. AES_DATA_SIZE likewise holds 127, the upper index of a 128-byte
    ''' buffer such as g_aryDEBUG. Both therefore fit a Dim x(CONST) declaration, not a length
    ''' parameter.
    ''' </summary>
    Public Const AES_BLOCKLEN As Integer = 15
    Public Const AES_DATA_SIZE As Integer = 127
    Public g_aryGUIaesIV(15) As Byte

    Public g_ucAppVersent As Byte = 0
    Public g_CryptoDisableAgree As Byte = 0
    Public g_CryptoFactoryReset As Byte = 0
    Public g_CryptoMessageAgree As Byte = 0
    ''' <summary>
    ''' ClientSocket.Disconnect resets this to 0 after closing Sock1, so a later device on a new
    ''' connection does not inherit a good result.
    ''' </summary>
    Public g_CryptoAuthIsGood As Byte = 0
    Public g_IsCryptoCapable As Byte = 0

    '100 INPUTS
    'limited I/O and added disable commands
    Public strBITary100 As String() = {"DE", "EE", "EF", "I1", "I2", "I3", "I4", "I6", "JE", "LR", "MP", "MV", "PM", "SM", "ST", "TD", "VC", "RD", "RP"}
    '100 OUTPUTS
    Public strU8ary100 As String() = {"AS", "CB", "CW", "D1", "D2", "D3", "D4", "FC", "FM", "HC", "IN", "LM", "OF", "OT", "RC", "TE", "TQ", "WT", "#1", "#2", "#3", "#4", "#5", "#6", "#7", "#8", "#9", "#A", "#B"}
    ''' <summary>
    ''' Every code is two characters wide. Single letters carry a leading space, as in " A" or " P",
    ''' and that space is part of the match.
    ''' </summary>
    Public strI32ary100 As String() = {" A", "AV", "AF", "C1", "C2", " D", "D5", "DB", "ER", "HT", "I5", "LD", "LG", "LL", "LT", "MF", "MS", "MT", " P", "PC", "R1", "R2", "R3", "R4", "SF", "TS", " V", "VF", "VI", "VM"}

    '112 INPUTS
    Public strU8ary112 As String() = {"AS", "CB", "CF", "CW", "D1", "D2", "D3", "D4", "DE", "EE", "FC", "FM", "HC", "HI", "HM", "JE", "LM", "O1", "O2", "O3", "OT", "PM", "RC", "SM", "TD", "TE", "TQ", "WT", "RD"}
    Public strI32ary112 As String() = {" A", "AO", "C1", "C2", " D", "D5", "DB", "ER", "HT", "LD", "LG", "LT", "MA", "MF", "MR", "MS", "MT", " P", "R1", "R2", "R3", "R4", "SF", "SL", "TS", "VF", "VI", "VM"}


    '100 INPUTS LEGACY
    'initialized lists that change with type, each type has an ID type and then is combined to produce a 1d string array
    Public strBITary100leg As String() = {"BY", "CM", "DE", "EE", "EF", "I1", "I2", "I3", "I4", "I6", "JE", "LR", "MV", "PM", "SM", "ST", "TD", "VC"}   'TRIP
    Public strU8ary100leg As String() = {"AF", "AS", "CB", "CC", "CW", "D1", "D2", "D3", "D4", "D5", "FC", "FM", "HC", "IL", "IN", "LM", "OL", "OT", "RC", "TE", "TQ", "WT"} 'PULSE BKLH
    Public strI32ary100leg As String() = {" A", "C1", "C2", "CT", " D", "DB", "EL", "ER", "HT", "I5", "IT", "LD", "LG", "LL", "LT", "MF", "MS", "MT", " P", "PC", "R1", "R2", "R3", "R4", "SF", "SS", "TS", " V", "VI", "VM"}


    '100 OUTPUTS LEGACY
    Public strU8ary112leg As String() = {"AS", "CB", "CC", "CM", "CW", "D1", "D2", "D3", "D4", "D5", "DE", "EE", "EF", "FC", "FM", "HC", "JE", "LM", "OL", "OT", "PM", "RC", "SM", "TD", "TE", "TQ", "WT"}
    Public strI32ary112leg As String() = {" A", "AO", "C1", "C2", "CT", " D", "DB", "EL", "ER", "HT", "LD", "LG", "LT", "MA", "MF", "MR", "MS", "MT", " P", "R1", "R2", "R3", "R4", "SF", "SL", "SS", "TS", "VI", "VM"}

    'not used, just as reference
    Public uiPNIOdataTyp() As UInt16 = {1, 2, 3, 4, 5, 6, 7, 8}

    'various register selects for o/ps, i/ps, etc.

    Public strU32olst As String() = {" A", "AO", " D", "LD", "LG", "LT", "MF", "MU", "TS", "VI", "VM"}
    Public strI32olst As String() = {"BL", "C1", "C2", "FS", "LL", "MA", "MR", " P", "R1", "R2", "R3", "R4", "SL"}

    Public strU16olst As String() = {"D5", "DB", "EL", "ER", "HT", "MS", "MT", "SF", "VF"}
    ''' <summary>
    ''' strU8olst, strBitolst and strU8ilst start with "null" at index 0, so their real codes begin
    ''' at index 1.
    ''' </summary>
    Public strU8olst As String() = {"null", "AJ", "AS", "AT", "BE", "BM", "CB", "CF", "CW", "D1", "D2", "D3", "D4", "DE", "DJ", "DT", "EE", "FC", "FM", "HC", "HF", "HI", "HM", "JE", "LM", "O1", "O2", "O3", "OT", "PM", "RC", "SM", "ST", "TD", "TE", "TQ", "WT", "RD"}

    Public strBitolst As String() = {"null", "CF", "DE", "EE", "JE", "PM", "SM", "ST", "TD", "O1", "O2", "O3", " S", "RD"}

    ''' <summary>
    ''' strU32ilst holds the same eleven codes in the same order as strU32olst.
    ''' </summary>
    Public strU32ilst As String() = {" A", "AO", " D", "LD", "LG", "LT", "MF", "MU", "TS", "VI", "VM"}
    Public strI32ilst As String() = {"AO", "AV", "BL", "C1", "C2", "FS", "LL", " P", "PC", "R1", "R2", "R3", "R4", " V"}
    Public strU16ilst As String() = {"AF", "D5", "DB", "EL", "ER", "HT", "I5", "MS", "MT", "SF", "VF"}
    Public strU8ilst As String() = {"null", "AJ", "AS", "AT", "BE", "BM", "CB", "CW", "D1", "D2", "D3", "D4", "DE", "DJ", "DT", "EE", "FC", "FM", "HC", "I1", "I2", "I3", "I4", "I6", "IN", "JE", "LM", "LR", "MP", "MV", "PM", "RC", "RD", "RP", "SM", "ST", "TD", "TE", "TQ", "VC", "WT", "#1", "#2", "#3", "#4", "#5", "#6", "#7", "#8", "#9", "#A", "#B"}

    'not valid but just parroted to show as a deep copy, avoiding shallow copy references
    'values not specifically define because blnbootload flag is not set in worker thread to allow usage 
    Public strIOdataDef As String() = {"null", " A", " D", "TS", "VI", "VM", "C1", "C2", "HT", "MA", "MR", "SL", " P", "MT", "MS", "ER", "AO", "AS", "HC", "OT", "RC", "TQ", "HM", "HI", "DE", "EE", "TD", "0x1B", "CF", "Reg. 9", "Reg.10", "Reg.11", "OS", "MU", "Reg1-8", "Reg 9-16", "Reg 17-24", "VM", "IS", " A", " D", "TS", "VI", "VM", "C1", "C2", "LL", " V", "PC", "MS", " P", "AO", "AF", "ER", "RD", "AS", "HC", "IN", "RC", "TQ", "OF", "TE", "DE", "EE", "TD", "MV", "MP", "VC", "ST", "LR", "IT", "MU", "SN"}




    '***********************************************************************************************************************************
    'hardware input function values
    Public strHWinpFxn As String() = {" 0: General purpose", " 1: Homing", " 2: Limit+", " 3: Limit-", " 4: Go", " 5: Soft stop", " 6: Pause", " 7: Jog+", " 8: Jog-", "11: Reset", "12: Capture", "Out of range"}
    'hardware output function values
    Public strHWoutFxn As String() = {"16: General purpose", "17: Moving", "18: Error", "20: Velocity change", "21: Locked rotor", "23: Moving to a position", "24: H.M.T.", "25: Make-up steps active", "28: Trip", "29: Attention"}
    'Error description
    Public strWHerrCode As String() = {"", "Out 1 fault", "Out 2 fault", "", "", "", "An IO already set to this 'Type'", "Tried to SET an Input or Defined I/O (not used)", "Tried to SET IO to an incorrect I/O type", "Tried to Write to an I/O set as an Input or is 'Typed'", "Illegal I/O number", "Incorrect 'Clock Type'", "Input 1 not set to Capture Input type"}

    'Storing const strings for file building (upgrades)
    Public strO2Tdata0 As String = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>"
    ''' <summary>
    ''' Concatenated in number order, strO2Tdata0 to strO2Tdata6 open an XML document down to the
    ''' DataType element. Items 7 to 9 each start with a space and end with "/&gt;", so each closes
    ''' a member element whose opening text must come before it.
    ''' </summary>
    Public strO2Tdata1 As String = "<RSLogix5000Content SchemaRevision=""1.0"" SoftwareRevision=""17.00"" TargetName=""CyriRio_Outputs_O2T"" "
    Public strO2Tdata2 As String = "TargetType=""DataType"" ContainsContext=""true"" Owner=""Calraro VELLENO"" "
    Public strO2Tdata3 As String = " ExportOptions=""References DecoratedData Context Dependencies AllProjDocTrans"">"
    Public strO2Tdata4 As String = "<Controller Use=""Context"" Name=""Doc_Test_1"">"
    Public strO2Tdata5 As String = "<DataTypes Use=""Context"">"
    Public strO2Tdata6 As String = "<DataType Use=""Target"" Name=""CyriRio_Outputs_O2T"" Family=""NoFamily"" Class=""User"">"
    Public strO2Tdata7 As String = " DataType=""DINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false""/>"
    Public strO2Tdata8 As String = " DataType=""SINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false""/>"
    Public strO2Tdata9 As String = " DataType=""INT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false""/>"
    Public strT2Odata0 As String = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>"
    Public strT2Odata1 As String = "<RSLogix5000Content SchemaRevision=""1.0"" SoftwareRevision=""17.00"" TargetName=""CyriRio_Inputs_T2O"" "
    Public strT2Odata2 As String = "TargetType=""DataType"" ContainsContext=""true"" Owner=""Calraro VELLENO"" "
    Public strT2Odata3 As String = " ExportOptions=""References DecoratedData Context Dependencies AllProjDocTrans"">"
    Public strT2Odata4 As String = "<Controller Use=""Context"" Name=""Doc_Test_1"">"
    Public strT2Odata5 As String = "<DataTypes Use=""Context"">"
    Public strT2Odata6 As String = "<DataType Use=""Target"" Name=""CyriRio_Inputs_T2O"" Family=""NoFamily"" Class=""User"">"
    Public strT2Odata7 As String = " DataType=""DINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false""/>"
    Public strT2Odata8 As String = " DataType=""SINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false""/>"
    ''' <summary>
    ''' This ends at BitNumber= with no value, so the caller must append the bit number and close
    ''' the element.
    ''' </summary>
    Public strT2Odata9 As String = " DataType=""BIT"" Dimension=""0"" Radix=""Decimal"" Hidden=""false"" Target=""ZZZZZZZZZZMDrive0"" BitNumber="

    Public Const P_NULL As Integer = 0
    Public Const P_U32 As Integer = 1
    Public Const P_I32 As Integer = 2
    Public Const P_U16 As Integer = 3
    Public Const P_TOGGLE As Integer = 4
    Public Const P_STRING As Integer = 5
    Public Const P_FIXED As Integer = 6


#Region "Public Global Variables"
    ''' <summary>
    ''' Every receive buffer in ClientSocket is declared (MAX_RECVBUF - 1), which gives 1024 bytes.
    ''' AxWinsock1_DataArrival then trims the buffer to the count received; for example, 40 bytes
    ''' leaves buffer(0 to 39).
    ''' </summary>
    Public Const MAX_RECVBUF As Integer = 1024
    Public g_ucResult(127) As Byte
    Public dblBeginTime As Double
    Public dblEndTime As Double
    ''' <summary>
    ''' Recieve_UDP_SWAP shows the message box for a failed thread restart only when this is True.
    ''' </summary>
    Public blnFACTORY As Boolean = False
    ''' <summary>
    ''' While this is True, AxWinsock1_DataArrival jumps to its end without calling EndReceive or
    ''' starting a new receive, so arriving data is neither raised nor listened for again.
    ''' </summary>
    Public blnUGinProc As Boolean = False
    Public blnByteBnage As Boolean = False
    Public blnPROFIenb As Boolean = True
    Public strDownloadFile As String = ""
    Public strInstDir As String
    'Upgrade
    Public strTftpd_path As String = ""    'Path to directory containing tftpd32.exe file    'Path to file to download from tfpt32 server
    Public strTftpd_file As String = ""    'filespec of file to be downloaded from the tftpd32 server
    Public blnFreshConn As Boolean = True
    ''' <summary>
    ''' ListenUDP, ListenUDP_Disc and Connectionless_Resp each build r_SenderEP from this address
    ''' with port 0. IPEndPoint rejects a null address, so this must be set before those calls.
    ''' </summary>
    Public netRemoteIP As IPAddress = Nothing
    Public netRemotePort As Integer
    Public netRemoteTFTPport As Integer
    Public netRemoteDiscIP As IPAddress = Nothing
    ''' <summary>
    ''' ListenUDP and ListenUDP_Disc bind the literal numbers 69 and 68, not these constants, so
    ''' changing a constant here does not move those listeners.
    ''' </summary>
    Public Const TFTP_PORT As Integer = 69          ' TFTP client/server port
    Public Const BOOT_CLIENT As Integer = 68        ' DISC/BOOTREG PORT
    ''' <summary>
    ''' When blnDynamicLocalPort is False, Send_UDP binds its UdpClient to this port on
    ''' l_LocEPxfer's address, and the receive routines choose it as l_port.
    ''' </summary>
    Public Const TFTP_DATA_PORT As Integer = 504    ' Not used for Data Transfer (upgrades), originally was Port 1,

    ' TFTP Opcodes
    Public Const TFTP_RRQ As Integer = 1
    ''' <summary>
    ''' The opcode values follow the TFTP packet types: read request 1, write request 2, data 3, ack
    ''' 4 and error 5.
    ''' </summary>
    Public Const TFTP_WRQ As Integer = 2
    Public Const TFTP_DATA As Integer = 3
    Public Const TFTP_ACK As Integer = 4
    Public Const TFTP_ERR As Integer = 5
    ''' <summary>
    ''' The text has one line for each TFTP error code from 0 to 7, each followed by CR LF except
    ''' the last, so it shows as an eight-line block.
    ''' </summary>
    Public Const STR_ERR_CODES As String = "0-    Not defined, see error message (if any)." & Chr(13) & Chr(10) &
        "1-    File not found." & Chr(13) & Chr(10) &
        "2-    Access violation." & Chr(13) & Chr(10) &
        "3-    Disk full or allocation exceeded." & Chr(13) & Chr(10) &
        "4-    Illegal TFTP operation." & Chr(13) & Chr(10) &
        "5-    Unknown transfer ID." & Chr(13) & Chr(10) &
        "6-    File already exists." & Chr(13) & Chr(10) &
        "7-    No such user."
#End Region
    '*****************************************************************************************************************************************
    ' Public Variables used for Tftp_Srvr
    Public blnPNIO_capt_dn_warning As Boolean = True

    Public CmdLine As String
    Public blnReMapInProc As Boolean = False
    Public strReMapStr As String = ""
    Public strTFTPfileName As String = ""           ' DO NOT Change to a byte array, these are file names used by the Tftp Server

    Public strStringHoldingREG1 As String
    ''' <summary>
    ''' Send_UDP uses only the Address of this endpoint and takes the port from TFTP_DATA_PORT or 0,
    ''' so it must be set before Send_UDP runs.
    ''' </summary>
    Public l_LocEPxfer As IPEndPoint
    ''' <summary>
    ''' Receive_UDP and Recieve_UDP_SWAP set this to the sender of the last datagram they received,
    ''' from a worker thread.
    ''' </summary>
    Public r_RemEPxfer As IPEndPoint
    ''' <summary>
    ''' Neither has an As clause, so each is an Object.
    ''' </summary>
    Public t_temp1, t_temp2

#Region "Public Variables moved from modMain.vb"
    Public lngRcvPktCnt As Long = 0
    Public lngTxPktCnt As Long = 0
    ''' <summary>
    ''' Send_UDP sets this True once its UdpClient has connected to the remote endpoint, before the
    ''' data goes out.
    ''' </summary>
    Public UDP_Connected As Boolean = False

    ''' <summary>
    ''' When True, Send_UDP binds port 0 so the system picks a free port, which it records in
    ''' ClientSocket's iLocalTXport. The receive routines then use that recorded port as l_port in
    ''' place of TFTP_DATA_PORT.
    ''' </summary>
    Public blnDynamicLocalPort As Boolean = False ' TRUE when dyanamic port list is loaded.

    'Refactor constants 
    Public strSettingsFile As String
    ''' <summary>
    ''' Visual Basic bounds are upper indexes, so this is 7 by 5, or 35 bytes.
    ''' </summary>
    Public ucNicMask(6, 4) As Byte 'six NICS(plus a null) with four port numbers

#End Region

#Region "Embedded Firmware Upgrade Variables (Public)"

    Public strUpgd_File As String = ""
    Public strUpgFileDir As String = "" 'default directory path to file
    ''' <summary>
    ''' The default is a wildcard pattern, not a single file name.
    ''' </summary>
    Public strUpgrd_SafeFile As String = "*.SEM" 'default fileName, change as 06/22/2018

#End Region


    Public blnRemRST As Boolean = False 'Moved from modUpdate 
    Public blnKinetis As Boolean = False 'Kinetis K64 flag, moved

#Region "Fw Upg Variables Moved from frmMain"

    ' Boot-loader flags
    Public blnUpgACK As Boolean = False
    ''' <summary>
    ''' ListenUDP reads this flag. When False it listens on port 69 with Receive_UDP; when True it
    ''' listens on port 503 with Recieve_UDP_SWAP. Connectionless_send keeps its own Static of the
    ''' same name, and setting that one does not change this flag.
    ''' </summary>
    Public blnUpgInProg As Boolean = False
    Public lngFileCkSum As Long

    Public blnIsK64 As Boolean = False
    Public strWrprInstallDir As String = ""

#End Region

#Region "LMDx sCurve Instances, Public to be used everywhere"
    ''' <summary>
    ''' Each default path begins with a backslash, so it is meant to be appended to an install
    ''' directory.
    ''' </summary>
    Public Const LMDXP_DEFPATH As String = "\LMDxP\Pulse Direction Interface.exe"
    Public Const LMDXM_DEFPATH As String = "\LMDxM\Motion Terminal.exe"
    Public Const LMDXA_DEFPATH As String = "\LMDxA\CANopen Interface.exe"
    Public Const LMDXE_DEFPATH As String = "\LMDxE\Ethernet Interface.exe"

    ''' <summary>
    ''' The path variables start equal to the constants and can be reassigned, while the constants
    ''' keep the defaults.
    ''' </summary>
    Public strLMD_Ppath As String = LMDXP_DEFPATH
    Public strLMD_Mpath As String = LMDXM_DEFPATH
    Public strLMD_Apath As String = LMDXA_DEFPATH
    Public strLMD_Epath As String = LMDXE_DEFPATH

#End Region

End Module
