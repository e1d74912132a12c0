' Sets up default motion and I/O settings for a device family, loads the editor definition files
' for each device, and splits command text into fields for the editor. InitSettings writes the
' module-level Global* records and then mirrors the motion values into their Current* counterparts
' through Fill_M1_with_M2, so it must run before code reads either set. The Fill_* helpers copy
' one record into another field by field through ByRef parameters, which updates the caller's
' variable in place. bSet_EditorSettings picks files from strApp_Dir by device constant and
' returns True on any load failure. fdFindNextField reads one field per call and uses the active
' document window's settings for tabs and underscores.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Ports
Imports System.Text
Imports System.Runtime.InteropServices

Partial Module StartUpModule

#Region "Common Subs & Functions"

    ''' <summary>
    ''' Resets the motion parameters for every iType, then branches on iType to reset the matching
    ''' I/O group. Values outside 1 to 7 skip the Select Case entirely, so only the motion values
    ''' and the I5 and EI records change. Only the motion values are mirrored into Current* at the
    ''' end; the I/O records and encoder globals are set only in their Global form here.
    ''' </summary>
    Public Sub InitSettings(ByVal iType As Integer)
        GlobalAccel.MO_Value = 1000000  'Accel/Decel rates
        GlobalAccel.MO_Comment = ""
        GlobalAType.MO_Value = 1    'Acceleration Trajectory Type
        GlobalAType.MO_Comment = ""
        GlobalAJerk.MO_Value = 0    'Acceleration Jerk Filter
        GlobalAJerk.MO_Comment = ""
        GlobalDecel.MO_Value = 1000000
        GlobalDecel.MO_Comment = ""
        GlobalDType.MO_Value = 1    'Deceleration Trajectory Type
        GlobalDType.MO_Comment = ""
        GlobalDJerk.MO_Value = 0    'Deceleration Jerk Filter
        GlobalDJerk.MO_Comment = ""
        GlobalVI.MO_Value = 1000
        GlobalVI.MO_Comment = ""
        GlobalVM.MO_Value = 768000
        GlobalVM.MO_Comment = ""
        GlobalMsel.MO_Value = 256   'Driver Resolution (256 = Motion Units)
        GlobalMsel.MO_Comment = ""
        GlobalRC.MO_Value = 25
        GlobalRC.MO_Comment = ""
        GlobalHC.MO_Value = 5
        GlobalHC.MO_Comment = ""
        GlobalSA.MO_Value = 1800
        GlobalSA.MO_Comment = ""

        Select Case iType
            ' The four inputs share type 0 and active level 1, and the outputs below use type 16.
            ' Each State record is cleared so that no input or output reports a pending change
            ' after a reset.
            Case 1, 2, 4
                GlobalI1.IO_Type = 0
                GlobalI1.IO_Active = 1
                GlobalI1.IO_Comment = ""
                GlobalI2.IO_Type = 0
                GlobalI2.IO_Active = 1
                GlobalI2.IO_Comment = ""
                GlobalI3.IO_Type = 0
                GlobalI3.IO_Active = 1
                GlobalI3.IO_Comment = ""
                GlobalI4.IO_Type = 0
                GlobalI4.IO_Active = 1
                GlobalI4.IO_Comment = ""


                StateI1.IO_Chgd = False
                StateI1.IO_State = False
                StateI2.IO_Chgd = False
                StateI2.IO_State = False
                StateI3.IO_Chgd = False
                StateI3.IO_State = False
                StateI4.IO_Chgd = False
                StateI4.IO_State = False
                GlobalO1.IO_Type = 16
                GlobalO1.IO_Active = 1
                GlobalO1.IO_Comment = ""
                GlobalO2.IO_Type = 16
                GlobalO2.IO_Active = 1
                GlobalO2.IO_Comment = ""
                GlobalO3.IO_Type = 16
                GlobalO3.IO_Active = 1
                GlobalO3.IO_Comment = ""

                StateO1.IO_Chgd = False
                StateO1.IO_State = False
                StateO2.IO_Chgd = False
                StateO2.IO_State = False
                StateO3.IO_Chgd = False
                StateO3.IO_State = False

            ' This group sets IO1 to IO4, IO7, IO8 and IO9 to IO13, all with active 0 and
            ' source/sink 0; no record numbered 5 or 6 is touched. IO7 and IO8 take STPDIR as
            ' their type in both branches of the iType test.
            Case 5, 6

                GlobalIO1.IO_Type = 0
                GlobalIO1.IO_Active = 0
                GlobalIO1.IO_SrcSnk = 0
                GlobalIO1.IO_Comment = ""
                GlobalIO2.IO_Type = 0
                GlobalIO2.IO_Active = 0
                GlobalIO2.IO_SrcSnk = 0
                GlobalIO2.IO_Comment = ""
                GlobalIO3.IO_Type = 0
                GlobalIO3.IO_Active = 0
                GlobalIO3.IO_SrcSnk = 0
                GlobalIO3.IO_Comment = ""
                GlobalIO4.IO_Type = 0
                GlobalIO4.IO_Active = 0
                GlobalIO4.IO_SrcSnk = 0
                GlobalIO4.IO_Comment = ""

                If iType = 5 Then
                    GlobalIO7.IO_Type = STPDIR
                    GlobalIO7.IO_Active = 0
                    GlobalIO7.IO_SrcSnk = 0
                    GlobalIO7.IO_Comment = ""
                    GlobalIO8.IO_Type = STPDIR
                    GlobalIO8.IO_Active = 0
                    GlobalIO8.IO_SrcSnk = 0
                    GlobalIO8.IO_Comment = ""
                Else
                    GlobalIO7.IO_Type = STPDIR
                    GlobalIO7.IO_Active = 0
                    GlobalIO7.IO_SrcSnk = 0
                    GlobalIO7.IO_Comment = ""
                    GlobalIO8.IO_Type = STPDIR
                    GlobalIO8.IO_Active = 0
                    GlobalIO8.IO_SrcSnk = 0
                    GlobalIO8.IO_Comment = ""
                End If

                GlobalIO9.IO_Type = 0
                GlobalIO9.IO_Active = 0
                GlobalIO9.IO_SrcSnk = 0
                GlobalIO9.IO_Comment = ""
                GlobalIO10.IO_Type = 0
                GlobalIO10.IO_Active = 0
                GlobalIO10.IO_SrcSnk = 0
                GlobalIO10.IO_Comment = ""
                GlobalIO11.IO_Type = 0
                GlobalIO11.IO_Active = 0
                GlobalIO11.IO_SrcSnk = 0
                GlobalIO11.IO_Comment = ""
                GlobalIO12.IO_Type = 0
                GlobalIO12.IO_Active = 0
                GlobalIO12.IO_SrcSnk = 0
                GlobalIO12.IO_Comment = ""
                ' IO13 is the one point in this group given a nonzero literal type.
                GlobalIO13.IO_Type = 60
                GlobalIO13.IO_Active = 0
                GlobalIO13.IO_SrcSnk = 0
                GlobalIO13.IO_Comment = ""


                ' State is reset only for IO1 to IO4 and IO9 to IO12; the states for IO7, IO8 and
                ' IO13 keep whatever they held before.
                StateIO1.IO_Chgd = False
                StateIO1.IO_State = False
                StateIO2.IO_Chgd = False
                StateIO2.IO_State = False
                StateIO3.IO_Chgd = False
                StateIO3.IO_State = False
                StateIO4.IO_Chgd = False
                StateIO4.IO_State = False
                StateIO9.IO_Chgd = False
                StateIO9.IO_State = False
                StateIO10.IO_Chgd = False
                StateIO10.IO_State = False
                StateIO11.IO_Chgd = False
                StateIO11.IO_State = False
                StateIO12.IO_Chgd = False
                StateIO12.IO_State = False
            ' This group sets no I/O records and sets the encoder-related globals instead.
            Case 3, 7

                GlobalEA = True     'Encoder Active
                GlobalFE = 0        'Following encoder counts
                GlobalIA = True     'Index Active
                GlobalID = True     'Inc. or Dec. index
                GlobalSD = 0        'Start Direction
                GlobalSP = True
                GlobalCI = 0        'Client Information
                GlobalCM = 0        'Client Mode
                ' GlobalAF becomes a mask of all ones: 2^12-1 = 4095 (twelve bits) for iType 3,
                ' and 2^10-1 = 1023 (ten bits) for iType 7. The ^ operator yields a Double, which
                ' Option Strict Off lets convert implicitly to GlobalAF's type.
                If iType = 3 Then   'LM
                    GlobalAF = 2 ^ 12 - 1
                Else                'LMD
                    GlobalAF = 2 ^ 10 - 1
                End If
                GlobalAC = 0    ' 0 = sync off
                GlobalAD = 0    ' 0 = encoder direct counts, 1 = inverted counts
                GlobalAA = 1    ' 0 = Accumulator cleared - encoder off, 1 = Accum. cleared
        End Select

        ' I5 and EI are set for every iType after the Select Case, so no branch above can override
        ' them.
        GlobalI5.IO_Type = 9
        GlobalI5.IO_Active = 0
        GlobalI5.IO_Comment = ""
        GlobalEI.IO_Type = 0
        GlobalEI.IO_Active = 1
        GlobalEI.IO_Comment = ""

        ' The Global values must be final before these copies; each call overwrites the Current
        ' record's comment and value.
        Fill_M1_with_M2(CurrentAccel, GlobalAccel)
        Fill_M1_with_M2(CurrentAType, GlobalAType)
        Fill_M1_with_M2(CurrentAJerk, GlobalAJerk)
        Fill_M1_with_M2(CurrentDecel, GlobalDecel)
        Fill_M1_with_M2(CurrentDType, GlobalDType)
        Fill_M1_with_M2(CurrentDJerk, GlobalDJerk)
        Fill_M1_with_M2(CurrentVI, GlobalVI)
        Fill_M1_with_M2(CurrentVM, GlobalVM)
        Fill_M1_with_M2(CurrentMsel, GlobalMsel)
        Fill_M1_with_M2(CurrentRC, GlobalRC)
        Fill_M1_with_M2(CurrentHC, GlobalHC)
        Fill_M1_with_M2(CurrentSA, GlobalSA)

    End Sub

    ''' <summary>
    ''' Copies the type, active level, source/sink flag and comment from P2 into P1. Because P1 is
    ''' ByRef, the caller's variable receives the values, and P2 is only read.
    ''' </summary>
    Friend Sub Fill_P1_with_P2(ByRef P1 As IO_PORT, ByRef P2 As IO_PORT)

        P1.IO_Type = P2.IO_Type
        P1.IO_Active = P2.IO_Active
        P1.IO_SrcSnk = P2.IO_SrcSnk
        P1.IO_Comment = P2.IO_Comment

    End Sub

    ''' <summary>
    ''' Follows the same pattern for state records, copying the state, the changed flag and the
    ''' comment text.
    ''' </summary>
    Friend Sub Fill_S1_with_S2(ByRef S1 As IO_STATE, ByRef S2 As IO_STATE)

        S1.IO_State = S2.IO_State
        S1.IO_Chgd = S2.IO_Chgd
        S1.IO_CMNT = S2.IO_CMNT

    End Sub

    ''' <summary>
    ''' Copies the comment and value only; InitSettings relies on this to seed each Current motion
    ''' record from its Global default.
    ''' </summary>
    Friend Sub Fill_M1_with_M2(ByRef M1 As MOTION_VAR, ByRef M2 As MOTION_VAR)

        M1.MO_Comment = M2.MO_Comment
        M1.MO_Value = M2.MO_Value

    End Sub

    ''' <summary>
    ''' Copies the name, value and comment of a user variable into UV1.
    ''' </summary>
    Friend Sub Fill_UV1_with_UV2(ByRef UV1 As USER_VAR, ByRef UV2 As USER_VAR)

        UV1.UV_Name = UV2.UV_Name
        UV1.UV_Value = UV2.UV_Value
        UV1.UV_Comment = UV2.UV_Comment

    End Sub

    ''' <summary>
    ''' Loads the definition files for the device selected by iPgm and returns True if any load
    ''' failed or raised an error. Each file is optional: a file that does not exist is skipped
    ''' without setting the flag, so a missing file and an unmatched iPgm both return False. A
    ''' loader that returns 0 counts as a failure.
    ''' </summary>
    Friend Function bSet_EditorSettings(ByVal iPgm As Integer) As Boolean
        ' Any runtime error jumps to ErrorHandler, which sets the flag and resumes at the
        ' statement after the one that failed, so the later files are still attempted.
        On Error GoTo ErrorHandler
        Dim bErr As Boolean = False
        Dim I As Integer
        Select Case iPgm

            Case LMDXP
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDxP_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\LMDxP_ALL.rw", PRWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDxP_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\LMDxP_ECs.txt", PECs)
                    If I = 0 Then bErr = True
                End If

            ' LMDFLT and ILOWCOST share this branch, and bSCurves decides the file set; iPgm is
            ' tested against the literal 2 only when bSCurves is set. When bSCurves is off, both
            ' devices load the ILOWCOST files.
            Case LMDFLT, ILOWCOST
                If bSCurves Then
                    ' The iPgm = 2 path loads into LARWVars and IAECs; the other path loads into
                    ' IRWVars and IECs.
                    If iPgm = 2 Then
                        If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDAFLT_ALL.rw") Then
                            I = iLoad_RWs(strApp_Dir & "\LMDAFLT_ALL.rw", LARWVars)
                            If I = 0 Then bErr = True
                        End If

                        If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDAFLT_ECs.txt") Then
                            I = iLoad_ECs(strApp_Dir & "\LMDAFLT_ECs.txt", IAECs)
                            If I = 0 Then bErr = True
                        End If
                    Else
                        ' bBottler only swaps which ALL.rw file fills IRWVars; both choices use
                        ' the same error code file below.
                        If bBottler Then
                            If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDFLTBTL_ALL.rw") Then
                                I = iLoad_RWs(strApp_Dir & "\LMDFLTBTL_ALL.rw", IRWVars)
                                If I = 0 Then bErr = True
                            End If
                        Else
                            If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDFLT_ALL.rw") Then
                                I = iLoad_RWs(strApp_Dir & "\LMDFLT_ALL.rw", IRWVars)
                                If I = 0 Then bErr = True
                            End If
                        End If

                        If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDFLT_ECs.txt") Then
                            I = iLoad_ECs(strApp_Dir & "\LMDFLT_ECs.txt", IECs)
                            If I = 0 Then bErr = True
                        End If
                    End If
                    ' Both bSCurves paths load the same I/O type file into ITYPs, whatever value
                    ' iPgm has.
                    If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMDFLT_IOTYPs.txt") Then
                        I = iLoad_TYPs(strApp_Dir & "\LMDFLT_IOTYPs.txt", ITYPs)
                        If I = 0 Then bErr = True
                    End If
                Else
                    If My.Computer.FileSystem.FileExists(strApp_Dir & "\ILOWCOST_ALL.rw") Then
                        I = iLoad_RWs(strApp_Dir & "\ILOWCOST_ALL.rw", IRWVars)
                        If I = 0 Then bErr = True
                    End If
                    If My.Computer.FileSystem.FileExists(strApp_Dir & "\ILOWCOST_ECs.txt") Then
                        I = iLoad_ECs(strApp_Dir & "\ILOWCOST_ECs.txt", IECs)
                        If I = 0 Then bErr = True
                    End If
                    If My.Computer.FileSystem.FileExists(strApp_Dir & "\ILOWCOST_IOTYPs.txt") Then
                        I = iLoad_TYPs(strApp_Dir & "\ILOWCOST_IOTYPs.txt", ITYPs)
                        If I = 0 Then bErr = True
                    End If
                End If

            Case LMMFLT
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMMFLT_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\LMMFLT_ALL.rw", LMRWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMMFLT_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\LMMFLT_ECs.txt", LMECs)
                    If I = 0 Then bErr = True
                End If

                ' LMMFLT also loads into ITYPs, the same table that the LMDFLT and ILOWCOST
                ' branches fill, so the last device loaded decides its contents.
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\LMMFLT_IOTYPs.txt") Then
                    I = iLoad_TYPs(strApp_Dir & "\LMMFLT_IOTYPs.txt", ITYPs)
                    If I = 0 Then bErr = True
                End If

            ' This device and MicroAMS load only the ALL.rw and error code files; neither has an
            ' I/O type file here.
            Case ULYNX
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\uLYNX_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\uLYNX_ALL.rw", LRWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\uLYNX_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\uLYNX_ECs.txt", LECs)
                    If I = 0 Then bErr = True
                End If

            Case CYRIRIO
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\CYRIRIO_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\CYRIRIO_ALL.rw", MRWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\CYRIRIO_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\CYRIRIO_ECs.txt", MECs)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\CYRIRIO_IOTYPs.txt") Then
                    I = iLoad_TYPs(strApp_Dir & "\CYRIRIO_IOTYPs.txt", MTYPs)
                    If I = 0 Then bErr = True
                End If

            Case ASDRIVE
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\ASDRIVE_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\ASDRIVE_ALL.rw", ARWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\ASDRIVE_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\ASDRIVE_ECs.txt", AECs)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\ASDRIVE_IOTYPs.txt") Then
                    I = iLoad_TYPs(strApp_Dir & "\ASDRIVE_IOTYPs.txt", ATYPs)
                    If I = 0 Then bErr = True
                End If

            Case MicroAMS
                If My.Computer.FileSystem.FileExists(strApp_Dir & "\MAMS_ALL.rw") Then
                    I = iLoad_RWs(strApp_Dir & "\MAMS_ALL.rw", MMRWVars)
                    If I = 0 Then bErr = True
                End If

                If My.Computer.FileSystem.FileExists(strApp_Dir & "\MAMS_ECs.txt") Then
                    I = iLoad_ECs(strApp_Dir & "\MAMS_ECs.txt", MMECs)
                    If I = 0 Then bErr = True
                End If
        End Select

        ' The handler is switched off before returning, so it cannot catch errors raised after
        ' this function.
        On Error GoTo 0
        Return bErr

ErrorHandler:   'Bad stuff
        bErr = True
        Resume Next

    End Function

    ''' <summary>
    ''' Copies every listed setting from ANSI_Win(0) into AW, so entry 0 serves as the template for
    ''' a window's colors, scrolling, port, delays, network and function key settings. ANSI_Win(0)
    ''' is only read.
    ''' </summary>
    Friend Sub Fill_Ansi_with_Ansi0(ByRef AW As VELLENO_ANSI_WINDOW)
        With ANSI_Win(0)
            AW.ForeColor = .ForeColor
            AW.BackColor = .BackColor
            AW.AutoName = .AutoName
            AW.ScrollBars = .ScrollBars
            AW.ScrollRows = .ScrollRows
            AW.WordWrap = .WordWrap
            AW.BlockCursor = .BlockCursor
            AW.Port = .Port
            AW.Connected = .Connected
            AW.Settings = .Settings
            AW.TranslateCR = .TranslateCR
            AW.ControlHEX = .ControlHEX
            AW.NotCRLF = .NotCRLF
            AW.DisplayHEX = .DisplayHEX
            AW.RTSActive = .RTSActive
            AW.DTRActive = .DTRActive
            AW.CharMode = .CharMode
            AW.CharDelay = .CharDelay
            AW.LineDelay = .LineDelay
            AW.TCP_LineDelay = .TCP_LineDelay
            AW.Device = .Device
            AW.CANEnabled = .CANEnabled
            AW.TCPIPEnabled = .TCPIPEnabled
            AW.IPAddress = .IPAddress
            AW.NICIPAddress = .NICIPAddress
            AW.FKey_En = .FKey_En
            AW.FButtons = .FButtons
            AW.FuncGrp = .FuncGrp
            AW.FuncGrpCt = .FuncGrpCt
            AW.FuncGrpName = .FuncGrpName
        End With
    End Sub


    ''' <summary>
    ''' Scans strC from the 1-based position iStrt and grows one field while the characters fit its
    ''' type, stopping at the first character that would start a different type. When it stops on
    ''' such a character, Len becomes I - iStrt, which leaves that character for the next call
    ''' started at iStrt + Len. For example, "MOVA 100" from 1 gives Field "Mova", Type 1, Len 4. A
    ''' call at 5 then gives Field " ", Type 2, Len 1, because the digit at 6 ends the spaces.
    ''' </summary>
    Friend Function fdFindNextField(ByRef strC As String, ByVal iStrt As Integer) As FIELD
        'Takes a string of commands and returns a field type containing the length of that field,
        ' the type of field, see below for descriptions, and the contents of the field.
        'The input string MUST be UpShifted and all bad chars removed. (i.e., Chars other than ^CR,^LF,Space,AlphaNumeric, and math symbols (,),+,-,*,/
        '^LF and ^CR both return as the same type

        'Returns the length of the field or error.
        'Returns the type of field and the field contents
        'fiType returns as:
        '                   0 - no type
        '                   1 - Command Name as   A, or AB, or ABC, or A_B, or ABC_DEF
        '                   2 - Spaces
        '                   3 - Math or Logic symbols
        '                   4 - Numbers   0 - 9
        '                   5 - Comments
        '                   6 - Quotes
        '                   7 - Commas
        '                   8 - Semi-colons
        '                   9 - Parens
        '                  10 - CR's and LF's
        Dim bInQuote As Boolean
        Dim C As String
        ' This flag is set once a quote opens a field, so an apostrophe inside a string is not
        ' taken as the start of a comment.
        bInQuote = False
        Dim FD As New FIELD
        With FD
            .Field = ""
            .Type = 0
            .Len = 0
            ' If iStrt is past the end, the loop never runs and the result is an empty field with
            ' Type 0 and Len 0. If the string ends without a terminating character, Len equals the
            ' number of characters scanned.
            For I = iStrt To strC.Length
                C = Mid(strC, I, 1)
                ' Len counts every character read, including any that match no case below, such as
                ' an underscore on other devices or a period when bSCurves is off. Such characters
                ' are consumed but never added to Field.
                .Len += 1
                ' Line ends are checked before everything else, so a CR or LF ends even a quoted
                ' string. On its own it becomes a one-character type 10 field; after another
                ' field, Len drops by one so that the line end is left for the next call.
                If C = vbCr Or C = vbLf Then
                    If .Type = 0 Then
                        .Field = C
                        .Type = 10
                    Else    'We've already got a field
                        .Len -= 1
                    End If
                    Exit For
                ElseIf C = "'" And (bInQuote = False) Then
                    If .Type = 0 Then
                        .Field = Mid(strC, I)
                        .Type = 5
                        .Len = .Field.Length
                    Else    'we've already got a field
                        .Len -= 1
                    End If
                    Exit For
                ' Inside a string every character is appended, including the closing quote.
                ElseIf .Type = 6 Then   'In Quotes
                    .Field &= C
                    If C = Chr(34) Then 'Quotes again, is it an escaped one?
                        ' A doubled quote counts as an escaped quote: both characters go into
                        ' Field and Len counts both. For the six characters quote, a, quote,
                        ' quote, b, quote, the field holds all six and Len is 6. A closing quote
                        ' at the very end also stops the scan, because Mid past the end returns an
                        ' empty string.
                        If Mid(strC, I + 1, 1) <> Chr(34) Then 'A double quote means we should skip it and add two chars.
                            Exit For    '...or not....
                        Else
                            ' Visual Basic allows the For variable to be changed inside the body,
                            ' so the next pass starts after the skipped quote.
                            I += 1  'Get skipped
                            .Len += 1   'Bump up the len
                            .Field &= Chr(34)   'And add in the next quote, too...
                        End If
                    End If
                Else
                    Select Case C.ToUpper
                        Case vbTab
                            If .Type = 0 Or .Type = 2 Then  'Tabs
                                ' A tab adds as many spaces to Field as the active document
                                ' window's WinPtr holds, but Len still counts it as one character,
                                ' so Field.Length and Len can differ.
                                .Field &= Space(Doc_Win(iActiveDoc).WinPtr)
                                .Type = 2
                            Else
                                ' The field ended before this character; I - iStrt leaves it out
                                ' of Len so that the next call starts on it.
                                .Len = I - iStrt
                                Exit For
                            End If
                        Case ","
                            If .Type = 0 Then   'Comma's
                                .Field = C
                                .Type = 7
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                        Case ";"
                            If .Type = 0 Then  'Semi-colons
                                .Field = C
                                .Type = 8
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                        ' Runs of spaces and tabs merge into one type 2 field.
                        Case " "
                            If .Type = 0 Or .Type = 2 Then  'Spaces
                                .Field &= C
                                .Type = 2
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                        Case "_"    'Underscores
                            ' And binds tighter than Or here, so an underscore counts as a name
                            ' character when the device is 8, or when bSCurves is set and the
                            ' device is one of the three listed. Otherwise the underscore is
                            ' skipped without ending the field.
                            If Doc_Win(iActiveDoc).Device = 8 _
                                Or bSCurves And (Doc_Win(iActiveDoc).Device = LMDFLT _
                                    Or Doc_Win(iActiveDoc).Device = ILOWCOST _
                                    Or Doc_Win(iActiveDoc).Device = LMMFLT) Then
                                If .Type = 0 Then
                                    .Field &= C.ToUpper
                                    .Type = 1
                                ElseIf .Type = 1 Then 'We've already got some type 1 chars
                                    ' Later name characters are lowercased, so a name comes back
                                    ' with only its first character in capitals; ABC_DEF becomes
                                    ' Abc_def.
                                    .Field &= C.ToLower
                                Else
                                    .Len = I - iStrt
                                    Exit For
                                End If
                            End If
                        'Ahhh, why not make parens part of a name...
                        Case "(", ")", "A" To "Z"
                            ' Parentheses are treated as name characters, so A(1) stays a single
                            ' type 1 field, because the digit also joins a name.
                            If .Type = 0 Then
                                .Field &= C.ToUpper
                                .Type = 1
                            ElseIf .Type = 1 Then 'We've already got some type 1 chars
                                .Field &= C.ToLower
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                        ' A period is accepted only when bSCurves is set; otherwise it is consumed
                        ' without ending or extending the field. Digits extend a name (V1 stays
                        ' one field) or a number, and they end any other field.
                        Case "0" To "9", "."    'Numbers
                            'Make sure picked up valid field
                            If (C <> "." And bSCurves = False) Or bSCurves Then
                                If .Type = 0 Then
                                    .Field &= C
                                    .Type = 4
                                ElseIf .Type = 1 Then 'We've already got some type 1 chars
                                    .Field &= C
                                ElseIf .Type = 4 Then 'We've already got some type 4 chars
                                    .Field &= C
                                Else
                                    .Len = I - iStrt
                                    Exit For
                                End If
                            End If
                        ' Consecutive operators form one field, so <= or <> comes back as a single
                        ' type 3 field.
                        Case "+", "-", "*", "/", "%", "<", "=", ">", "!", "^", "&", "|"    'Math or Logic symbols
                            If .Type = 0 Then
                                .Field &= C
                                .Type = 3
                            ElseIf .Type = 3 Then 'We've already got math or logic characters
                                .Field &= C
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                        ' A quote can only start a field; after any other type it ends that field,
                        ' and the string is returned by the next call.
                        Case Chr(34)   'Quotes
                            If .Type = 0 Then
                                .Type = 6
                                .Field &= C
                                bInQuote = True
                            Else
                                .Len = I - iStrt
                                Exit For
                            End If
                    End Select
                End If
            Next I
        End With
        ' The caller reads Len from the result to find where the next field starts.
        Return FD
    End Function
#End Region
End Module
