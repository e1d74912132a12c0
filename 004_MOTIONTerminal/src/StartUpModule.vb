' Collects the program's shared definitions in one module: TFTP and Win32 constants, character and
' key codes, bit masks, four kernel32 imports and a large set of global fields that other code
' reads and writes directly. No procedures run here; the only code is a read-only property that
' hands back strApp_Dir. Because every field is shared program-wide, one form or routine can
' change state that another depends on, so callers must assign fields in a workable order, such as
' sizing an array before anything indexes it. Fields declared as arrays without bounds stay
' Nothing until other code assigns or ReDims them.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports VELLENO_CommPort
Imports System.Security.AccessControl
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Windows.Forms

''' <summary>
''' Being a Module, every member is shared and usable unqualified anywhere in the project; the New
''' and value initializers below run once, before the module is first used, so those objects are
''' never Nothing unless code later replaces them.
''' </summary>
Module StartUpModule
#Region "UDP/TP Server stuff from VELLENO TP Comm Server"
    ' declare for TFTP capabilities
    Friend Const TFTP_PORT As Integer = 69
    Friend Const BOOT_CLIENT As Integer = 68
    ''' <summary>
    ''' Receive buffer size in bytes; a standard TFTP data packet (a 4-byte header plus a 512-byte
    ''' block) fits inside it.
    ''' </summary>
    Friend Const MAX_RECVBUF As Integer = 1024
    Friend Const TFTP_DATA_PORT As Integer = 504

    ' Opcode values
    Friend Const TFTP_RRQ As Integer = 1
    ''' <summary>
    ''' With TFTP_RRQ above, these follow the TFTP opcode numbering; on the wire the opcode is the
    ''' first two bytes, big-endian, so a write request starts with bytes 0 and 2.
    ''' </summary>
    Friend Const TFTP_WRQ As Integer = 2
    Friend Const TFTP_DATA As Integer = 3
    Friend Const TFTP_ACK As Integer = 4
    Friend Const TFTP_ERR As Integer = 5

    ' Error codes:
    '0-    Not defined, see error message (if any).
    '1-    File not found.
    '2-    Access violation.
    '3-    Disk full or allocation exceeded.
    '4-    Illegal TFTP operation.
    '5-    Unknown transfer ID.
    '6-    File already exists.
    '7-    No such user.
    Friend Const STR_ERR_CODES As String = "0-    Not defined, see error message (if any)." & vbCrLf & "1-    File not found." & vbCrLf & "2-    Access violation." & vbCrLf & _
                                           "3-    Disk full or allocation exceeded." & vbCrLf & "4-    Illegal TFTP operation." & vbCrLf & "5-    Unknown transfer ID." & vbCrLf & _
                                           "6-    File already exists." & vbCrLf & "7-    No such user."
    Friend Const TCP_NODELAY As Long = &H1               ' Don't delay send to coalesce packets

    ' Dictionary of Win 32 Requestors
    Public Const DELETE As Integer = &H10000
    Public Const READ_CONTROL As Integer = &H20000
    Public Const WRITE_DAC As Integer = &H40000
    Public Const WRITE_OWNER As Integer = &H80000
    Public Const SYNCHRONIZE As Integer = &H100000
    Public Const FILE_SHARE_READ As Integer = &H1
    Public Const FILE_SHARE_WRITE As Integer = &H2
    Public Const STANDARD_RIGHTS_READ As Integer = (READ_CONTROL)
    Public Const STANDARD_RIGHTS_WRITE As Integer = (READ_CONTROL)
    Public Const STANDARD_RIGHTS_EXECUTE As Integer = (READ_CONTROL)
    ''' <summary>
    ''' Equals DELETE Or READ_CONTROL Or WRITE_DAC Or WRITE_OWNER: &amp;H10000 + &amp;H20000 +
    ''' &amp;H40000 + &amp;H80000 = &amp;HF0000; STANDARD_RIGHTS_ALL adds SYNCHRONIZE to give
    ''' &amp;H1F0000.
    ''' </summary>
    Public Const STANDARD_RIGHTS_REQUIRED As Integer = &HF0000
    Public Const STANDARD_RIGHTS_ALL As Integer = &H1F0000
    Public Const SECTION_QUERY As Integer = &H1
    Public Const SECTION_MAP_WRITE As Integer = &H2
    Public Const SECTION_MAP_READ As Integer = &H4
    Public Const SECTION_MAP_EXECUTE As Integer = &H8
    Public Const SECTION_EXTEND_SIZE As Integer = &H10
    ''' <summary>
    ''' Works out to &amp;HF0000 Or &amp;H1F = &amp;HF001F, the required rights plus all five
    ''' section bits.
    ''' </summary>
    Public Const SECTION_ALL_ACCESS As Integer = (STANDARD_RIGHTS_REQUIRED Or SECTION_QUERY Or SECTION_MAP_WRITE Or _
                                            SECTION_MAP_READ Or SECTION_MAP_EXECUTE Or SECTION_EXTEND_SIZE)
    ''' <summary>
    ''' The FILE_MAP values alias the section rights, so FILE_MAP_COPY here has the same value, 1,
    ''' as SECTION_QUERY.
    ''' </summary>
    Public Const FILE_MAP_COPY As Integer = SECTION_QUERY
    Public Const FILE_MAP_WRITE As Integer = SECTION_MAP_WRITE
    Public Const FILE_MAP_READ As Integer = SECTION_MAP_READ
    Public Const FILE_MAP_ALL_ACCESS As Integer = SECTION_ALL_ACCESS
    ''' <summary>
    ''' As a VB hex literal &amp;H80000000 is an Integer of value -2147483648; the bit pattern is
    ''' what the Win32 call sees, so the negative sign does no harm when these are combined with Or.
    ''' </summary>
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const CREATE_ALWAYS As Integer = 2
    Public Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Public Const FILE_FLAG_RANDOM_ACCESS As Integer = &H10000000
    ''' <summary>
    ''' Typed Long with a Long suffix, unlike the Integer rights above, so passing it where an
    ''' Integer is declared needs a conversion.
    ''' </summary>
    Public Const PAGE_READWRITE As Long = &H4&
    ' trapping key codes
    Friend Const USERIN As Integer = 0
    Friend Const HOME As Integer = 1
    Friend Const LIMITP As Integer = 2
    Friend Const LIMITM As Integer = 3
    Friend Const GO As Integer = 4
    Friend Const STOPM As Integer = 5
    Friend Const PAUSE As Integer = 6
    Friend Const JOGP As Integer = 7
    Friend Const JOGM As Integer = 8
    ''' <summary>
    ''' Values in this trapping list are all distinct, so they can serve as Select Case labels; 9
    ''' and 10 are left out here and are used by ADC_V and ADC_C further down.
    ''' </summary>
    Friend Const RESET As Integer = 11
    Friend Const CAPTURE As Integer = 12
    Friend Const CAPTURE_M3K As Integer = 60
    Friend Const STPDIR As Integer = 33
    Friend Const ENCAB As Integer = 34
    Friend Const UPDN As Integer = 35
    Friend Const USEROT As Integer = 16
    Friend Const MVG As Integer = 17
    Friend Const FAULT As Integer = 18
    Friend Const VCHG As Integer = 20
    Friend Const LR As Integer = 21
    Friend Const MVGPOS As Integer = 23
    Friend Const ASACTV As Integer = 24
    Friend Const MUACTV As Integer = 25
    Friend Const ENCAOUT As Integer = 26
    Friend Const ENCBOUT As Integer = 27
    Friend Const TRIPOUT As Integer = 28
    Friend Const ATTNOUT As Integer = 29

    ''' <summary>
    ''' HIACTV/LOACTV, SINK/SOURCE and PLUS/MINUS are each a 1/0 pair, so the same stored 0 or 1
    ''' reads as any of them depending on which setting it belongs to.
    ''' </summary>
    Friend Const HIACTV As Integer = 1
    Friend Const LOACTV As Integer = 0

    Friend Const SINK As Integer = 0
    Friend Const SOURCE As Integer = 1

    ''' <summary>
    ''' VOLTS5/VOLTS10 and MA0_20/MA4_20 both reuse 0 and 1, so a stored range value means nothing
    ''' without knowing which of the two families it was saved under.
    ''' </summary>
    Friend Const ADC_V As Integer = 9
    Friend Const ADC_C As Integer = 10
    Friend Const VOLTS5 As Integer = 0
    Friend Const VOLTS10 As Integer = 1
    Friend Const MA0_20 As Integer = 0
    Friend Const MA4_20 As Integer = 1

    Friend Const PLUS As Integer = 1
    Friend Const MINUS As Integer = 0


    Friend Const LM_NRM As Integer = 1
    Friend Const LM_MTN As Integer = 2
    Friend Const LM_PGM As Integer = 3
    ''' <summary>
    ''' Each _NOD value is its plain counterpart plus 3, e.g. LM_MTN 2 becomes LM_MTN_NOD 5.
    ''' </summary>
    Friend Const LM_NRM_NOD As Integer = 4
    Friend Const LM_MTN_NOD As Integer = 5
    Friend Const LM_PGM_NOD As Integer = 6

    Friend Const SELDEV As Integer = 0
    ''' <summary>
    ''' ILOWCOST and LMDxM share the value 1, so a device number of 1 matches either name in a
    ''' comparison.
    ''' </summary>
    Friend Const ILOWCOST As Integer = 1
    Friend Const LMDxM As Integer = 1
    Friend Const LMDAM As Integer = 2
    Friend Const LMDxP As Integer = 3
    Friend Const LMMxM As Integer = 4
    Friend Const ASDRIVE As Integer = 5
    Friend Const CYRIRIO As Integer = 6
    Friend Const MAMs As Integer = 7
    Friend Const LYNX As Integer = 8

    Friend Const SLEW_STAGE As Integer = 1
    Friend Const CREEP_STAGE As Integer = 2
    ''' <summary>
    ''' The stage lives in the low nibble and the rebound bits in the high nibble; for a value of
    ''' &amp;H41, And STAGE_MASK gives 1 (SLEW_STAGE) and And LIMIT_REBD_MASK gives &amp;H40
    ''' (HM_TO_ZERO).
    ''' </summary>
    Friend Const STAGE_MASK As Integer = &HF
    Friend Const LIMIT_REBD_MASK As Integer = &HF0
    Friend Const LIMIT_RBD_INC As Integer = &H10
    ''' <summary>
    ''' Equal to the increment itself, so the largest rebound count this allows is a single step of
    ''' &amp;H10.
    ''' </summary>
    Friend Const LIMIT_RBD_MAX As Integer = LIMIT_RBD_INC
    Friend Const HM_TO_ZERO As Integer = &H40
    Friend Const SL_M_CP_P As Integer = 1
    Friend Const SL_M_CP_M As Integer = 2
    Friend Const SL_P_CP_M As Integer = 3
    Friend Const SL_P_CP_P As Integer = 4
    ''' <summary>
    ''' LIMIT_REBOUND (&amp;H80) and LIMIT_RBD_CT (&amp;H30) both sit inside LIMIT_REBD_MASK, so
    ''' masking with it returns these bits together with HM_TO_ZERO.
    ''' </summary>
    Friend Const LIMIT_REBOUND As Integer = &H80
    Friend Const LIMIT_RBD_CT As Integer = &H30

    ''' <summary>
    ''' The levels rise from RM_Information 0 to RM_Gear 4, so a single &gt;= comparison selects a
    ''' level and everything above it.
    ''' </summary>
    Friend Const RM_Gear As Integer = 4
    Friend Const RM_Critical As Integer = 3
    Friend Const RM_Check As Integer = 2
    Friend Const RM_Attention As Integer = 1
    Friend Const RM_Information As Integer = 0

    ''' <summary>
    ''' BOTH equals DOC Or COMM (1 Or 2 = 3), so testing (x And DOC) &lt;&gt; 0 is true for both DOC
    ''' and BOTH.
    ''' </summary>
    Friend Const DOC As Integer = 1
    Friend Const COMM As Integer = 2
    Friend Const BOTH As Integer = 3

    Friend Const FINEMOVE As Integer = 5
    Friend Const COURSEMOVE As Integer = 60

    Friend Const COMMENT_STRT As Integer = 22

    ' Some defines for colors
    Friend Const vbBlack As Integer = &H0
    ''' <summary>
    ''' Each colour is written as &amp;HRRGGBB: vbRed &amp;H800000 puts 80 in the red byte, while
    ''' the light variants such as vbLRed &amp;HFF0000 use FF.
    ''' </summary>
    Friend Const vbBlue As Integer = &H80
    Friend Const vbGreen As Integer = &H8000
    Friend Const vbCyan As Integer = &H8080
    Friend Const vbRed As Integer = &H800000
    Friend Const vbMagenta As Integer = &H800080
    Friend Const vbBrown As Integer = &H808000
    Friend Const vbLGray As Integer = &HC0C0C0
    Friend Const vbGray As Integer = &H808080
    Friend Const vbLBlue As Integer = &HC8
    Friend Const vbLGreen As Integer = &HFF00
    Friend Const vbLCyan As Integer = &HFFFF
    Friend Const vbLRed As Integer = &HFF0000
    Friend Const vbLMagenta As Integer = &HFF00FF
    Friend Const vbYellow As Integer = &HFFFF00
    Friend Const vbWhite As Integer = &HFFFFFF

    Friend iColorConverter As Integer()

    ' function keys
    Friend Const MAX_FUNC_KEYS As Integer = 100
    Friend Const FUNC_REPEAT_STACK As Integer = 5

    ' character codes
    Friend Const CTRL_A As Integer = 1
    ''' <summary>
    ''' Several names share one code (CTRL_A and SOH are 1, CTRL_C and ETX are 3, CTRL_E and ENQ are
    ''' 5), so a Select Case cannot tell them apart.
    ''' </summary>
    Friend Const SOH As Integer = 1
    Friend Const STX As Integer = 2
    Friend Const CTRL_C As Integer = 3
    Friend Const ETX As Integer = 3
    Friend Const EOT As Integer = 4
    Friend Const ENQ As Integer = 5
    Friend Const CTRL_E As Integer = 5
    Friend Const ACK As Integer = 6
    Friend Const TABCHR As Integer = 9
    Friend Const LF As Integer = 10
    Friend Const CR As Integer = 13
    Friend Const DLE As Integer = 16
    Friend Const XON As Integer = 17
    Friend Const XOFF As Integer = 19
    Friend Const NAK As Integer = 21
    Friend Const QUOTE As Integer = 34
    ''' <summary>
    ''' These are the ASCII digit codes; subtracting ZERO from a digit's code gives its value, e.g.
    ''' FIVE 53 - 48 = 5.
    ''' </summary>
    Friend Const ZERO As Integer = 48
    Friend Const FIVE As Integer = 53
    Friend Const NINE As Integer = 57
    Friend Const SEMI As Integer = 59
    Friend Const Com_AT As Integer = 64
    Friend Const CAROT As Integer = 94
    Friend Const U_LINE As Integer = 95
    ''' <summary>
    ''' CAP_ON and L_C are both 99 (ASCII "c"), and in a Select Case only the first Case arm that
    ''' matches 99 will run.
    ''' </summary>
    Friend Const CAP_ON As Integer = 99
    Friend Const L_C As Integer = 99
    Friend Const L_D As Integer = 100
    Friend Const L_E As Integer = 101
    Friend Const F_KEY As Integer = 102
    Friend Const L_M As Integer = 109
    Friend Const L_N As Integer = 110
    Friend Const CAP_OFF As Integer = 111
    Friend Const L_P As Integer = 112
    Friend Const L_R As Integer = 114
    Friend Const L_T As Integer = 116
    Friend Const L_V As Integer = 118

    ' file access
    Friend Const SAVE_FILE As Integer = 1
    Friend Const OPEN_FILE As Integer = 2
    Friend Const SAVE_TERM As Integer = 3

    ' file types
    Friend Const CAPTUREFILE As Integer = 1
    Friend Const COMMFILE As Integer = 2
    Friend Const PREFSFILE As Integer = 3
    Friend Const UPGDFILE As Integer = 4
    Friend Const EDITFILE As Integer = 5
    Friend Const NEWFILE As Integer = 6
    Friend Const UPDNFILE As Integer = 7

    Friend Const PGM_LENGTH As Integer = 11120
    Friend Const LBL_TBL_SIZE As Integer = 336

    ' bit flags
    Friend Const TI_EN As Integer = &H1
    ''' <summary>
    ''' Eight single-bit flags that together fill one byte; combine them with Or and test them with
    ''' And, e.g. TP_EN Or TT_EN = &amp;HA and (&amp;HA And TC_EN) = 0.
    ''' </summary>
    Friend Const TP_EN As Integer = &H2
    Friend Const TC_EN As Integer = &H4
    Friend Const TT_EN As Integer = &H8
    Friend Const TR_EN As Integer = &H10
    Friend Const TA_EN As Integer = &H20
    Friend Const TM_EN As Integer = &H40
    Friend Const TONER_EN As Integer = &H80

    ''' <summary>
    ''' Returns the Win32 handle as an Integer, which is -1 (INVALID_HANDLE_VALUE) when the open
    ''' fails; a good handle has to be released with CloseHandle.
    ''' </summary>
    Public Declare Unicode Function CreateFileU Lib "kernel32" Alias "CreateFileW" _
   (ByVal lpFileName As String, _
    ByVal dwDesiredAccess As Integer, _
    ByVal dwShareMode As Integer, _
    ByVal lpSecurityAttributes As SECURITY_ATTRIBUTES, _
    ByVal dwCreationDisposition As Integer, _
    ByVal dwFlagsAndAttributes As Integer, _
    ByVal hTemplateFile As Integer) As Integer

    ''' <summary>
    ''' The caller must pass a string already at least nSize characters long; the return value is
    ''' the number of characters copied, not counting the terminator, and the result is cut to that
    ''' length.
    ''' </summary>
    Public Declare Unicode Function GetPrivateProfileStringU Lib "kernel32" Alias "GetPrivateProfileStringW" _
   (ByVal lpSectionName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer


    ''' <summary>
    ''' The ANSI variant; when the key is missing the Win32 function returns nDefault, so the
    ''' default doubles as the not-found value.
    ''' </summary>
    Public Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" _
    (ByVal lpSectionName As String, _
    ByVal lpKeyName As String, _
    ByVal nDefault As Integer, _
    ByVal lpFileName As String) As Integer

    ' end of VELLENO TP Comm Server

    Public Declare Function CloseHandle Lib "kernel32" (ByVal Handle As Integer) As Boolean

#End Region

#Region "Structs, Arrays, Global Vars, and Flags"
    ' random
    Friend strNewFileName As String

    ' define the Global structures
    Friend LYNXView As EDITOR_WINDOW
    Friend CYRIRIOView As EDITOR_WINDOW
    Friend ASDRIVEView As EDITOR_WINDOW
    Friend MAMsView As EDITOR_WINDOW
    Friend LMDView As EDITOR_WINDOW

    Friend TXTView As EDITOR_WINDOW
    Friend DFLTView As EDITOR_WINDOW

    ' define the Global variable structures
    Friend GlobalAccel As New MOTION_VAR
    Friend GlobalAType As New MOTION_VAR
    Friend GlobalAJerk As New MOTION_VAR
    Friend GlobalDecel As New MOTION_VAR
    Friend GlobalDType As New MOTION_VAR
    Friend GlobalDJerk As New MOTION_VAR
    Friend GlobalVI As New MOTION_VAR
    Friend GlobalVM As New MOTION_VAR
    Friend GlobalMsel As New MOTION_VAR
    Friend GlobalRC As New MOTION_VAR
    Friend GlobalHC As New MOTION_VAR
    Friend GlobalSA As New MOTION_VAR

    ''' <summary>
    ''' The Current set mirrors the Global set name for name, twelve of each, and both are built at
    ''' module start-up so neither set starts as Nothing.
    ''' </summary>
    Friend CurrentAccel As New MOTION_VAR
    Friend CurrentAType As New MOTION_VAR
    Friend CurrentAJerk As New MOTION_VAR
    Friend CurrentDecel As New MOTION_VAR
    Friend CurrentDType As New MOTION_VAR
    Friend CurrentDJerk As New MOTION_VAR
    Friend CurrentVI As New MOTION_VAR
    Friend CurrentVM As New MOTION_VAR
    Friend CurrentMsel As New MOTION_VAR
    Friend CurrentRC As New MOTION_VAR
    Friend CurrentHC As New MOTION_VAR
    Friend CurrentSA As New MOTION_VAR

    Friend GlobalI5 As New IO_PORT
    Friend GlobalEI As New IO_PORT
    Friend GlobalI1 As New IO_PORT
    Friend GlobalI2 As New IO_PORT
    Friend GlobalI3 As New IO_PORT
    Friend GlobalI4 As New IO_PORT
    ''' <summary>
    ''' State objects exist only for I1 to I4; GlobalI5 and GlobalEI have no matching IO_STATE
    ''' field.
    ''' </summary>
    Friend StateI1 As New IO_STATE
    Friend StateI2 As New IO_STATE
    Friend StateI3 As New IO_STATE
    Friend StateI4 As New IO_STATE

    Friend GlobalO1 As New IO_PORT
    Friend GlobalO2 As New IO_PORT
    Friend GlobalO3 As New IO_PORT
    Friend StateO1 As New IO_STATE
    Friend StateO2 As New IO_STATE
    Friend StateO3 As New IO_STATE

    Friend GlobalIO1 As New IO_PORT
    Friend GlobalIO2 As New IO_PORT
    Friend GlobalIO3 As New IO_PORT
    Friend GlobalIO4 As New IO_PORT
    Friend GlobalIO7 As New IO_PORT
    Friend GlobalIO8 As New IO_PORT
    Friend GlobalIO9 As New IO_PORT
    Friend GlobalIO10 As New IO_PORT
    Friend GlobalIO11 As New IO_PORT
    Friend GlobalIO12 As New IO_PORT
    Friend GlobalIO13 As New IO_PORT
    ''' <summary>
    ''' States exist for IO1 to IO4 and IO9 to IO12 only, so code that pairs a port with its state
    ''' cannot assume one for IO7, IO8 or IO13.
    ''' </summary>
    Friend StateIO1 As New IO_STATE
    Friend StateIO2 As New IO_STATE
    Friend StateIO3 As New IO_STATE
    Friend StateIO4 As New IO_STATE
    Friend StateIO9 As New IO_STATE
    Friend StateIO10 As New IO_STATE
    Friend StateIO11 As New IO_STATE
    Friend StateIO12 As New IO_STATE

    ''' <summary>
    ''' These arrays have no bounds here and stay Nothing until another routine sizes them.
    ''' </summary>
    Friend DummyUV As USER_VAR()
    Friend bPgmming As Boolean()
    Friend bGlobal As Boolean()
    Friend GlobalAttenOut As Integer

    ' define general structure array for Errors and M-codes
    ''' <summary>
    ''' The fill routines read these lists from index 1, because FillVFs never copies slot 0.
    ''' </summary>
    Friend IRWVars As MCode_VAR()
    Friend LMRWVars As MCode_VAR()
    Friend LARWVars As MCode_VAR()
    Friend PRWVars As MCode_VAR()
    Friend MRWVars As MCode_VAR()
    Friend ARWVars As MCode_VAR()
    Friend MMRWVars As MCode_VAR()
    Friend LRWVars As MCode_VAR()

    Friend IECs As ErrCode()
    Friend IAECs As ErrCode()
    Friend LMECs As ErrCode()
    Friend PECs As ErrCode()
    Friend MECs As ErrCode()
    Friend AECs As ErrCode()
    Friend MMECs As ErrCode()
    Friend LECs As ErrCode()

    Friend ITYPs As String()
    Friend MTYPs As String()
    Friend ATYPs As String()
    Friend MMTYPs As String()

    ' global boolean that will indicate if User has Echo on
    Friend GlobalEA As Boolean

    ' Command from Edit Prefs
    Friend GlobalFE As Integer

    Friend GlobalIA As Boolean

    ' Edge-detect configuration (I/O)
    Friend GlobalID As Boolean

    Friend GlobalSD As Integer
    Friend GlobalSP As Boolean

    Friend GlobalCI As Integer
    Friend GlobalCM As Integer
    Friend GlobalAF As Integer
    Friend GlobalAC As Integer
    Friend GlobalAD As Integer
    Friend GlobalAA As Integer

    Friend Const NO_EDGE As Integer = 0           ' 00000000
    Friend Const RISING_EDGE As Integer = 1       ' 00000001
    Friend Const FALLING_EDGE As Integer = 2      ' 00000010
    ''' <summary>
    ''' The edge constants above are separate bits, so a setting that holds both edges would read 3;
    ''' these setup and table arrays are unsized until assigned.
    ''' </summary>
    Friend IOS As IO_SETUP()
    Friend IOT As Integer()
    Friend INPS As IO_SETUP()
    Friend OTPS As IO_SETUP()
    Friend INPT As Integer()
    Friend OTPT As Integer()
    Friend INPL As Integer()
    Friend INPE As Integer()
    Friend bSetup As Boolean
#End Region
    ' brand version
    Friend strVersion As String
    ''' <summary>
    ''' Nothing here keeps the string and Single versions in step; each has to be set on its own.
    ''' </summary>
    Friend sVersion As Single

    ' Editor demands fullpaths to be used in opening/saving files
    Friend strApp_Dir As String
    ' the About box (frmAbout, shared with the Ethernet interface) shows it as its location
    Friend ReadOnly Property strInstDir As String
        Get
            ' No separate storage: the property reads strApp_Dir on every call, so it always shows
            ' the current value of that field.
            Return strApp_Dir
        End Get
    End Property

    ' track the start-up directory
    Friend strStart_Dir As String

    ' track the user-directory
    Friend strUser_Dir As String

    ' define global setup variables for SEMA registry
    Friend strInstallDir As String
    Friend bStandAlone As Boolean
    Friend bFactory As Boolean
    Friend bMTNANA As Boolean
    Friend bSCurves As Boolean
    Friend bTweaks As Boolean
    Friend bUDP As Boolean
    Friend bLineCharCT As Boolean
    Friend bFlat As Boolean
    Friend bME As Boolean
    Friend bCAN_Enabled As Boolean
    Friend bDebug As Boolean
    Friend bSPI_Enabled As Boolean

    ' boolean for loading and unloading comm settings
    Friend bNewWin As Boolean
    Friend bNewDoc As Boolean

    ' If bNewDoc is TRUE, retrieve document type (DOC/COMM)
    Friend iNewDocTyp As Integer

    ' active window variable
    Friend ActiveWindow As New ACTIVEWIN
    Friend PreviousActiveWindow As New ACTIVEWIN
    ''' <summary>
    ''' WindowCt is kept apart from the array's length, so code that adds or removes a window has to
    ''' update both.
    ''' </summary>
    Friend Windows As ACTIVEWIN()
    Friend WindowCt As Integer

    ' variables to track new windows
    Friend NE As frmEdit()
    Friend NT As frmTerm()

    ' enum for the assistant type
    Friend AssistantTypes As New ASSISTANT

    ' used by menu-options for window Hide/Show
    Friend bHideToolBar As Boolean
    Friend bHideGreenPnl As Boolean
    Friend bHideStatusBar As Boolean

    ' for document handling
    Friend Doc_Win As VELLENO_WINDOW()
    Friend iSideBar As Integer
    ''' <summary>
    ''' As with the window list, these counts and indices are plain fields that nothing ties to the
    ''' bounds of Doc_Win or CTLe.
    ''' </summary>
    Friend iDoc_Ct As Integer
    Friend iDoc_Num As Integer
    Friend iActiveDoc As Integer
    Friend bFileLoading As Boolean
    Friend strDocFileName As String
    Friend CTLe As userctlEditor()
    Friend strSaveOpenFileName As String
    Friend bLdUnld_BPs As Boolean

    'VELLENO_TERM
    ' for COMM handling
    Friend ANSI_Win As VELLENO_ANSI_WINDOW()
    Friend iComm_Ct As Integer
    Friend iActiveCom As Integer
    Friend strCAPT_FileName As String
    Friend iCapt_FileNum As Integer
    Friend bCapture_OK As Boolean
    Friend strCOMM_FileName As String
    Friend bParty As Boolean
    Friend strTerminator As String = vbCr     ' CR until a party name (LF) is chosen
    Friend strCr As String
    Friend bTimer_OK As Boolean

    ' define global COMM setup variables for SEMA registry
    Friend CommSettings As New COMM_SETTINGS

    ' used when connection has been initialized
    Friend bInitConn As Boolean

    Friend iApplyTo As Integer

    '/* w/ ANSI_WIN */
    Friend blnFreshConn As Boolean
    ''' <summary>
    ''' IPAddress fields start as Nothing and must be set before an endpoint is built from them.
    ''' </summary>
    Friend netRemoteIP As System.Net.IPAddress
    Friend netRemotePort As Integer
    Friend netRemoteTFTPport As Integer
    Friend netRemoteDiscIP As System.Net.IPAddress

    Friend strTFTPfileName As String
    Friend strStringHoldingREG1 As String

    ' IP Endpoints to hold the IPEndPoint of the remote and local sides
    Friend l_LocEPxfer As System.Net.IPEndPoint
    ''' <summary>
    ''' Endpoint pair used for transfers; like the addresses above, both are Nothing until assigned.
    ''' </summary>
    Friend r_RemEPxfer As System.Net.IPEndPoint
    Friend t_temp1 As Object
    Friend t_temp2 As Object

    '/* UDP */
    Friend UDP_Connected As Boolean
    Friend blnDynamicLocalPort As Boolean
    Friend strSettingsFile As String
    ''' <summary>
    ''' A two-dimensional byte array, unsized until assigned.
    ''' </summary>
    Friend ucNicMask(,) As Byte

    ' Max # of commandline args/file access/type
    Friend Const MAX_ARGS As Integer = 4

    ' Command Line Argument Catching
    ' command line files
    Friend strPref_FileName As String

    ' command line version
    Friend strVer As String

    ' command line upgrade file
    Friend strUpgd_File As String

    ' command line type - upgrade/save/open
    Friend bCAN_Upgd As Boolean
    Friend bShowBaudChange As Boolean
    Friend strType As String
    Friend bUpLd As Boolean
    Friend bUpDnLd_Cancel As Boolean
    Friend iStrtAddr As Integer
    Friend iUpDn_Vars As Integer
    Friend bPrograms As Boolean
    ''' <summary>
    ''' Unlike the strings around it, strDN begins as an empty string rather than Nothing, so string
    ''' calls on it work before first assignment.
    ''' </summary>
    Friend strDN As String = ""
    Friend strFrom As String
    Friend strTo As String
    Friend strSrcDestFile As String

    ' Default opacity
    Friend dOpacity As Double

    ' Global Add Delay After Each Line
    Friend bAddDelay As Boolean

    ' since FileView closes active window to open new, must track FileView
    Friend iActvDoc As Integer
    Friend iActvCom As Integer

    ' text function variables
    Friend strIniFileName As String               '  -- pick a default name for the new
    Friend strINI_FileName As String
    Friend iINI_FileNum As Integer
    Friend strSecName As String
    Friend strINIVersion As String
    ''' <summary>
    ''' The count is a Long kept apart from INI_Array, which stays Nothing until sized.
    ''' </summary>
    Friend lINI_Count As Long
    Friend INI_Array As String()

    ' for the function that brings up the editor/trace (TextBox) screen
#Region "Editor variable definitions"
    Friend iVALNOTRATerm_WindowState As Integer                '  Variables to read VALNOTRA.INI
    ''' <summary>
    ''' Window position fields are Long here, while the other VALNOTRA settings are Integer.
    ''' </summary>
    Friend lVALNOTRATerm_Left As Long
    Friend lVALNOTRATerm_Top As Long
    Friend lVALNOTRATerm_Width As Long
    Friend lVALNOTRATerm_Height As Long

    Friend iVALNOTRATerm_Full_Name As Integer
    Friend iVALNOTRATerm_Use_FileName As Integer
    Friend iVALNOTRATerm_Rem_FileHistory As Integer
    Friend iVALNOTRATerm_Max_FileHistory As Integer
    Friend iVALNOTRATerm_ShowAS As Integer
    Friend strFile_History As String()
    Friend iFile_History_Ct As Integer
    Friend iRemDirectory As Integer
    Friend strLastDirectory As String

    Friend bGeneralChanged As Boolean             '  Variables for Find & Replace
    Friend strNewFind As String
    Friend strFind As String()
    Friend iFindCt As Integer
    Friend strNewReplace As String
    Friend strReplace As String()
    Friend iReplaceCt As Integer

    Friend bReplace As Boolean                   '  Replace-All from searchdlg

    Friend bFindNxt As Boolean        ' SEARCH flags

    Friend strNewWatch As String                '  Variable for watch window
    Friend wWatchEdit As WATCH


#End Region

    ' arrays for TestMotion
    Friend iATable(255) As Integer
    ''' <summary>
    ''' A bound of 255 gives 256 entries, indices 0 to 255, in each of the acceleration and
    ''' deceleration tables.
    ''' </summary>
    Friend iDTable(255) As Integer
    Friend dAFactor As Double
    Friend dDFactor As Double
    Friend iADPtr As Integer

    Friend iNewDir As Integer
    Friend iDIR As Integer
    ''' <summary>
    ''' Despite the l prefix, lCurPos and lCurVel are Double and can hold fractional values.
    ''' </summary>
    Friend lCurPos As Double
    Friend lCurVel As Double
    Friend fCurTime As Single
    Friend lVAxis As Long()
    Friend lPAxis As Long()
    Friend fTAxis As Single()
    Friend MotTmrCtr As Long
    Friend MotTmrMaxCt As Long
    Friend bReport As Boolean
    Friend fEE_Ratio As Single


    ' Motion flags
    Friend bSlewing As Boolean

    ' Global response string for DoCommand
    Friend strResponse As String

    ' Global flag to transfer programs Up/Down
    ' Downloading Homing Vars
    Friend iHoming_Status As Integer

    ' Global Hrd Home Direction
    Friend iHoming_Dir As Integer

    ' Global Hrd Home Velocity
    Friend lHome_Vel As Long

    ' Global Hrd Homing Type
    Friend iHome_Type As Integer

    ' Global Hrd Homing Edge
    Friend iHome_Edge As Integer

    ' Variable changed after Homing is completed but before CurPos is retreived
    Friend bFoundPos As Boolean

    ' Monitor the stack when a program is executing
    Friend bStackViewer As Boolean

    ' input prompt
    Friend strInputVar As String
    Friend bInputPending As Boolean

    Friend strInputResponse As String
    Friend bWaiting As Boolean

    'there is a watch to be added
    Friend iAddWatch As Integer
    ' database debugger
    Friend iSimActDoc As Integer
    Friend iSimPrevActDoc As Integer
    Friend PRTFMT As New PR_FORMAT
    ''' <summary>
    ''' TBL itself is unsized here; nothing in this module sizes it to TBL_MAX.
    ''' </summary>
    Friend Const TBL_MAX As Integer = 1002
    Friend TBL As TABLE()

#Region "Message box Vars"
    ' Titles and Messages
    Friend strTitle As String
    Friend strMessage As String
    Friend iMsgBoxStyle As MsgBoxStyle

    ' SU Warning - Check on each comport open
    Friend bSU_Warning As Boolean
    Friend bShow_SU_Warning As Boolean
    Friend strShow_SU_Warning_SU As String


    ' MsgBox vars for Checkbox status
    Friend bCheckBox As Boolean
    Friend strCkbMsg As String

#End Region  ' MsgBox structure

#Region "Globals for Error Log"
    ' Error Log
    Friend lFirstBaud As Long
    Friend iEL_Top As Integer
    Friend iEL_Left As Integer
    Friend iEL_Height As Integer
    Friend iEL_Width As Integer
#End Region

#Region "Globals for RAM View"
    Friend strRAM_View_Response As String
    Friend lRV_Left As Long
    Friend lRV_Top As Long
    Friend lRV_Height As Long
    Friend lRV_Width As Long
    Friend iRV_Eyes As Integer
    Friend iRV_TT_Type As Integer
    Friend iRV_ColBytes As Integer
    Friend iRV_Endian As Integer
    Friend bPrintRVPic As Boolean
    Friend bPrintRVTxt As Boolean
#End Region

#Region "Globals for Motion Analyzer"
    Friend MA_StoredSettings As MTN_ANALYZER()
    Friend MA_SS_Ct As Integer
    Friend MA_SS_Ptr As Integer
    Friend MA_LEFT As Long
    Friend MA_TOP As Long

    ' Stores current profile inputs
    Friend MA_A As Double
    Friend MA_D As Double
    Friend MA_VI As Double
    Friend MA_VM As Double
    Friend MA_VS As Double
    Friend MA_S As Double
    Friend MA_AT As Integer
    Friend MA_AJ As Integer
    ''' <summary>
    ''' A bound of 5 gives six tweak entries, indices 0 to 5, for both acceleration and
    ''' deceleration.
    ''' </summary>
    Friend MA_ATweak(5) As Double
    Friend MA_DT As Integer
    Friend MA_DJ As Integer
    Friend MA_DTweak(5) As Double
    Friend MA_SC As Boolean
    Friend MA_SA As Double

    ' Additional variables
    Friend MA_MS As Integer
    Friend MA_UNITS As Integer

    Friend MA_GRAPH As Integer
    Friend MA_STPS_REV As Double
    Friend MA_COLOR As Boolean
    Friend MA_SEPS As Boolean


    Friend MA_ENCLINES As Integer
    Friend MA_ENCEN As Boolean
    Friend MA_MTRENC As Double
    Friend MA_DRVTYP As Integer
    ' the microstep resolutions, in the order iGetMselIndex numbers them
    Friend MSELs As Integer() = {1, 2, 4, 5, 8, 10, 16, 25, 32, 50, 64, 100, 108, 125, 127, 128, 180, 200, 250, 256}
    ''' <summary>
    ''' MSELs holds 20 ascending values, so index 0 gives 1 and index 19 gives 256.
    ''' </summary>
    Friend MA_LMMENCLINES As Integer

#End Region

#Region "Globals for PWMing"
    ' PWM plot position
    Friend PWM_LEFT As Long
    Friend PWM_TOP As Long
    Friend strSettings As String

    ' Selected axis
    Friend bMtrSelected As Boolean
    Friend strPWM_View_Response As String
    Friend bPWM_BadComm As Boolean

    ' DS positions
    Friend DS_Top As Long
    Friend DS_Left As Long
    ''' <summary>
    ''' Color is a structure, so these start as Color.Empty until a colour is assigned.
    ''' </summary>
    Friend DS_FColor As Color
    Friend DS_BColor As Color
#End Region

    ' test to see if we are loaded or dumped via a close
    Friend bLoaded As Boolean
    Friend bDisposing As Boolean
    Friend bBottler As Boolean
    Friend bTest As Boolean
End Module
