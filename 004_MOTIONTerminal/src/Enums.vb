Option Strict Off
Option Explicit On

''' <summary>
''' Window, device and dialog codes that the forms compare with the Integer fields of ActiveWindow,
''' AssistantTypes, ANSI_Win and Doc_Win, under each name the forms use. Window type: 1 = editor
''' document, 2 = terminal. Device codes follow the constants LMDxM (1) to LYNX (8) and the file
''' kinds SetupDialog gives them (1 .ixt, 5 .axt, 6 .mxt, 7 .ast, 8 .lxt); the codes the files give
''' no number for take the next free ones.
''' </summary>
Partial Module StartUpModule
    Friend Enum WinType
        Editor = 1
        Document = 1
        Terminal = 2
        COM = 2
        CommPort = 2
    End Enum
    Friend Enum WindowType
        TYPE_DOCS = 1
        TYPE_TERMINAL = 2
        Edit = 1
        Flash = 2
    End Enum
    Friend Enum VELLENO_WINDOW_TYPES
        EDITOR = 1
        ANSI_TERM = 2
    End Enum
    Friend Enum enumWindowTyp
        VELLENO = 2
    End Enum
    Friend Enum SEP
        TypeDoc = 1
        TypeANSI = 2
    End Enum
    Friend Enum Page_Caller
        Program_Type = 1
        Immediate_Type = 2
    End Enum
    Friend Const SERVO_WinDevice As Integer = 1
    Friend Const IO_WinDevice As Integer = 2

    ' The device of a window (ANSI_Win/Doc_Win .Device, AssistantTypes.DrvTyp)
    Friend Enum DeviceType
        IONI = 1
        ACE = 5
        MOTION = 6
        Phoenix_LDN = 8
        ' The assistant's names of the device codes: InitSettings gives 1, 2 and 4 the IS/OS I/O,
        ' 5 and 6 the MDI I/O lines (frmConfigIO: IO 7/8 on 6, hybrid types on 5), 3 and 7 the
        ' I/O module settings of the configuration panel.
        DVC_MDSI = LMDxM
        DVC_MDSI2 = LMDAM
        DVC_IMC = LMDxP
        DVC_mDS2 = LMMxM
        DVC_MDI = ASDRIVE
        DVC_MDI_MAI = CYRIRIO
        DVC_NEXTMOVE_IO = MAMs
        DVC_LNX = LYNX
    End Enum
    Friend Enum ControllerTypes
        LMDxM = StartUpModule.LMDxM
        LMAxM = LMDAM
        LMDxP = StartUpModule.LMDxP
        LMDxPV2 = 4
        ASI = ASDRIVE
        VELLENO = CYRIRIO
    End Enum
    Friend Enum e_DevType
        PWM_SPEED_SM6620 = ControllerTypes.LMDxPV2
    End Enum
    Friend Enum iType
        UID = SELDEV
    End Enum
    ' The reserved-word sets of bSet_EditorSettings
    Friend Const LMDFLT As Integer = LMDAM
    Friend Const LMMFLT As Integer = LMMxM
    Friend Const ULYNX As Integer = LYNX
    Friend Const MicroAMS As Integer = MAMs

    Friend Enum DriveType
        STX104 = 1
        AddaxOne
        LMD200
        DC200
        AC200
    End Enum
    Friend Enum DEV
        XYTBL = 1
        PLM
        LMD
        LLM
        ILM
    End Enum
    Friend Enum LMD_DEV
        TILT = 1
        PDTR
        LSM4
        LSM3D
        LSM2
        CWTL
    End Enum
    Friend Enum LMD
        LMD_CX02C = 1
        LMD_DX01C
        LMD_DX02C
        LMD_EX02C
        LMD_PX02C
        LMD_WX02C
        LMD_DX02D
        LMD_PX02D
        LMD_WX02D
        LMD_DX02T
        LMD_EX02T
        LMD_FX02T
        LMD_PX02T
        LMD_WX02T
        LMD_XX02T
    End Enum
    Friend Enum IO_TYPE
        IO_Normal = 0
    End Enum

    ' userctlTerminal.iInputMode: where received bytes go (frmUpDnLoad/frmDriveSettings set 1 and 6)
    Friend Enum enumAnsiInputModes
        Terminal = 1
        RunPgm = 2
        WriteReg = 3
        ReMap = 6
    End Enum

    ' drGet_File's iMode and iDest, SetupDialog's iDest
    Friend Enum DialogType
        Save = 1
        Open = 2
    End Enum
    Friend Enum DialogAction
        Capture = 1
        Preferences = 3
        Update = 4
    End Enum
    Friend Enum SaveDialogType
        EDF = 6
    End Enum

    ' Bits of frmPosTrip.iValid: V1 the program label, V2 the trip value
    Friend Const V1 As Integer = 1
    Friend Const V2 As Integer = 2

    ' Window placement and general preferences (ReadSetupInfo, ReadSetupData, WriteSetupInfo)
    Friend iSEMTerm_WindowState As Integer
    Friend lSEMTerm_Left, lSEMTerm_Top, lSEMTerm_Width, lSEMTerm_Height As Long
    Friend iSEMTerm_Full_Name, iSEMTerm_Use_FileName, iSEMTerm_ShowAS As Integer
    Friend iSEMTerm_Rem_FileHistory, iSEMTerm_Max_FileHistory As Integer

    ' The socket flags modEthernet.ClientSocket reads
    Friend g_CryptoAuthIsGood As Integer
    Friend blnUpgInProg, blnUGinProc As Boolean
    Friend ReadOnly Property blnFACTORY As Boolean
        Get
            Return bFactory
        End Get
    End Property

    Partial Class ASSISTANT
        Friend Const LMDAP As Integer = LMDAM
        Friend Const LMDxP As Integer = StartUpModule.LMDxP
        Friend Const LMMxM As Integer = StartUpModule.LMMxM
        ' As the terminal's Device list and the editor's status name them: 5 MAI, 6 MDI
        Friend Const MAI As Integer = DeviceType.DVC_MDI
        Friend Const MDI As Integer = DeviceType.DVC_MDI_MAI
        Friend Const MAMs As Integer = StartUpModule.MAMs
        Friend Const LYNX As Integer = StartUpModule.LYNX
    End Class
    Partial Class VELLENO_ANSI_WINDOW
        ' The device codes the upgrade-file check names
        Friend Enum ePCMD_DEVICES
            LYNX = LMDxM
            MA = LMDAM
            PK = StartUpModule.LMDxP
            MD = LMMxM
            ASI = ASDRIVE
            ModX = DeviceType.DVC_MDI
        End Enum
    End Class
End Module
