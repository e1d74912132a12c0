' Declares the record classes and enumerations shared across StartUpModule, and Close_Window,
' which removes one editor or terminal window from the module's parallel arrays. Close_Window
' compacts the arrays tied to the closing window by shifting every later entry down one slot, then
' lowers the matching count and shrinks the arrays with ReDim Preserve. It then removes the
' window's name from the Windows list and re-links each remaining entry's WinPtr back-reference to
' its new position. Last, it picks the next active window, reconfigures the main menu and rebuilds
' the window list on frmVELLENOTerminal.
Option Strict Off
Option Explicit On

Partial Module StartUpModule
    ''' <summary>
    ''' The fields are declared with Dim, which inside a class makes them Private, so no code
    ''' outside this class can read or set them.
    ''' </summary>
    Public Class SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Class
    ''' <summary>
    ''' Font description used by VELLENO_ANSI_WINDOW.Font; Size is a Single, so fractional point
    ''' sizes are kept.
    ''' </summary>
    Class VELLENO_FONT
        Friend Font As String = ""
        Friend Size As Single
        Friend Bold As Boolean
        Friend Italic As Boolean
    End Class
    ''' <summary>
    ''' Same shape as VELLENO_FONT but a separate type, used by EDITOR_WINDOW.Font, so the two
    ''' cannot be assigned to each other.
    ''' </summary>
    Class EDITOR_FONT
        Friend Font As String = ""
        Friend Size As Single
        Friend Bold As Boolean
        Friend Italic As Boolean
    End Class
    ''' <summary>
    ''' Per-window record kept in Doc_Win; Close_Window shifts these records and rewrites WinPtr so
    ''' it always equals the entry's index in the Windows list.
    ''' </summary>
    Class VELLENO_WINDOW
        Friend State As System.Windows.Forms.FormWindowState
        Friend Top As Long
        Friend Left As Long
        Friend Height As Long
        Friend Width As Long
        Friend WinPtr As Integer
        Friend Name As String
        Friend Pgm As Integer
        Friend Device As Integer
        Friend LMD_Device As Integer
        Friend SCurves As Boolean
        ''' <summary>
        ''' Sized separately from WatchCt; nothing here keeps the array length and the count in
        ''' step.
        ''' </summary>
        Friend WatchList() As WATCH
        Friend WatchCt As Integer
        Friend Changed As Boolean
        Friend NewDoc As Boolean
    End Class
    ''' <summary>
    ''' Editor appearance settings, grouped as foreground, background, bold and italic for each text
    ''' category.
    ''' </summary>
    Class EDITOR_WINDOW
        Friend Font As New EDITOR_FONT
        Friend TabSize As Integer
        Friend TabEn As Boolean
        Friend AIndnt As Boolean
        Friend ForeColor As Color
        Friend BackColor As Color
        Friend Bold As Boolean
        Friend Italic As Boolean
        Friend VarFGnd As Color
        Friend VarBGnd As Color
        Friend VarBold As Boolean
        Friend VarItalic As Boolean
        Friend CmtFGnd As Color
        Friend CmtBGnd As Color
        Friend CmtBold As Boolean
        Friend CmtItalic As Boolean
        Friend KWdFGnd As Color
        Friend KWdBGnd As Color
        Friend KWdBold As Boolean
        Friend KWdItalic As Boolean
        Friend NumFGnd As Color
        Friend NumBGnd As Color
        Friend NumBold As Boolean
        Friend NumItalic As Boolean
        Friend TxtFGnd As Color
        Friend TxtBGnd As Color
        Friend TxtBold As Boolean
        Friend TxtItalic As Boolean
        Friend SymFGnd As Color
        Friend SymBGnd As Color
        Friend SymBold As Boolean
        Friend SymItalic As Boolean
        Friend BrkFGnd As Color
        Friend BrkBGnd As Color
        Friend BrkNFGnd As Color
        Friend BrkNBGnd As Color
        Friend ExPtFGnd As Color
        Friend ExPtBGnd As Color
        Friend CmtStrt As String = ""
        Friend Changed As Boolean
    End Class
    ''' <summary>
    ''' Integer flags per I/O point, as opposed to IO_SETUP, whose three fields start at 0
    ''' explicitly.
    ''' </summary>
    Class IO_PORT
        Friend IO_Type As Integer
        Friend IO_Active As Integer
        Friend IO_SrcSnk As Integer
        Friend IO_Comment As String = ""
    End Class
    Class IO_STATE
        Friend IO_State As Boolean = False
        Friend IO_Chgd As Boolean = False
        Friend IO_CMNT As String = ""
    End Class
    ''' <summary>
    ''' Long holds the full 64-bit range, unlike the Integer fields elsewhere.
    ''' </summary>
    Class MOTION_VAR
        Friend MO_Value As Long
        Friend MO_Comment As String = ""
    End Class
    Class MCode_VAR
        Friend CODE As String = ""
        Friend IVF As String = ""
        Friend RDWR As String = ""
        Friend PI As String = ""
        Friend PS As String = ""
        Friend DFLT As String = ""
        Friend VAL As String = ""
        Friend VAL2 As String = ""
        Friend VAL3 As String = ""
        Friend VAL4 As String = ""
    End Class
    Class ErrCode
        Friend Name As String = ""
        Friend Code As String = ""
        Friend Description As String = ""
    End Class
    Class USER_VAR
        Friend UV_Name As String = ""
        Friend UV_Value As String = ""
        Friend UV_Comment As String = ""
    End Class
    ''' <summary>
    ''' Table is an Integer, presumably holding a TBLTYPE value; 0 matches TBLTYPE.NOT_FND, so a new
    ''' instance reads as not found.
    ''' </summary>
    Class FNDLBL
        Friend Table As Integer
        Friend TblLoc As Integer
    End Class
    Class FIELD
        Friend Field As String = ""
        ''' <summary>
        ''' Integer, so a new FIELD starts at 0, which is FieldType.NDFND.
        ''' </summary>
        Friend Type As Integer
        Friend Len As Integer
    End Class
    Class RESULT
        Friend Field As New FIELD
        ''' <summary>
        ''' Fault here is a Boolean, while GETVAL.Fault below is an Integer, so the two results are
        ''' tested differently.
        ''' </summary>
        Friend Fault As Boolean
        Friend NewPtr As Integer
    End Class
    Class GETVAL
        Friend Value As String = ""
        Friend Fault As Integer
        Friend NewPtr As Integer
        Friend RightSide As Boolean
    End Class
    ''' <summary>
    ''' SA starts at 1.8 and DRVTYP at 1; every other numeric field starts at 0 and every Boolean at
    ''' False.
    ''' </summary>
    Class MTN_ANALYZER
        Friend A As Double
        Friend D As Double
        Friend VI As Double
        Friend VM As Double
        Friend VS As Double
        Friend S As Double
        Friend MS As Integer
        Friend SA As Double = 1.8
        Friend AT As Integer
        Friend AJ As Integer
        Friend DT As Integer
        Friend DJ As Integer
        Friend SCurve As Boolean
        Friend GRAPH As Integer
        Friend UNITS As Integer
        Friend ENCLINES As Integer
        Friend LMMENCLINES As Integer
        Friend ENCEN As Boolean
        Friend DRVTYP As Integer = 1
        Friend COLOR As Boolean
        Friend SEPS As Boolean
    End Class
    ''' <summary>
    ''' Each quantity has four settings (minimum, maximum, increment and decimal places): AD, VM,
    ''' VI, VS and P, in that order.
    ''' </summary>
    Class MA_DATA_SETTINGS
        Friend ADMin As Double = 65
        Friend ADMax As Double = 1100000000
        Friend ADInc As Double = 1
        Friend ADDec As Integer = 0
        Friend VMMin As Double = 1.0#
        Friend VMMax As Double = 2560000.0#
        Friend VMInc As Double = 1
        Friend VMDec As Integer = 0
        Friend VIMin As Double = 1.0#
        Friend VIMax As Double = 2560000.0#
        Friend VIInc As Double = 1
        Friend VIDec As Integer = 0
        Friend VSMin As Double = 0
        Friend VSMax As Double = 2560000.0#
        Friend VSInc As Double = 1
        Friend VSDec As Integer = 0
        Friend PMin As Double = 0
        ''' <summary>
        ''' Equals Integer.MaxValue (2^31 - 1), the largest position a 32-bit count can hold.
        ''' </summary>
        Friend PMax As Double = 2147483647.0#
        Friend PInc As Double = 1
        Friend PDec As Integer = 0
    End Class
    Class VELLENO_FUNC_KEY
        Friend Caption As String = ""
        Friend Data As String = ""
    End Class
    Class VELLENO_FUNC_REPEAT
        Friend RepeatNum As Integer
        Friend Repeat As Boolean
        ''' <summary>
        ''' VB declares the upper bound, so this array has six elements, indexed 0 to 5.
        ''' </summary>
        Friend RepeatCt(5) As Long
    End Class
    ''' <summary>
    ''' Terminal record kept in ANSI_Win; Close_Window shifts entries with Set_Term and rewrites
    ''' WinPtr to the entry's position in Windows.
    ''' </summary>
    Class VELLENO_ANSI_WINDOW
        Friend Window As New VELLENO_WINDOW
        Friend WinPtr As Integer
        Friend Font As New VELLENO_FONT
        Friend TabSize As Integer
        Friend ForeColor As Integer
        Friend BackColor As Integer
        Friend AutoName As Boolean
        Friend ScrollBars As Integer
        Friend ScrollRows As Long
        Friend WordWrap As Boolean
        Friend BlockCursor As Integer
        Friend Port As Integer
        Friend Connected As Boolean
        Friend Settings As String = ""
        Friend TranslateCR As Integer
        Friend CRTranslate As Integer
        Friend ControlHEX As Integer
        Friend NotCRLF As Integer
        Friend DisplayHEX As Integer
        Friend RTSActive As Boolean
        Friend DTRActive As Boolean
        Friend CharMode As Integer
        Friend CharDelay As Long
        Friend LineDelay As Long
        Friend TCP_LineDelay As Long
        Friend Device As Integer
        Friend CANEnabled As Boolean
        Friend TCPIPEnabled As Boolean
        Friend NICIPAddress As String = ""
        ''' <summary>
        ''' Unlike NICIPAddress, this field has no initializer, so it starts as Nothing rather than
        ''' an empty string.
        ''' </summary>
        Friend IPAddress As String
        Friend FKey_En As Boolean
        Friend FButtons As Integer
        Friend FuncGrp As Integer
        Friend FuncGrpCt As Integer
        Friend FuncGrpName() As String
        Friend FuncKey() As VELLENO_FUNC_KEY
        Friend FuncRepeat As New VELLENO_FUNC_REPEAT
        Friend Time As Double
    End Class
    ''' <summary>
    ''' Mirrors most VELLENO_ANSI_WINDOW fields, but stores colours as System.Drawing.Color rather
    ''' than Integer and adds Tab and Changed.
    ''' </summary>
    Class COMM_SETTINGS
        Friend Tab As Integer
        Friend Name As String = ""
        Friend Font As Font
        Friend Bold As Boolean
        Friend Italic As Boolean
        Friend TabSize As Integer
        Friend ForeColor As System.Drawing.Color
        Friend BackColor As System.Drawing.Color
        Friend AutoName As Boolean
        Friend ScrollBars As Integer
        Friend ScrollRows As Long
        Friend WordWrap As Boolean
        Friend Port As Integer
        Friend Settings As String = ""
        Friend TranslateCR As Integer
        Friend CRTranslate As Integer
        Friend ControlHEX As Integer
        Friend NotCRLF As Integer
        Friend DisplayHEX As Integer
        Friend RTSActive As Boolean
        Friend DTRActive As Boolean
        Friend CharDelay As Long
        Friend LineDelay As Long
        Friend TCP_LineDelay As Long
        Friend Device As Integer
        Friend CANEnabled As Boolean
        Friend TCPIPEnabled As Boolean
        Friend NICIPAddress As String
        Friend IPAddress As String
        Friend FKey_En As Boolean
        Friend FuncGrp As Integer
        Friend FuncGrpCt As Integer
        Friend Changed As Boolean
    End Class
    Class WATCH
        Friend Name As String = ""
        Friend Value As String = ""
        Friend EditWin As Integer
    End Class
    ''' <summary>
    ''' State defaults to 0, which is BP_NOTDEFD, so a new BREAKPOINT is undefined until State is
    ''' set.
    ''' </summary>
    Class BREAKPOINT
        Friend Line As Integer
        Friend State As BPSTATE
    End Class
    Public Enum BPSTATE
        BP_NOTDEFD
        BP_INACTIVE
        BP_ACTIVE
    End Enum
    Public Enum TBLTYPE
        NOT_FND = 0
        GBL_LBL = 1
        LCL_LBL = 2
        PGM_LBL = 3
        RSRVD_WD = 4
    End Enum
    Class ERROR_LOG
        Friend Er As Integer
        Friend ErrCode As String = ""
        Friend ErrLine As Integer
        Friend ErrMsg As String = ""
    End Class
    ''' <summary>
    ''' Values run from 0 (NDFND) to 10 (DONE) in declaration order.
    ''' </summary>
    Public Enum FieldType
        NDFND
        VAR
        WSPC
        SYM
        NUM
        CMNT
        TEXT
        SEP
        SEMI
        ARRAY
        DONE
    End Enum
    ''' <summary>
    ''' Its fields carry the same names as the MOTCOND flags below, with the three Booleans first.
    ''' </summary>
    Class MOTIONDATA
        Friend VC As Boolean
        Friend MV As Boolean
        Friend MP As Boolean
        Friend POS As Long
        Friend VEL As Long
        Friend ER As Integer
    End Class
    ''' <summary>
    ''' Powers of two, so conditions combine with Or; for example, VC Or POS = 1 + 8 = 9, and (9 And
    ''' MOTCOND.POS) &lt;&gt; 0 tests one condition.
    ''' </summary>
    Public Enum MOTCOND
        VC = 1
        MV = 2
        MP = 4
        POS = 8
        VEL = 16
        ER = 32
    End Enum
    ''' <summary>
    ''' TERMINAL is fixed at 1 and the rest count up from it, so DOWNLOAD = 2 and REMAP = 6; no
    ''' member is 0.
    ''' </summary>
    Public Enum INPUTMODES
        TERMINAL = 1
        DOWNLOAD
        UPLOAD
        RAMVIEW
        RUNPGM
        REMAP
    End Enum
    Class IO_SETUP
        Friend Type As Integer = 0
        Friend Active As Integer = 0
        Friend SrcSnk As Integer = 0
    End Class
    Class PR_FORMAT
        Friend Width As Integer
        Friend Dec As Integer
        Friend Sci As Integer
        Friend Jstfy As Integer
    End Class
    ''' <summary>
    ''' No explicit values, so members run from USER_IN = 0 to ATTNOUT = 29; USER_OUT is 16, and
    ''' every member after it is 16 or above.
    ''' </summary>
    Public Enum IOTYPES
        USER_IN
        HOME
        LIMITP
        LIMITM
        GO
        STOP_IN
        PAUSE
        JOGP
        JOGM
        ADC_V5
        ADC_C
        RESET
        CAPT
        STP
        ENCA
        ENCB
        USER_OUT
        MVG
        FAULT
        NU_1
        VCHG
        LR
        NU_2
        MVGPOS
        ASACTV
        MUACTV
        ENCA_OUT
        ENCB_OUT
        TRPOUT
        ATTNOUT
    End Enum
    ''' <summary>
    ''' Type holds a VELLENO_WINDOW_TYPES value, and Pointer indexes Doc_Win or ANSI_Win depending
    ''' on Type, as Close_Window uses them.
    ''' </summary>
    Class ACTIVEWIN
        Friend Type As Integer = 0
        Friend Pointer As Integer = 0
        Friend WinPtr As Integer = 0
        Friend Name As String = ""
    End Class
    Class ASSISTANT
        Friend DrvTyp As Integer = 1
        Friend LMDTyp As Integer = 1
        Friend WinTyp As Integer = 1
    End Class
    Class TABLE
        Friend MP As Integer
        Friend TP As Integer
        Friend TS As Single
    End Class
    ''' <summary>
    ''' Fifteen members numbered 0 (LMDCM42) to 14 (LMDOP85).
    ''' </summary>
    Public Enum LMD_DEVICE
        LMDCM42
        LMDCM57
        LMDCM85
        LMDOM42
        LMDOM57
        LMDOM85
        LMDAM42
        LMDAM57
        LMDAM85
        LMDCP42
        LMDCP57
        LMDCP85
        LMDOP42
        LMDOP57
        LMDOP85
    End Enum
    ''' <summary>
    ''' Starts at 1, so 0 is not a member of AD_TYPES.
    ''' </summary>
    Public Enum AD_TYPES
        CONSTANT = 1
        TRIANGLE = 2
        SINUSOID = 3
        PARABOLIC = 4
        SLOWSTRT = 5
    End Enum
    Public Enum Units
        CTS = 0
        REVS = 1
        RPMS = 2
        DEGS = 3
    End Enum
    Public Enum Graphs
        VvsP
        VvsT
        PvsT
    End Enum
    '    Terminal Windows
    '    Document Windows

    Friend Sub Close_Window(ByVal iWindowType As Integer, ByVal iWinPtr As Integer)
        ' Removes the window at slot iWinPtr of the arrays selected by iWindowType (EDITOR, or any
        ' other value for terminals); slot 0 is never compacted because the shifts start at
        ' iWinPtr.
        Dim i As Integer
        Dim SName As String = ""
        Dim Fnd_Wind As Boolean = False

        On Error GoTo ErrHandler

        ' The name removed from Windows comes from ActiveWindow, not from iWinPtr, so the list
        ' entry found is the one matching the active window's display name.
        With ActiveWindow
            If .Type = MOTION_Terminal.VELLENO_WINDOW_TYPES.ANSI_TERM Then
                ' Terminal display names carry a " ::" suffix that is cut off; for example "Port A
                ' :: x" becomes "Port A", the form stored in Windows.
                If InStr(.Name, " ::") > 0 Then
                    SName = Mid(.Name, 1, InStr(.Name, " ::") - 1)
                Else
                    SName = .Name
                End If
            ElseIf .Type = MOTION_Terminal.VELLENO_WINDOW_TYPES.EDITOR Then
                ' Editor names gain " *" when modified, so the text before it is used for the
                ' match.
                If InStr(.Name, " *") > 0 Then
                    SName = Mid(.Name, 1, InStr(.Name, " *") - 1)
                Else
                    SName = .Name
                End If
            End If
        End With
        If iWindowType = VELLENO_WINDOW_TYPES.EDITOR Then
            If Not IsNothing(NE(iWinPtr)) Then
                If Doc_Win(iWinPtr).Changed = True Then
                    Debug.Print("Close_Window.Document Changed: " & iDoc_Ct.ToString)
                    ' Passes iWinPtr - 1 while Doc_Win is read at iWinPtr, so the receiving
                    ' routine is given an index one lower than the slot here.
                    QuerySaveEdit(iWinPtr - 1, Doc_Win(iWinPtr).Name)
                End If

                ' Shifts each later entry down one slot and lowers its iDocCt to match its new
                ' position. With three documents and iWinPtr = 2, NE(2) takes NE(3), and the ReDim
                ' below drops slot 3.
                For i = iWinPtr To (NE.Length - 1)
                    If i + 1 < NE.Length Then
                        NE(i) = NE(i + 1)
                        NE(i).iDocCt = NE(i).iDocCt - 1
                    End If
                Next
                For i = iWinPtr To (CTLe.Length - 1)
                    If i + 1 < CTLe.Length Then
                        CTLe(i) = CTLe(i + 1)
                        CTLe(i).iDocNum = CTLe(i).iDocNum - 1
                    End If
                Next
                For i = iWinPtr To (Doc_Win.Length - 1)
                    If i + 1 < Doc_Win.Length Then
                        Doc_Win(i) = Doc_Win(i + 1)
                        Doc_Win(i).WinPtr = Doc_Win(i).WinPtr - 1
                    End If
                Next
                ' The guard keeps the count from going below zero when it is already 0.
                If iDoc_Ct > 0 Then iDoc_Ct = iDoc_Ct - 1
                ' ReDim Preserve to iDoc_Ct keeps indices 0..iDoc_Ct, which cuts off the
                ' now-duplicated last slot in all three arrays.
                ReDim Preserve Doc_Win(iDoc_Ct)
                ReDim Preserve CTLe(iDoc_Ct)
                ReDim Preserve NE(iDoc_Ct)
                ' With one document left it becomes active; otherwise the active index is only
                ' clamped when it points past the new end.
                If iDoc_Ct > 0 Then
                    If iDoc_Ct = 1 Then
                        iActiveDoc = 1
                    Else
                        If iActiveDoc > iDoc_Ct Then iActiveDoc = iDoc_Ct
                    End If
                Else
                    iActiveDoc = 0
                End If
            End If
        Else
            If Not IsNothing(NT(iWinPtr)) Then
                ' Called with False before this entry is shifted out of NT, so it acts on the
                ' window being closed.
                NT(iWinPtr).CTLt.Connect_Comm(False)
                For i = iWinPtr To (NT.Length - 1)
                    If i + 1 < NT.Length Then
                        NT(i) = NT(i + 1)
                        NT(i).iComCt = NT(i).iComCt - 1
                        ' Keeps the nested control's counter equal to the entry's new index after
                        ' the shift.
                        NT(i).CTLt.iTComCt = NT(i).iComCt
                    End If
                Next
                ' Runs to ANSI_Win.Length, one past the last index, but the i + 1 check skips the
                ' final passes, so no element beyond the end is read.
                For i = iWinPtr To ANSI_Win.Length
                    If i + 1 < ANSI_Win.Length Then
                        ' Terminal records are moved through Set_Term rather than by plain
                        ' assignment as with Doc_Win.
                        Set_Term(ANSI_Win(i), ANSI_Win(i + 1))
                        ANSI_Win(i).WinPtr = ANSI_Win(i).WinPtr - 1
                    End If
                Next
                If iComm_Ct > 0 Then iComm_Ct = iComm_Ct - 1
                ReDim Preserve ANSI_Win(iComm_Ct)
                ReDim Preserve NT(iComm_Ct)
                If iComm_Ct > 0 Then
                    If iComm_Ct = 1 Then
                        iActiveCom = 1
                    Else
                        If iActiveCom > iComm_Ct Then iActiveCom = iComm_Ct
                    End If
                Else
                    iActiveCom = 0
                End If
            End If
        End If
        'Remove Window Name from List
        For i = 1 To WindowCt - 1
            ' Until the name is found, nothing moves; from the match onward each entry takes its
            ' successor. Pointer drops by one only for entries of the closed window's type,
            ' because only that array was compacted.
            If Not Fnd_Wind Then
                If SName = Windows(i).Name Then
                    Fnd_Wind = True
                    Windows(i) = Windows(i + 1)
                    If iWindowType = Windows(i).Type Then
                        Windows(i).Pointer = Windows(i).Pointer - 1
                    End If
                End If
            Else
                Windows(i) = Windows(i + 1)
                If iWindowType = Windows(i).Type Then
                    Windows(i).Pointer = Windows(i).Pointer - 1
                End If
            End If
        Next
        ' ReDim to the lowered count drops the last slot, which now duplicates its predecessor.
        If WindowCt > 0 Then WindowCt = WindowCt - 1
        ReDim Preserve Windows(WindowCt)
        ' Rewrites every remaining window's WinPtr back-reference to its new index in Windows; any
        ' non-EDITOR type is treated as a terminal.
        For i = 1 To WindowCt
            If Windows(i).Type = VELLENO_WINDOW_TYPES.EDITOR Then
                Doc_Win(Windows(i).Pointer).WinPtr = i
            Else
                ANSI_Win(Windows(i).Pointer).WinPtr = i
            End If
        Next
        'Set Active Window
        If iWindowType = VELLENO_WINDOW_TYPES.EDITOR Then
            ' If documents remain, focus passes to the active one; otherwise the active terminal
            ' takes over, using NT(iActiveCom).
            If iActiveDoc > 0 And iDoc_Ct > 0 Then
                NE(iActiveDoc).Focus()
                frmVELLENOTerminal.Configure_Main_Menu(VELLENO_WINDOW_TYPES.EDITOR)
            Else
                With ActiveWindow
                    .Name = NT(iActiveCom).Name
                    .Pointer = iActiveCom
                    .Type = VELLENO_WINDOW_TYPES.ANSI_TERM
                End With
                frmVELLENOTerminal.Configure_Main_Menu(MOTION_Terminal.VELLENO_WINDOW_TYPES.ANSI_TERM)
            End If
        Else
            If iActiveCom > 0 And iComm_Ct > 0 Then
                NT(iActiveCom).Focus()
                ' ActiveWindow is refreshed by looking up the terminal's name instead of being
                ' filled in field by field as in the other branches.
                ActiveWindow = frmVELLENOTerminal.FindWindow(ANSI_Win(iActiveCom).Window.Name)
                frmVELLENOTerminal.Configure_Main_Menu(MOTION_Terminal.VELLENO_WINDOW_TYPES.ANSI_TERM)
            Else
                With ActiveWindow
                    .Name = NE(iActiveDoc).Name
                    .Pointer = iActiveDoc
                    .Type = VELLENO_WINDOW_TYPES.EDITOR
                End With
                frmVELLENOTerminal.Configure_Main_Menu(MOTION_Terminal.VELLENO_WINDOW_TYPES.EDITOR)
            End If
        End If
        ' Lets pending window messages run before the window list is cleared and refilled.
        Application.DoEvents()
        frmVELLENOTerminal.ClearWindowList()
        frmVELLENOTerminal.FillWindowList()
        ' Turns off the handler before leaving, so the Resume Next below applies only to errors
        ' raised inside this routine.
        On Error GoTo 0
        Exit Sub
ErrHandler:
        ' Any error skips the failing statement and continues with the next one, so a partial
        ' close still reaches the list rebuild.
        Resume Next
    End Sub
End Module
