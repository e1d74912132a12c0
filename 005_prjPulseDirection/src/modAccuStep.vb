Option Strict Off
Option Explicit On
Imports System.Xml
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.ComponentModel
Imports System.Diagnostics
Imports prjPulseDirection.ConfigMnemonics
Imports System.Drawing
Module modAccuStep

    Public Const DEBUG_ON As Boolean = False

    'Description of each of the statements assigned below.
    'Example: "Keep Alive Enable", when scanning the heartbeat code in [btnScan_Click]
    'is disabled, this statement allows to force a scan of the new variables and display
    'the values to screen.
    ' --- Global Variables
#Region "Port Definitions"
    Public lBaud As Long                        'Baud rate for com port
    Public parParity As Parity                  'Sets all the com port settings
    Public iDataBits As Integer                 'Data bits of the RS232 protocol for the com port
    Public stpStopBits As StopBits             'Stop bit setting
    Public encEncoding As Encoding     'Text encoding for the com port
    Public lngPortTimeOut As Long               'Timeout for communication (ms)
    ''' <summary>
    ''' msDelay clears this on entry and on exit, and waits for it to become nonzero.
    ''' </summary>
    Public iTimed_Out As Integer                'Boolean for the timeout routine
    Public blnCKenb As Boolean = False          'Boolean to define if heart beat was enabled prior
    Public blnHeartBeat As Boolean = False      'Boolean used to check is memory values are within ranges
    Public strCyriRioStat As String = "Disconnected"   'String used to update the connection status.
    Public blnInInterrupt As Boolean = False    'Boolean used to flag the execution of an Interrupt message
    Public blnDPscan As Boolean = False         'Boolean to flag DropPad Scanning routine
#End Region

#Region "Flags"
    Public strMAMappname As String = "Renesas_MAMs.mot"      'AccuStep Application name
    Public blnMDM As Boolean = False            'Boolean for a MDM flag.  This is used in the
    'Comm1_OnReceive to check for a mtID message
    Public blnMDO As Boolean = False            'Boolean for a MDO flag.  This is used in the
    'Comm1_OnReceive to check for a mtID message
    Public blnMDT As Boolean = False            'Boolean for a MDT flag.  This is used in the
    'Comm1_OnReceive to check for a mtID message
    Public blnMDV As Boolean = False            'Boolean for a MDV flag.  This is used in the
    'Comm1_OnReceive to check for a mtID message
    Public strUSERappname As String 'AccuStep Application name
    Public strSettingsFile As String
    Public strInstDir As String            'Instalation path
    Public blnHideProgBar As Boolean = False    'Flag to Hide the upload progress bar during upgrades
    Public strCMDline As String             'used to retrieve command line arguments at program start
    Public blnFactory As Boolean = False        'Flag for factory tweaks true=allow factory settings
    'For Default user settings Set to false.
    Public blnDEBUG As Boolean = False          'Flag for debuggers, true=debug options enabled
    ''' <summary>
    ''' 13 is the carriage return character code.
    ''' </summary>
    Public iMsgTerm As Short = 13               'Set the message terminator character
    ' Constant for Factory Tweaks/cant find one in the API for FT_SetLatencyTimer
    Public Const FT_UNLCK As Integer = &HC800           'Constant for Factory Tweaks
    Public strCurAppVer As String            'String of the version number
    Public blnCWvalid As Boolean = False        'Flag for valid COM port scan connection
    Public strSend2ScptDbg As String        'Forces a send2Script call to be re-evaluated
    Public blnCAduelArg As Boolean = True      'Flag for the duel argument in the 2 SD card setup
    Public iApplicationIndex As Integer
    Public blnHasENC As Boolean = True          'PDI always has encoder
    Public clrLBLscanColor As Color = Color.Green
    Public clrLBLdefColor As Color = Color.Black
    Public strUpgd_File As String = ""           'Var for path/file name for upgrade
    Public strUpgFileDir As String = ""          'Var for path for upgrade
    Public strUpgrd_SafeFile As String = "*.LMD" 'Trunk file name for upgrades
    Public lngHistoryTime As Long
    Public blnAutoScaleLive As Boolean
#End Region


#Region "Plot Paramts"
    Public clrPlotBackColor As Color = Color.Black
    Public clrPlotPlotColor As Color = Color.LightGreen
#End Region

    Public strWrprInstallDir As String = ""    'WarpLMD install directory
    'CST File extensions to install the LMD application
    Public Const LMDXP_DEFPATH As String = "\LMDxP\Pulse Direction Interface.exe"
    ''' <summary>
    ''' Each default path starts with a separator. Joining one to a directory that already ends in a
    ''' separator gives a doubled one. The other programs are built under the checkout's top folder.
    ''' </summary>
    Public Const LMDXM_DEFPATH As String = "/004_MOTIONTerminal/src/bin/Debug/net48/MOTIONTerminal.exe"
    Public Const LMDXA_DEFPATH As String = "/003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe"
    Public Const LMDXE_DEFPATH As String = "/002_EthernetInterface/src/bin/Debug/net48/EthernetInterface.exe"

    ' Default setting for the LMD app paths
    Public strLMD_Ppath As String = LMDXP_DEFPATH
    Public strLMD_Mpath As String = LMDXM_DEFPATH
    Public strLMD_Apath As String = LMDXA_DEFPATH
    Public strLMD_Epath As String = LMDXE_DEFPATH

    'Used for the ask question return value (enter only once, used in modMsgBox)
#Region "Message Boz Return Variables"
    Public intPress As Short       'var for whether a question box OK/Cancelled was selected
    ''' <summary>
    ''' These equal the MsgBoxResult values, Ok = 1 through No = 7.
    ''' </summary>
    Public Const RETURN_OK As Integer = 1
    Public Const RETURN_CANCEL As Integer = 2
    Public Const RETURN_ABORT As Integer = 3
    Public Const RETURN_RETRY As Integer = 4
    Public Const RETURN_IGNORE As Integer = 5
    Public Const RETURN_YES As Integer = 6
    Public Const RETURN_NO As Integer = 7
#End Region

    Public Const DOWNLOAD_OK As Integer = 0
    Public Const DOWNLOAD_FAIL As Integer = 1
#Region "Constants for Msgbox icon display files"
    Public Const WARNING As String = "Warning.png"
    Public Const INFO As String = "info.png"
    Public Const HELP As String = "help.png"
    Public Const ERR As String = "error.png"
    Public Const PREFERENCES As String = "preferences.png"
#End Region

    Public blnDLwinEnb As Boolean

    ''' <summary>
    ''' Entry 0 is "0" rather than a rate, so the listed rates start at index 1.
    ''' </summary>
    Public strBDarray() As String = {"0", "4800", "9600", "19200", "38400", "115200"}   'COM Port Baud Rate Array
    'EM's array
    '---add level 4--- "4=Computer Friendly"
    Public strEMarray() As String = {"0=(default)-Full Duplex", "1=Half Duplex", "2=List/Print Only", "3=QD Immediate Cmd Echo", "4=Computer Friendly"}
    ''' <summary>
    ''' Not sorted, so a value's position differs from the value. Look entries up by value; iMSELdef
    ''' 256 sits at index 8.
    ''' </summary>
    Public iMSELarray() As Short = {1, 2, 4, 8, 16, 32, 64, 128, 256, 5, 10, 25, 50, 125, 250, 180, 100, 127, 200, 108}   'MSEL array
    ''' <summary>
    ''' Each entry begins with its own index, 0 to 9, matching FM_MIN..FM_MAX. iFMdef 2 selects the
    ''' third entry.
    ''' </summary>
    Public strFMarray() As String = {"0, (50nS/10MHz)", "1, (150nS/3.3MHz)", "2, (200nS/2.5MHz)", "3, (300nS/1.67MHz)", _
                                                "4, (500nS/1.0MHz)", "5, (900nS/555kHz)", "6, (1.7uS/294.1kHz)", _
                                                "7, (3.3uS/151kHz)", "8, (6.5uS/76.9kHz)", "9, (12.9uS/38.8kHz)"}  'FM array
    Public strCMarray() As String = {"0,  (Step/Dir)", "1,  (Quad.)", "2,  (CW/CCW)"}   'CM (Pulse/dir) array
    ''' <summary>
    ''' In these lists the number before "=" equals the entry's position, so a setting's value can
    ''' index its list directly, e.g. iFXdef 0 gives "0=None".
    ''' </summary>
    Public strASarray() As String = {"0=Off", "1=Fixed", "2=Variable", "3=Torque"}
    Public strASTarray() As String = {"0=Off", "1=Torque"}
    Public strFXarray() As String = {"0=None", "1=Encoder", "2=Motor", "3=Both"}
    Public strCAarray() As String = {"0", "1"} 'CA dual motor array
    Public strCBarray() As String = {"0= 1.1 FS", "1= 1.3 FS", "2= 1.5 FS", "3= 1.7 FS"}   'CB array
    Public strMUarray() As String = {"0=Off", "1=Use MU_Freq.", "2=Use MAX_Sys. Freq."} 'MU array
    ''' <summary>
    ''' Positions run 0 to 8, and the number after the comma equals the position.
    ''' </summary>
    Public strELarray() As String = {"100 line ,0", "200 line ,1", "250 line ,2", _
                                    "256 line ,3", "400 line ,4", "500 line ,5", _
                                    "512 line ,6", "1000 line ,7", "1024 line ,8"}   'EL array
    ''' <summary>
    ''' Index 0 is "FALSE" and index 1 is "TRUE", so an ID value of 0 or 1 indexes this list
    ''' directly.
    ''' </summary>
    Public strIDarray() As String = {"FALSE", "TRUE"}   'ID array
    ''' <summary>
    ''' Index 0 is a prompt. Indexes 1 to 4 match PULSE_DIR, SPEED_OSC, TORQUE and VELOCITY.
    ''' </summary>
    Public strAPPary() As String = {"Select Application", "1 - Pulse/direction", "2 - Speed control", _
                                    "3 - Torque mode", "4 - Velocity control"}
    'Dummy variables
    Public strErrCodearray() As String = {"No error", "1", "2", "3", "4", "5", "6", "7", "8", _
                                          "9", "10", "11", "12", "13", "14", "15", "16", "17", _
                                          "18", "19", "Tried to SET Unknown Variable/Flag", _
                                          "Tried to SET to an incorrect value", _
                                          "Initial velocity set greater than or equal to Final velocity", _
                                          "Final velocity set less than or equal to Initial velocity", _
                                          "Illegal Data Entered", "Variable or Flag is Read Only", _
                                           "Analog center set greater than or equal to Analog full scale", _
                                           "Analog full scale set less than or equal to Analog center", _
                                           "28", "29", "30", "31", "32", "33", "34", "Trying to Print Illegal variable or flag", "36", _
                                           "Command, Variable or Flag not available", "38", "39", "FLASH Check Sum Fault", _
                                            "Boot Data Blank", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", _
                                            "53", "54", "55", "56", "57", "58", "59", "Tried to Enter Unknown Command", _
                                            "Trying to set an illegal baud rate", "62", "Character over run", "64", "65", "66", _
                                            "67", "68", "69", "Internal Temperature Warning", _
                                            "Internal OVER TEMP Fault, Disabling bridge driver", "SAVE while Moving is not allowed", _
                                            "Drive Phase Over Current", "74", "75", _
                                            "MSEL set too low for 'System speed' setting", _
                                            "Final velocity or Initial velocity or Slew too large for selected MSEL", "78", _
                                            "Plus V out of range (too high, too low)", "Stall detected", _
                                            "81", "82", "83", "84", "85", "86", "87", "Motion Stopped by STOP/START SW.", _
                                            "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", _
                                            "Configuration Test Done - Encoder Res. Mismatch", _
                                            "Configuration Test Done - Encoder Dir Wrong", _
                                            "Configuration Test Done - Encoder Res + Dir Wrong", "Configuration Test NOT Done - Drive not enabled", _
                                            "Hybrid Locked Rotor", "Hybrid lead/lag counter has reached 32 bit limit", "Hybrid lead limit has ben reached", _
                                            "Hybrid lag limit has ben reached", "Lead/lag counts accumulated", "Hybrid calibration failed", _
                                            "Application type is set for torque mode", _
                                            "SLEWs are not allowed while calibration is in progress", "Calibration not allowed while in Motion", _
                                            "Hybrid factory calibration failed", _
                                            "114", "115", "116", "117", "118", "119", "120", "121", "122", "123", "124", "125"}

    ''' <summary>
    ''' Sets both the width of Dec2Bin's output and its range guard. It is a variable rather than a
    ''' constant, so changing it at run time changes both.
    ''' </summary>
    Public MAXPOWER As Short = 8
    Public blnVerifyWR As Boolean = False 'Flag to execute the verify write routine.
    Public blnShowAppChangeWarning As Boolean = True
    Public blnMForce As Boolean = False        'Flag to enable MF lower bound limits
    Public blnSSspeed As Boolean = True        'Flag to display or not System Speed Velocity units
    'Defaults Global Constants
    Public Const PULSE_DIR As Integer = 1
    Public Const SPEED_OSC As Integer = 2
    Public Const TORQUE As Integer = 3
    Public Const VELOCITY As Integer = 4
    'Communication variables
    Public Const COM_DELAY As Integer = 75
    'Flags and Variables
    Public iMM As Short
    ''' <summary>
    ''' Each parameter has a plain copy, a ...new copy and a ...prev copy. ReadXML fills only the
    ''' ...prev copies and WriteXML saves only the plain ones. A load followed by a save therefore
    ''' writes the plain values, unless other code copies ...prev into them in between.
    ''' </summary>
    Public iMMnew As Short
    Public iMMprev As Short
    Public intBD As Integer
    Public intBDnew As Integer
    Public intBDprev As Integer
    Public iCE As Short
    Public iCEnew As Short
    Public iCEprev As Short
    Public iCK As Short
    Public iCKnew As Short
    Public iCKprev As Short
    Public iDG As Short
    Public iDGnew As Short
    Public iDGprev As Short
    Public strDN As String
    Public strDNnew As String
    Public strDNprev As String
    Public iEM As Short
    Public iEMnew As Short
    Public iEMprev As Short
    Public strPN As String
    Public strPNnew As String
    Public strPNprev As String
    Public iPY As Short
    Public iPYnew As Short
    Public iPYprev As Short
    Public iQD As Short
    Public iQDnew As Short
    Public iQDprev As Short
    Public strSN As String
    Public strSNnew As String
    Public strSNprev As String
    Public iES As Short
    Public iESnew As Short
    Public iESprev As Short
    Public iDE As Short
    Public iDEnew As Short
    Public iDEprev As Short
    Public intHT As Integer
    Public intHTnew As Integer
    Public intHTprev As Integer
    Public iRC As Short
    Public iRCnew As Short
    Public iRCprev As Short
    Public iHC As Short
    Public iHCnew As Short
    Public iHCprev As Short
    Public iMSEL As Short
    Public iMSELnew As Short
    Public iMSELprev As Short
    Public intA As Integer
    Public intAnew As Integer
    Public intAprev As Integer
    Public intD As Integer
    Public intDnew As Integer
    Public intDprev As Integer
    Public u16MT As UInt16
    Public u16MTnew As UInt16
    Public u16MTprev As UInt16
    Public iMV As Short
    Public iMVnew As Short
    Public iMVprev As Short
    Public intV As Integer
    Public intVnew As Integer
    Public intVprev As Integer
    Public iVC As Short
    Public iVCnew As Short
    Public iVCprev As Short
    Public intVI As Integer
    Public intVInew As Integer
    Public intVIprev As Integer
    Public intVM As Integer
    Public intVMnew As Integer
    Public intVMprev As Integer
    Public intSL As Integer
    Public intSLnew As Integer
    Public intSLprev As Integer
    Public iVF As Short
    Public iVFnew As Short
    Public iVFprev As Short
    Public lngC1 As Long
    Public lngC1new As Long
    Public lngC1prev As Long
    Public lngC2 As Long
    Public lngC2new As Long
    Public lngC2prev As Long
    Public iFE As Short
    Public iFEnew As Short
    Public iFEprev As Short
    Public iFM As Short
    Public iFMnew As Short
    Public iFMprev As Short
    Public iCM As Short
    Public iCMnew As Short
    Public iCMprev As Short
    Public iCW As Short
    Public iCWnew As Short
    Public iCWprev As Short
    Public iSD As Short
    Public iSDnew As Short
    Public iSDprev As Short
    Public iID As Short
    Public iIDnew As Short
    Public iIDprev As Short
    Public iDD As Short
    Public iDDnew As Short
    Public iDDprev As Short
    Public intAO As Integer
    Public intAOnew As Integer
    Public intAOprev As Integer
    Public iCI As Short
    Public iCInew As Short
    Public iCIprev As Short
    Public iLS As Short
    Public iLSnew As Short
    Public iLSprev As Short
    Public iSP As Short
    Public iSPnew As Short
    Public iSPprev As Short
    Public iEA As Short
    Public iEAnew As Short
    Public iEAprev As Short
    Public iIA As Short
    Public iIAnew As Short
    Public iIAprev As Short
    Public iWT As Short
    Public iWTnew As Short
    Public iWTprev As Short
    Public iAS As Short
    Public iASnew As Short
    Public iASprev As Short
    Public iEL As Short
    Public iELnew As Short
    Public iELprev As Short
    Public iCA As Short
    Public iCAnew As Short
    Public iCAprev As Short
    Public iCA2 As Short
    Public iCA2new As Short
    Public iCA2prev As Short
    Public iCC As Short
    Public iCCnew As Short
    Public iCCprev As Short
    Public u16CT As UInt16
    Public u16CTnew As UInt16
    Public u16CTprev As UInt16
    Public iCB As Short
    Public iCBnew As Short
    Public iCBprev As Short
    Public intLL As Integer
    Public intLD As Integer
    Public intLDnew As Integer
    Public intLDprev As Integer
    Public intLG As Integer
    Public intLGnew As Integer
    Public intLGprev As Integer
    Public iLR As Short
    Public u16LT As UInt16
    Public u16LTnew As UInt16
    Public u16LTprev As UInt16
    Public strMU As String
    Public strMUnew As String
    Public strMUprev As String
    Public intMF As Integer
    Public intMFnew As Integer
    Public intMFprev As Integer
    Public iST As Short
    Public iTQ As Short
    Public iTQnew As Short
    Public iTQprev As Short
    Public iT As Short
    Public intSS As Integer
    Public intSSnew As Integer
    Public intSSprev As Integer
    Public iAF As Short
    Public iAFnew As Short
    Public iAFprev As Short
    Public iAC As Short
    Public iACnew As Short
    Public iACprev As Short
    Public iAD As Short
    Public iADnew As Short
    Public iADprev As Short
    Public iAA As Short
    Public iAAnew As Short
    Public iAAprev As Short
    Public iAM As Short
    Public iAMnew As Short
    Public iAMprev As Short
    Public iAI As Short
    Public iFX As Short
    Public iFXnew As Short
    Public iFXprev As Short
    Public strAV As String
    Public strBV As String
    Public iI1 As Short
    Public iI2 As Short
    Public iI3 As Short
    Public iI4 As Short
    Public iI5 As Short
    Public iI6 As Short
    Public iI7 As Short
    Public iI8 As Short
    Public iI9 As Short
    Public iI10 As Short
    Public iI11 As Short
    Public iI12 As Short
    Public iI13 As Short
    Public iI14 As Short
    Public iO1 As Short
    Public iO1new As Short
    Public iO1prev As Short
    Public iO2 As Short
    Public iO2new As Short
    Public iO2prev As Short
    Public iO3 As Short
    Public iO3new As Short
    Public iO3prev As Short
    Public iO4 As Short
    Public iO4new As Short
    Public iO4prev As Short
    Public iO5 As Short
    Public iO5new As Short
    Public iO5prev As Short
    Public iO6 As Short
    Public iO6new As Short
    Public iO6prev As Short
    Public iO7 As Short
    Public iO7new As Short
    Public iO7prev As Short
    Public iO8 As Short
    Public iO8new As Short
    Public iO8prev As Short
    Public iO9 As Short
    Public iO9new As Short
    Public iO9prev As Short
    Public iO10 As Short
    Public iO10new As Short
    Public iO10prev As Short
    Public iO11 As Short
    Public iO11new As Short
    Public iO11prev As Short
    Public iO12 As Short
    Public iO12new As Short
    Public iO12prev As Short
    Public iO13 As Short
    Public iO13new As Short
    Public iO13prev As Short
    Public iO14 As Short
    Public iO14new As Short
    Public iO14prev As Short
    Public strPW As String
    Public strPWnew As String
    Public strPWprev As String
    Public iPW1 As Short
    Public iPW2 As Short
    Public iPW3 As Short
    Public iPW4 As Short
    Public strOPT As String
    Public strOPTnew As String
    Public strOPTprev As String
    Public iOPT1 As Short
    Public iOPT2 As Short
    Public iOPT3 As Short

    'Default values for the Global parameters described above.
    Public iMMdef As Integer = 1
    ''' <summary>
    ''' Every default that has limits below lies inside them. For example, intSSdef 2500000 is
    ''' within SS_MIN..SS_MAX (46512 to 2560000), and iAFdef 4095 equals AF_MAX. Keep them inside
    ''' when changing either side.
    ''' </summary>
    Public intBDdef As Integer = 96
    Public iCEdef As Short = 1
    Public iCKdef As Short = 0
    Public iDGdef As Short = 1
    Public strDNdef As String = "33"
    Public iEMdef As Short = 0
    Public iPYdef As Short = 0
    Public iQDdef As Short = 0
    Public iESdef As Short = 1
    Public iDEdef As Short = 3
    Public intHTdef As Integer = 500
    Public iRCdef As Short = 25
    Public iHCdef As Short = 5
    Public iMSELdef As Short = 256
    Public intAdef As Integer = 1000000
    Public intDdef As Integer = 1000000
    Public u16MTdef As UInt16 = 0
    Public iMVdef As Short = 0
    Public intVdef As Integer = 0
    Public iVCdef As Short = 0
    Public intVIdef As Integer = 1000
    Public intVMdef As Integer = 768000
    Public intSLdef As Integer = 0
    Public iVFdef As Short = 100
    Public lngC1def As Long = 0
    Public lngC2def As Long = 0
    Public iFEdef As Short = 0
    Public iFMdef As Short = 2
    Public iCMdef As Short = 0
    Public iCWdef As Short = 2
    Public iSDdef As Short = 0
    Public iIDdef As Short = 0
    Public iDDdef As Short = 0
    Public intAOdef As Integer = 8
    Public iCIdef As Short = 0
    Public iLSdef As Short = 0
    Public iSPdef As Short = 1
    Public iEAdef As Short = 1
    Public iIAdef As Short = 0
    Public iWTdef As Short = 80
    Public iASdef As Short = 0
    Public iELdef As Short = 1000
    Public iCAdef As Short = 1
    Public iCA2def As Short = 0
    Public iCCdef As Short = 100
    Public u16CTdef As UInt16 = 250
    Public iCBdef As Short = 1
    Public intLDdef As Integer = 102400
    Public intLGdef As Integer = 102400
    Public u16LTdef As UInt16 = 2000
    Public strMUdef As String = "0"
    Public intMFdef As Integer = 768000
    Public iTQdef As Integer = 25
    Public intSSdef As Integer = 2500000
    Public iAFdef As Short = 4095
    Public iACdef As Short = 0
    Public iADdef As Short = 0
    Public iAAdef As Short = 1
    Public iAMdef As Short = 0
    Public iFXdef As Short = 0
    Public iO1def As Short = 0
    Public iO2def As Short = 0
    Public strPWdef As String = "204,90,170,34"
    Public strOPTdef As String = "255,254,255"

    'Parameter Boundaries
    'Direct Variable Boundaries
    Public Const ER_OVERVOLTAGE As Integer = 79
    ''' <summary>
    ''' ER_OVERVOLTAGE above equals the position of "Plus V out of range" in strErrCodearray. Each
    ''' entry in that array sits at the index of its error code, from 0 to 125, so codes above 125
    ''' have no entry. The limits below are strings, so compare them only after converting to
    ''' numbers: as text, "9" sorts after "1000".
    ''' </summary>
    Public Const AA_MIN As String = "1"
    Public Const AA_MAX As String = "1000"
    Public Const AD_MIN As String = "0"
    Public Const AD_MAX As String = "255"
    Public Const AF_MIN As String = "1"
    Public Const AF_MAX As String = "4095"
    Public Const AC_MIN As String = "0"
    ''' <summary>
    ''' Not a number, so it cannot be converted directly. It ties AC's upper limit to AF: with AF at
    ''' its default 4095, AC may be at most 4094.
    ''' </summary>
    Public Const AC_MAX As String = "AF - 1"
    Public Const DD_MIN As String = "0"
    Public Const DD_MAX As String = "255"
    Public Const FE_MIN As String = "0"
    Public Const FE_MAX As String = "255"
    Public Const SD_MIN As String = "0"
    Public Const SD_MAX As String = "255"
    ''' <summary>
    ''' 2147483647 is Int32.MaxValue, the largest value intAO, intLD and intLG can hold.
    ''' </summary>
    Public Const AO_MIN As String = "0"
    Public Const AO_MAX As String = "2147483647"
    Public Const A_MIN As String = "66"
    Public Const A_MAX As String = "1100000000"
    Public Const D_MIN As String = "66"
    Public Const D_MAX As String = "1100000000"
    Public Const FM_MIN As String = "0"
    Public Const FM_MAX As String = "9" 'Changed
    Public Const HC_MIN As String = "0"
    Public Const HC_MAX As String = "100"
    Public Const HT_MIN As String = "0"
    Public Const HT_MAX As String = "65535"
    ''' <summary>
    ''' 65535 is UInt16.MaxValue, the full range of u16MT and u16LT.
    ''' </summary>
    Public Const MT_MIN As String = "0"
    Public Const MT_MAX As String = "65535"
    Public Const RC_MIN As String = "1"
    Public Const RC_MAX As String = "100"
    Public Const TQ_MIN As String = "1"
    Public Const TQ_MAX As String = "100"
    ''' <summary>
    ''' TS has exactly the same range as SS, 46512 to 2560000.
    ''' </summary>
    Public Const TS_MIN As String = "46512"
    Public Const TS_MAX As String = "2560000"
    Public Const VF_MIN As String = "0"
    Public Const VF_MAX As String = "1000"
    Public Const VI_MIN As String = "1"
    Public Const VI_MAX As String = "2560000"
    Public Const VM_MIN As String = "1"
    Public Const VM_MAX As String = "2560000"
    Public Const WT_MIN As String = "0"
    Public Const WT_MAX As String = "84"
    Public Const CC_MIN As String = "1"
    Public Const CC_MAX As String = "100"
    Public Const CT_MIN As String = "2"
    Public Const CT_MAX As String = "5000"
    Public Const LD_MIN As String = "0"
    Public Const LD_MAX As String = "2147483647"
    Public Const LG_MIN As String = "0"
    Public Const LG_MAX As String = "2147483647"
    Public Const LT_MIN As String = "2"
    Public Const LT_MAX As String = "65535"
    Public Const MF_MIN As String = "367"
    Public Const MF_MAX As String = "4800000"
    Public Const SS_MIN As String = "46512"
    Public Const SS_MAX As String = "2560000"
    'Parameter Boundaries Ends.

#Region "Functions Go here"

    ''' <summary>
    ''' Returns MAXPOWER characters, most significant bit first, taken from the low MAXPOWER bits of
    ''' iDecm. Values of 2^MAXPOWER (256 with MAXPOWER at 8) or more show a message box and return
    ''' "11111111". iDecm is not changed, although it is ByRef.
    ''' </summary>
    Public Function Dec2Bin(ByRef iDecm As Short) As String
        ' version 1.0 (7/14/09)
        'Convert an integer value to an 8 bit string. It returns a string consisting of the
        'binary value corresponding to the incoming "iDecm" integer.
        'For example: Dec2Bin(192=C0h) returns "11000000"
        'When working with bit masking, assign this Binary strings to a Short variable to work with them.

        Dim k As Integer
        Dim strBinary As String = ""
        Dim iDec As Integer

        iDec = iDecm

        If iDec >= Math.Pow(2, MAXPOWER) Then
            MsgBox("Error in [Dec2Bin] method. Number must be smaller than " & Str(Math.Pow(2, MAXPOWER)))
            Return "11111111"
        End If

        ' Example: 5 gives "00000101". Negative input passes the guard and yields its low bits in
        ' two's complement. So -1 also gives "11111111", the same text the guard returns for an
        ' oversized value.
        For k = MAXPOWER - 1 To 0 Step -1
            ' Math.Pow returns Double. With Option Strict Off the And converts both sides to whole
            ' numbers, and any nonzero result counts as True.
            If (iDec And Math.Pow(2, k)) Then
                strBinary &= "1"
            Else
                strBinary &= "0"
            End If
        Next k
        Return strBinary

    End Function

    ''' <summary>
    ''' Returns the low byte of the negated sum of character codes. With iMaskBit at 0, the codes
    ''' plus the result add up to a multiple of 256. Example: "AB" sums to 65 + 66 = 131 and returns
    ''' 125; 131 + 125 = 256. An empty string returns 0, or iMaskBit alone. Omitting iMaskBit passes
    ''' Nothing, which is 0 for a Short.
    ''' </summary>
    Public Function CaclCHK_SUM(ByVal strString2Send As String, Optional ByVal iMaskBit As Short = Nothing) As Short
        'Routine to calculate the check sum of the string to send to the module
        Dim k As Short
        Dim iCharNum As Short
        Dim iCHKSUMstring As Short
        Dim strCKname As String

        iCharNum = Len(strString2Send)

        For k = 1 To iCharNum
            ' The running sum is a Short, so this assignment throws OverflowException once the sum
            ' passes 32767, and this routine does not catch it. If every code is 127, that happens
            ' on the 259th character.
            iCHKSUMstring = iCHKSUMstring + Asc(Mid(strString2Send, k, 1))
        Next k
        ' Multiplication binds tighter than And, so this is (-sum) And &HFF, always 0 to 255.
        strCKname = CStr(iCHKSUMstring * -1 And &HFF)
        ' The mask is ORed in after the byte is formed. Mask bits above &HFF pass straight into
        ' the result.
        strCKname = CStr(Val(strCKname) Or iMaskBit)

        'convert the string to integer so the functions calling this routine compare values.
        Return CShort(strCKname)

    End Function

    ''' <summary>
    ''' Waits by pumping the message loop until iTimed_Out becomes nonzero or frmMain.tDelay is
    ''' disabled. Nothing in this routine changes either one inside the loop, so the wait ends only
    ''' when other code, such as the timer's Tick handling, does.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer)
        'A delay function to be used for the communications that dodges the threads. It is
        'a millisecond based routine.
        iTimed_Out = 0
        ' A Windows Forms Timer rejects an Interval below 1 with ArgumentOutOfRangeException.
        ' Because iTik is ByRef, a zero or negative argument variable is also changed to 1 in the
        ' caller.
        If (iTik <= 0) Then iTik = 1
        frmMain.tDelay.Interval = iTik
        frmMain.tDelay.Enabled = True
        Do
            ' DoEvents lets other UI events run during the wait. If one of them calls msDelay
            ' again, that call restarts the shared tDelay and clears iTimed_Out. When it returns
            ' it leaves the timer disabled, so the outer wait ends together with the inner one.
            System.Windows.Forms.Application.DoEvents()
        Loop Until iTimed_Out <> 0 Or Not frmMain.tDelay.Enabled

        'redundant refreshes
        frmMain.tDelay.Enabled = False
        iTimed_Out = 0

    End Sub

    ''' <summary>
    ''' Loads values into the ...prev variables only; the plain and ...new variables are left as
    ''' they are. The first failure stops the load. Entries already read keep their new values,
    ''' later ones keep whatever they held, and a message box names the failing entry.
    ''' </summary>
    Public Sub ReadXML(ByVal strXMLfile As String)

        'This subroutine reads the XML settings file and updates the global variables
        'used throughout the application. Opens the strXMLfile, parses it and displays
        'the variables on the GUI elements
        Dim strLastGood As String = "/ Open File"
        Try
            'Open xml File
            Initialize(strXMLfile)

            strLastGood = "'MM'"
            ' CType, CInt and CUShort throw on text that is not a number or does not fit the
            ' target type, which ends the load at that entry.
            iMMprev = CType(GetMnemonic("iMM"), Short)
            strLastGood = "'BD'"
            intBDprev = CInt(GetMnemonic("intBD"))
            strLastGood = "'CE'"
            iCEprev = CType(GetMnemonic("iCE"), Short)
            strLastGood = "'CK'"
            iCKprev = CType(GetMnemonic("iCK"), Short)
            strLastGood = "'DG'"
            iDGprev = CType(GetMnemonic("iDG"), Short)
            strLastGood = "'DN'"
            strDNprev = GetMnemonic("strDN")
            strLastGood = "'EM'"
            iEMprev = CType(GetMnemonic("iEM"), Short)
            strLastGood = "'PY'"
            iPYprev = CType(GetMnemonic("iPY"), Short)
            strLastGood = "'QD'"
            iQDprev = CType(GetMnemonic("iQD"), Short)
            strLastGood = "'ES'"
            iESprev = CType(GetMnemonic("iES"), Short)
            strLastGood = "'DE'"
            iDEprev = CType(GetMnemonic("iDE"), Short)
            strLastGood = "'MS'"
            iMSELprev = CType(GetMnemonic("iMSEL"), Short)
            strLastGood = "'HT'"
            intHTprev = CInt(GetMnemonic("intHT"))
            strLastGood = "'RC'"
            iRCprev = CType(GetMnemonic("iRC"), Short)
            strLastGood = "'HC'"
            iHCprev = CType(GetMnemonic("iHC"), Short)
            strLastGood = "'A'"
            intAprev = CInt(GetMnemonic("intA"))
            strLastGood = "'D'"
            intDprev = CInt(GetMnemonic("intD"))
            strLastGood = "'MT'"
            u16MTprev = CUShort(GetMnemonic("u16MT"))
            strLastGood = "'VI'"
            intVIprev = CInt(GetMnemonic("intVI"))
            strLastGood = "'VM'"
            intVMprev = CInt(GetMnemonic("intVM"))
            strLastGood = "'VF'"
            iVFprev = CType(GetMnemonic("iVF"), Short)
            strLastGood = "'SL'"
            intSLprev = CInt(GetMnemonic("intSL"))
            strLastGood = "'FE'"
            iFEprev = CType(GetMnemonic("iFE"), Short)
            strLastGood = "'FM'"
            iFMprev = CType(GetMnemonic("iFM"), Short)
            strLastGood = "'CM'"
            iCMprev = CType(GetMnemonic("iCM"), Short)
            strLastGood = "'CI'"
            iCIprev = CType(GetMnemonic("iCI"), Short)
            strLastGood = "'SD'"
            iSDprev = CType(GetMnemonic("iSD"), Short)
            strLastGood = "'ID'"
            iIDprev = CType(GetMnemonic("iID"), Short)
            strLastGood = "'DD'"
            iDDprev = CType(GetMnemonic("iDD"), Short)
            strLastGood = "'AO'"
            intAOprev = CInt(GetMnemonic("intAO"))
            strLastGood = "'SP'"
            iSPprev = CType(GetMnemonic("iSP"), Short)
            strLastGood = "'EA'"
            iEAprev = CType(GetMnemonic("iEA"), Short)
            strLastGood = "'IA'"
            iIAprev = CType(GetMnemonic("iIA"), Short)
            strLastGood = "'WT'"
            iWTprev = CType(GetMnemonic("iWT"), Short)
            strLastGood = "'AS'"
            iASprev = CType(GetMnemonic("iAS"), Short)
            strLastGood = "'EL'"
            iELprev = CType(GetMnemonic("iEL"), Short)
            strLastGood = "'CB'"
            iCBprev = CType(GetMnemonic("iCB"), Short)
            strLastGood = "'LD'"
            intLDprev = CInt(GetMnemonic("intLD"))
            strLastGood = "'LG'"
            intLGprev = CInt(GetMnemonic("intLG"))
            strLastGood = "'LT'"
            u16LTprev = CUShort(GetMnemonic("u16LT"))
            strLastGood = "'MU'"
            strMUprev = GetMnemonic("strMU")
            strLastGood = "'MF'"
            intMFprev = CInt(GetMnemonic("intMF"))
            strLastGood = "'TQ'"
            iTQprev = CType(GetMnemonic("iTQ"), Short)
            strLastGood = "'SS'"
            intSSprev = CInt(GetMnemonic("intSS"))
            strLastGood = "'AF'"
            iAFprev = CType(GetMnemonic("iAF"), Short)
            strLastGood = "'AC'"
            iACprev = CType(GetMnemonic("iAC"), Short)
            strLastGood = "'AD'"
            iADprev = CType(GetMnemonic("iAD"), Short)
            strLastGood = "'AA'"
            iAAprev = CType(GetMnemonic("iAA"), Short)
            strLastGood = "'AM'"
            iAMprev = CType(GetMnemonic("iAM"), Short)
            strLastGood = "'FX'"
            iFXprev = CType(GetMnemonic("iFX"), Short)
            strLastGood = "'SL'"
            intSLprev = CInt(GetMnemonic("intSL"))

            strLastGood = "'SL'"

        Catch ex As Exception
            MsgBox("An incomplete/corrupt 'Settings' file failed to load " & strLastGood & vbCrLf & _
                   "in file: " & strXMLfile & "." & vbCrLf & _
                   "--------------------------------------------------------------------" & vbCrLf & _
                   ex.ToString, vbCritical, "Error Retrieving Mnemonics")
        End Try

    End Sub

    ''' <summary>
    ''' Saves the plain variables, not the ...prev or ...new ones. Key names must match those
    ''' ReadXML asks for, or a value will not round trip.
    ''' </summary>
    Public Sub WriteXML(ByVal strXMLfile As String)
        'Subroutine to create the 'settings.xml' file to store the settings. This
        'routine saves the current setup.
        Try
            Initialize(strXMLfile)

            SetMnemonic("iMM", CStr(iMM))
            SetMnemonic("intBD", CStr(intBD))
            SetMnemonic("iCE", CStr(iCE))
            SetMnemonic("iCK", CStr(iCK))
            SetMnemonic("iDG", CStr(iDG))
            SetMnemonic("strDN", strDN)
            SetMnemonic("iEM", CStr(iEM))
            SetMnemonic("iPY", CStr(iPY))
            SetMnemonic("iQD", CStr(iQD))
            SetMnemonic("iES", CStr(iES))
            SetMnemonic("iDE", CStr(iDE))
            SetMnemonic("iMSEL", CStr(iMSEL))
            SetMnemonic("intHT", CStr(intHT))
            SetMnemonic("iRC", CStr(iRC))
            SetMnemonic("iHC", CStr(iHC))
            SetMnemonic("intA", CStr(intA))
            SetMnemonic("intD", CStr(intD))
            SetMnemonic("u16MT", CStr(u16MT))
            SetMnemonic("intVI", CStr(intVI))
            SetMnemonic("intVM", CStr(intVM))
            SetMnemonic("iVF", CStr(iVF))
            ' SL is stored as 0 unless blnFactory is set.
            If blnFactory Then  'is set to TRUE in Factory tweaks frmSave
                SetMnemonic("intSL", CStr(intSL))
            Else
                SetMnemonic("intSL", "0")
            End If
            SetMnemonic("iFE", CStr(iFE))
            SetMnemonic("iFM", CStr(iFM))
            SetMnemonic("iCM", CStr(iCM))
            SetMnemonic("iCI", CStr(iCI))
            SetMnemonic("iSD", CStr(iSD))
            SetMnemonic("iID", CStr(iID))
            SetMnemonic("iDD", CStr(iDD))
            SetMnemonic("intAO", CStr(intAO))
            SetMnemonic("iSP", CStr(iSP))
            SetMnemonic("iEA", CStr(iEA))
            SetMnemonic("iIA", CStr(iIA))
            SetMnemonic("iWT", CStr(iWT))
            SetMnemonic("iAS", CStr(iAS))
            SetMnemonic("iEL", CStr(iEL))
            SetMnemonic("iCB", CStr(iCB))
            SetMnemonic("intLD", CStr(intLD))
            SetMnemonic("intLG", CStr(intLG))
            SetMnemonic("u16LT", CStr(u16LT))
            SetMnemonic("strMU", strMU)
            SetMnemonic("intMF", CStr(intMF))
            SetMnemonic("iTQ", CStr(iTQ))
            SetMnemonic("intSS", CStr(intSS))
            SetMnemonic("iAF", CStr(iAF))
            SetMnemonic("iAC", CStr(iAC))
            SetMnemonic("iAD", CStr(iAD))
            SetMnemonic("iAA", CStr(iAA))
            SetMnemonic("iAM", CStr(iAM))
            SetMnemonic("iFX", CStr(iFX))
            'Strings
            SetMnemonic("strPW", strPW) 'PW needs it for saving the state after programming new flash.

            ' Reached only if every SetMnemonic succeeded. Any exception shows its text and skips
            ' xSave.
            xSave()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region
End Module
