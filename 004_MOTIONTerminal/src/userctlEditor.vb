''' <summary>
''' Hosts a rich-text program editor for one document and keeps that document's editing and
''' debugging state: breakpoints, the highlighted run line, run flags, program labels and variable
''' tables that other forms read. Key, paste and menu handlers remove the text of a finished or
''' edited line from the box and pass it to MakeLoad_Cmd. DisplayCurLineCol keeps iLine, iCol and
''' iIndentLevel current, and the indentation handlers depend on those values. SetDeviceSettings
''' must run before any variable lookup, because it binds DVFs, ECs, TYPs and strLBL to the
''' document's device; strReadSet_Var, mcRead_MCodeVar and ecReadSet_Error then search those tables
''' from index 1. Running a program steps iPgmCurLine through the text with Highlight_Line, which
''' puts back breakpoint colouring when it unhighlights a breakpoint line.
''' </summary>
Public Class userctlEditor

    ''' <summary>
    ''' Index into Doc_Win for this editor. It is copied from iActiveDoc on Load, so it names
    ''' whichever document was active when the control loaded. Every Doc_Win lookup below goes
    ''' through it.
    ''' </summary>
    Friend iDocNum As Integer

    ''' <summary>
    ''' Toggled by the Insert key. In this control it only sets the INS/OVR text on the status
    ''' strip.
    ''' </summary>
    Dim bInsMode As Boolean = True
    ''' <summary>
    ''' Zero-based, from GetLineFromCharIndex. ToggleBrkPt also overwrites it with the caret's line.
    ''' </summary>
    Dim iLine As Integer 'Line number of text
    ''' <summary>
    ''' Zero-based offset of the caret from the first character of its line. It is compared with
    ''' iIndentLevel to decide whether Tab and Backspace change the indentation.
    ''' </summary>
    Dim iCol As Integer 'Column number of text
    Dim PT As Point

    ''' <summary>
    ''' Indexed by zero-based line number and sparse: slots can be Nothing. ToggleBrkPt grows it
    ''' with ReDim Preserve. Highlight_Line subtracts 1 from its one-based line number to index it.
    ''' </summary>
    Friend BP() As BREAKPOINT 'Break Points
    Friend CP As Point 'Current Program Line Pointer

    ''' <summary>
    ''' Used as a 1-based list: strReadSet_Var reads slots 1 to iGlobalUV_Ct. It searches this list
    ''' before LocalUV, so a global name hides a local one with the same name.
    ''' </summary>
    Friend GlobalUV() As USER_VAR
    Friend iGlobalUV_Ct As Integer
    Friend LocalUV() As USER_VAR
    Friend iLocalUV_Ct As Integer
    ''' <summary>
    ''' Rebuilt by UpdateProgUV, which resets iProgUV_Ct to 0 and refills from slot 1. Each entry's
    ''' UV_Value holds the one-based line number of a label. Readers should use iProgUV_Ct, because
    ''' when no label is found the array keeps its earlier entries.
    ''' </summary>
    Friend ProgUV() As USER_VAR
    Friend iProgUV_Ct As Integer

    ''' <summary>
    ''' Replaced with a fresh instance on Load, then filled by Set_View when SetDeviceSettings runs
    ''' with True. Its font, tab size, auto-indent and tab flags, and breakpoint colours drive how
    ''' this control edits and paints.
    ''' </summary>
    Friend DOCView As New EDITOR_WINDOW 'View unique to document

    ''' <summary>
    ''' Device variable table filled by FillVFs for the document's device. Every lookup here starts
    ''' at index 1. ecReadSet_Error writes the "er" and "ef" entries.
    ''' </summary>
    Friend DVFs() As MCode_VAR 'Array for Assistant
    ''' <summary>
    ''' Error-code table chosen per device. It is searched from index 1 by Name or Code.
    ''' </summary>
    Friend ECs() As ErrCode
    ''' <summary>
    ''' Assigned for some devices only. The cases in SetDeviceSettings that do not set it leave the
    ''' previous value in place.
    ''' </summary>
    Friend TYPs() As String
    Friend Hold() As String 'For ReadVariable
    Friend iStack() As Integer
    Friend iStackPtr As Integer
    Friend iStackMax As Integer

    ''' <summary>
    ''' One-based number of the line currently highlighted by Highlight_Line; 0 means none. KeyDown
    ''' clears the highlight before any edit.
    ''' </summary>
    Friend iHighlightedLine As Integer = 0 'Highlighted line
    ''' <summary>
    ''' While this or bPgmStepping is True, KeyDown and KeyPress swallow input. While it is True,
    ''' the caption handlers also stop marking the document as changed.
    ''' </summary>
    Friend bPgmRunning As Boolean = False
    Friend bPgmStepping As Boolean = False
    Friend bPgmPaused As Boolean = False
    ''' <summary>
    ''' Starts True; tsbtnRun_Click sets it False when a run begins.
    ''' </summary>
    Friend bPgmStopped As Boolean = True
    Friend bPgmHeld As Boolean = False
    ''' <summary>
    ''' One-based line the run is on. HighlightNextLine advances it and resets it to 0 after passing
    ''' the end of the text.
    ''' </summary>
    Friend iPgmCurLine As Integer 'Current Line in Program
    Friend iPgmBrLine As Integer 'Current Line Already Highlighted
    Friend iPgmEndLine As Integer 'End Line in Program
    ''' <summary>
    ''' Number of leading spaces on the current line, refreshed by DisplayCurLineCol. Tab raises it
    ''' by TabSize and Backspace at the indent lowers it, never below 0.
    ''' </summary>
    Friend iIndentLevel As Integer 'Program Line Indent Level
    Friend bIndent As Boolean 'resind is in location to be indented.
    Friend ErLog() As ERROR_LOG
    Friend iErCt As Integer

    ''' <summary>
    ''' Lower-case keyword that UpdateProgUV looks for to find labels. SetDeviceSettings resets it
    ''' to "lb" and then lets some device cases override it.
    ''' </summary>
    Friend strLBL As String = ""

    ''' <summary>
    ''' Maps a debug-terminal combo index to a terminal number. Slot 0 stands for the "Select
    ''' Terminal..." entry.
    ''' </summary>
    Dim iDebugTerm() As Integer
    Dim strProgramLine As String
    ''' <summary>
    ''' True until Load finishes, which makes DisplayCurLineCol do nothing until then.
    ''' </summary>
    Dim bLdg As Boolean = True

    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order matters. iDocNum must be set before SetDeviceSettings, because that method indexes
    ''' Doc_Win with it. The font is read from DOCView only after Set_View has filled it.
    ''' </summary>
    Friend Sub userctlEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        iDocNum = iActiveDoc
        DOCView = New EDITOR_WINDOW

        ' Passing True also copies the device's view into DOCView, so the font set below matches
        ' the device.
        SetDeviceSettings(True)

        With rtbEditor
            .Font = New System.Drawing.Font(DOCView.Font.Font, DOCView.Font.Size, System.Drawing.FontStyle.Regular)
            .SelectionStart = 0
            .SelectionLength = 0
            ' Runs while bLdg is still True, so it returns without touching the status strip.
            DisplayCurLineCol()
        End With

        bLdg = False
    End Sub

    Private Sub userctlEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Resize_Editor()
    End Sub

    ''' <summary>
    ''' Fills the area between the debugger toolbar (or the top edge when the toolbar is hidden) and
    ''' the status strip, at the status strip's width. Called on Resize and whenever the debugger
    ''' toolbar is toggled.
    ''' </summary>
    Private Sub Resize_Editor()
        If tsDebugger.Visible Then
            rtbEditor.Top = tsDebugger.Height
        Else
            rtbEditor.Top = 0
        End If
        rtbEditor.Left = 0
        rtbEditor.Width = sbrEditor.Width
        rtbEditor.Height = sbrEditor.Top - rtbEditor.Top
    End Sub

    ''' <summary>
    ''' Keeps a " *" suffix on the parent window caption and Doc_Win(iDocNum).Changed in step with
    ''' rtbEditor.Modified. It acts only once bLoaded is set and while no program runs. Example:
    ''' "Doc1" becomes "Doc1 *". On clearing, "*" is at position 6, so iStart is 4 and the caption
    ''' returns to "Doc1".
    ''' </summary>
    Private Sub rtbEditor_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbEditor.ModifiedChanged
        Dim iStart As Integer
        Dim ParentWin As Form = Me.ParentForm
        If bLoaded And Not bPgmRunning Then
            If rtbEditor.Modified Then
                ' Checks the last two characters so the suffix is added only once.
                If Mid$(ParentWin.Text, Len(ParentWin.Text) - 1, 2) <> " *" Then ParentWin.Text += " *"
                Doc_Win(iDocNum).Changed = True
            Else
                If IsNothing(Me.ParentForm) Then Exit Sub
                ' With no "*" in the caption, InStr gives 0 and iStart becomes -2, so the iStart >
                ' 1 test leaves the caption alone.
                iStart = InStr(1, ParentWin.Text, "*") - 2
                If iStart > 1 Then ParentWin.Text = Mid$(ParentWin.Text, 1, iStart)
                Doc_Win(iDocNum).Changed = False
            End If
        End If
        ParentWin = Nothing
    End Sub

    ''' <summary>
    ''' Swallows every key while a program runs or steps. Otherwise it removes any run highlight
    ''' before the key takes effect and handles indentation, Enter, Delete, Backspace, Insert and
    ''' Ctrl+A itself.
    ''' </summary>
    Private Sub rtbEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbEditor.KeyDown
        Dim bSHIFT_KEY As Boolean = e.Shift ' Gets a value that indicates whether the SHIFT key was pressed.
        Dim bALT_KEY As Boolean = e.Alt ' Gets a value that indicates whether the ALT key was pressed.
        Dim bCTRL_KEY As Boolean = e.Control ' Gets a value that indicates whether the CTRL key was pressed.
        Dim KEY_PRESSED As Long = e.KeyCode ' Gets the keyboard code for a KeyDown or KeyUp event.
        Dim CmdCol As Integer
        Dim strSav As String
        Dim iStartPos As Integer
        Dim iSelLen As Integer

        If Not ((bPgmRunning) Or (bPgmStepping)) Then

            With rtbEditor

                ' Highlight_Line moves the selection, so the user's selection is saved here and
                ' put back afterwards.
                If iHighlightedLine <> 0 Then
                    iStartPos = rtbEditor.SelectionStart
                    iSelLen = rtbEditor.SelectionLength
                    Highlight_Line(iHighlightedLine, False)
                    rtbEditor.SelectionStart = iStartPos
                    rtbEditor.SelectionLength = iSelLen
                End If

                ' Determine whether or not the control, alt, shift keys were pressed down.
                If Not e.Control Then 'Control key was not pressed
                    Select Case KEY_PRESSED
                        Case 20 'Caps Lock
                            If My.Computer.Keyboard.CapsLock Then tsslCapsLock.Text = "CAP" Else tsslCapsLock.Text = ""
                        Case 144 'Num Lock
                            If My.Computer.Keyboard.NumLock Then tsslNumLock.Text = "NUM" Else tsslNumLock.Text = ""
                        ' Only marked handled here; the indent spaces are inserted in
                        ' rtbEditor_KeyPress.
                        Case 9 'Tab
                            e.Handled = True
                        ' Selects the text from the start of the line up to the caret, removes it
                        ' from the box and passes it to MakeLoad_Cmd with the third argument True,
                        ' the same value Get_Set_Editor_Settings uses when it rebuilds the text.
                        ' Example: caret at column 5 of "  abcdef" passes "  abc".
                        Case 13 'Carriage Return. Figure out indent level
                            CmdCol = .SelectionStart
                            .SelectionStart = .GetFirstCharIndexOfCurrentLine
                            .SelectionLength = CmdCol - .SelectionStart
                            strSav = .SelectedText
                            .SelectedText = ""
                            .SelectionLength = 0
                            MakeLoad_Cmd(strSav, "", True, False)
                            DisplayCurLineCol()
                            ' bShow_SU_Warning is a one-shot flag set elsewhere. It is cleared
                            ' before the message so the warning appears once, and bSU_Warning
                            ' records that it was shown.
                            If bShow_SU_Warning Then
                                bShow_SU_Warning = False
                                MDMsgBox("WARNING! Be aware that Programs" + vbNewLine + _
                                 "labeled """ + strShow_SU_Warning_SU + """ will execute on Power Up.", _
                                 MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "WARNING!", False, "")
                                bSU_Warning = True
                            End If
                            ' Suppressing the key press also stops rtbEditor_KeyPress from seeing
                            ' this Enter.
                            e.SuppressKeyPress = True ' Mono would add its own line break
                        ' Shift+Delete cuts. A plain Delete with nothing selected first selects
                        ' the one character after the caret, so that character is what gets
                        ' removed.
                        Case 46 'Delete
                            If bSHIFT_KEY Then
                                .Cut()
                                e.Handled = True
                            Else
                                If .SelectionLength = 0 Then .SelectionLength = 1
                                .SelectedText = ""
                                e.Handled = True
                            End If
                        ' Alt+Backspace undoes, and clears Modified once nothing is left to undo,
                        ' which drops the "*" from the caption. Otherwise, with auto-indent or
                        ' tabs on and the caret exactly at the indent, one tab width of spaces is
                        ' removed. Example: TabSize 4, caret at column 8 of an 8-space indent
                        ' gives level 4 and deletes the 4 spaces before the caret. At column 2 the
                        ' level drops to 0 and the deletion step is skipped.
                        Case 8 'Backspace
                            If bALT_KEY Then
                                If .CanUndo Then
                                    .Undo()
                                    If Not .CanUndo Then .Modified = False
                                End If
                                .SelectionLength = 0
                                e.Handled = True
                            ElseIf DOCView.AIndnt Or DOCView.TabEn Then
                                If iCol = iIndentLevel Then
                                    iIndentLevel = iIndentLevel - DOCView.TabSize
                                    If iIndentLevel < 0 Then iIndentLevel = 0
                                    If iCol >= DOCView.TabSize Then
                                        ' Hiding the selection during the delete keeps the removed
                                        ' spaces from flashing as a highlight.
                                        rtbEditor.HideSelection = True 'sends highlight to unhighlight the line
                                        .SelectionStart -= DOCView.TabSize
                                        .SelectionLength = DOCView.TabSize
                                        .SelectedText = ""
                                        rtbEditor.HideSelection = False
                                    End If
                                    e.Handled = True 'if atindent and tab enabled or atindent enabled and key to left = blank then do auto indent.
                                End If
                            End If
                        ' Without Shift, toggles insert/overwrite mode. Shift+Insert pastes
                        ' through PasteClipboard, so pasted lines go through MakeLoad_Cmd like
                        ' typed ones.
                        Case 45 'Insert
                            If Not bSHIFT_KEY Then ' Nothing to do if SHIFT is pressed
                                If bInsMode Then
                                    bInsMode = False
                                    tsslInsOvr.Text = "OVR"
                                Else
                                    bInsMode = True
                                    tsslInsOvr.Text = "INS"
                                End If
                            ElseIf bSHIFT_KEY Then
                                PasteClipboard()
                                e.Handled = True
                            ElseIf bCTRL_KEY Then
                                .Copy()
                                .SelectionLength = 0
                                e.Handled = True
                            End If
                    End Select
                ElseIf e.KeyCode = Keys.A Then
                    rtbEditor.SelectAll()
                    e.Handled = True
                End If
            End With
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows typed characters during a run. Tab replaces the selection with TabSize spaces
    ''' whether or not tabs are enabled. With tabs enabled and the caret at the indent, it first
    ''' raises iIndentLevel. Example: TabSize 4 at column 0 with level 0 gives level 4 and inserts 4
    ''' spaces.
    ''' </summary>
    Private Sub rtbEditor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbEditor.KeyPress
        If bPgmRunning Or bPgmStepping Then
            e.Handled = True
        Else
            With rtbEditor
                Select Case e.KeyChar
                    Case Chr(9) 'Tab
                        If DOCView.TabEn Then If iCol = iIndentLevel Then iIndentLevel = iIndentLevel + DOCView.TabSize
                        .SelectedText = Space$(DOCView.TabSize)
                        e.Handled = True
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs after each key release. With no Ctrl and no selection, navigation and modifier keys are
    ''' ignored, Enter rebuilds the label list, and any other key passes the text from line start to
    ''' caret back through MakeLoad_Cmd. With a selection or Ctrl held, every key except Z is marked
    ''' handled.
    ''' </summary>
    Private Sub rtbEditor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbEditor.KeyUp
        DisplayCurLineCol() 'Must call this here, as the .Modified will reset it back to a preevious line when things get modified.
        Dim CmdCol As Integer
        Dim strSav As String
        With rtbEditor
            If Not e.Control And .SelectionLength = 0 Then ' a selection is kept (Mono reports Ctrl+A's A without Ctrl)
                Select Case e.KeyCode
                    Case Keys.ControlKey
                        e.Handled = True
                    Case Keys.ShiftKey, Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home, Keys.Left, Keys.Up, Keys.Right, Keys.Down
                        e.Handled = True
                    Case Keys.Enter
                        UpdateProgUV()
                    Case Else
                        ' Same cut-and-resubmit pattern as Enter in KeyDown, but with the third
                        ' MakeLoad_Cmd argument False.
                        CmdCol = .SelectionStart
                        .SelectionStart = .GetFirstCharIndexOfCurrentLine
                        .SelectionLength = CmdCol - .SelectionStart
                        strSav = .SelectedText
                        .SelectedText = ""
                        .SelectionLength = 0
                        MakeLoad_Cmd(strSav, "", False, False)
                End Select
            Else
                If Not e.KeyCode = Keys.Z Then
                    e.Handled = True
                End If
            End If
        End With
    End Sub

    Friend Sub UpdateProgUV()
        Dim iCmt As Integer, iPos As Integer, i As Integer
        Dim strEnd As String = ""

        iProgUV_Ct = 0
        With rtbEditor
            For i = 0 To .Lines.Count - 1
                iPos = InStr(.Lines(i).ToLower, strLBL)
                If iPos > 0 Then
                    iProgUV_Ct += 1
                    ReDim Preserve ProgUV(iProgUV_Ct)
                    ProgUV(iProgUV_Ct) = New USER_VAR
                    ProgUV(iProgUV_Ct).UV_Value = (i + 1).ToString
                    iCmt = InStr(.Lines(i), "'")
                    If iCmt > iPos Then
                        strEnd = Trim$(Mid$(.Lines(i), iPos + strLBL.Length + 1, iCmt - (iPos + strLBL.Length + 1)))
                    Else
                        strEnd = Trim$(Mid$(.Lines(i), iPos + strLBL.Length))
                    End If
                    ProgUV(iProgUV_Ct).UV_Name = strEnd
                    ProgUV(iProgUV_Ct).UV_Comment = ""
                    If iCmt > 0 Then ProgUV(iProgUV_Ct).UV_Comment = Mid$(.Lines(i), iCmt)
                End If
            Next
        End With

        ' Refreshes the simulator's label list so it follows label edits.
        If frmSimulator.Visible Then
            If Not IsNothing(frmSimulator) Then frmSimulator.Fill_Program_Labels()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the menu item's Name. For undo, DoEvents lets the undo finish before CanUndo
    ''' is checked, and Modified is cleared when the undo stack is empty. Delete removes the
    ''' selection, or one character when nothing is selected. It then rebuilds the labels and clears
    ''' breakpoints, since line numbers may have shifted, and resets the indent when the text is
    ''' empty.
    ''' </summary>
    Friend Sub mnuEdit_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuEditor.ItemClicked
        Dim Item As String = e.ClickedItem.Name
        With rtbEditor
            Select Case Item
                Case "undo"
                    If .CanUndo Then .Undo() : System.Windows.Forms.Application.DoEvents() : If Not .CanUndo Then .Modified = False
                Case "redo"
                    If .CanRedo Then .Redo()
                Case "cut"
                    .Cut() : .SelectionLength = 0
                Case "copy"
                    .Copy() : .SelectionLength = 0
                Case "paste"
                    PasteClipboard()
                Case "delete"
                    If .SelectionLength = 0 Then .SelectionLength = 1
                    .SelectedText = ""
                    .SelectionLength = 0
                    UpdateProgUV()
                    Clear_BrkPts()
                    If .Text.Length = 0 Then
                        iIndentLevel = 0
                    End If
                Case "selall"
                    .SelectionStart = 0
                    .SelectionLength = .TextLength
                Case "find", "replace"
                    Find_Replace(Item)
                Case "findnext"
                    Find_Next()
                Case "toggleBP"
                Case "clearBPs"
                    Clear_BrkPts()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Sets the shared bReplace and bFindNxt flags that frmFind reads, then shows it.
    ''' </summary>
    Friend Sub Find_Next()
        bReplace = False
        bFindNxt = True
        frmFind.Show()
    End Sub

    ''' <summary>
    ''' Seeds strNewFind with the selected text, which is empty with no selection. The menu item
    ''' decides whether frmFind opens in replace mode.
    ''' </summary>
    Friend Sub Find_Replace(ByVal strItem As String)
        With rtbEditor
            If .SelectionLength > 0 Then
                strNewFind = .SelectedText
            Else
                strNewFind = .SelectedText
            End If
        End With

        If strItem = "find" Then
            bReplace = False
            bFindNxt = False
        Else
            bReplace = True
            bFindNxt = False
        End If

        frmFind.Show()
    End Sub

    ''' <summary>
    ''' Updates iLine, iCol and iIndentLevel from the caret and shows them 1-based on the status
    ''' strip. The part of the line before its first apostrophe is trimmed; if it is longer than 63
    ''' characters, the line number turns red. Example: "   MOVR 100 'x" measures "MOVR 100" and
    ''' gives iIndentLevel 3.
    ''' </summary>
    Friend Sub DisplayCurLineCol()
        Dim iCmt As Integer
        Dim strLine As String = ""

        If Not bLdg Then
            With rtbEditor
                If .Lines.Count > 0 Then
                    iLine = .GetLineFromCharIndex(.SelectionStart)
                    iCol = .SelectionStart - .GetFirstCharIndexOfCurrentLine
                    strLine = .Lines(iLine)
                    iCmt = InStr(strLine, "'")
                    If iCmt > 0 Then strLine = Mid(strLine, 1, iCmt - 1)
                    strLine = Trim(strLine)
                    ' The indent level is the line's full length minus its length after leading
                    ' spaces are removed.
                    If .Lines.Length > 0 Then iIndentLevel = .Lines(iLine).Length - LTrim(.Lines(iLine)).Length

                    tsslLineNum.Text = (iLine + 1).ToString
                    tsslColNum.Text = (iCol + 1).ToString
                    If strLine.Length > 63 Then tsslLineNum.ForeColor = Color.Red Else tsslLineNum.ForeColor = Color.Black
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Binds this document to its device. The device case copies the device view into DOCView when
    ''' bSetView is True, and loads the variable table into DVFs, the error codes into ECs, the type
    ''' names into TYPs and the label keyword into strLBL. strLBL is reset to "lb" first, so cases
    ''' that don't set it get "lb". Any exception is shown in a message box, and ShowDevice still
    ''' runs afterwards.
    ''' </summary>
    Friend Sub SetDeviceSettings(ByVal bSetView As Boolean)

        Try
            strLBL = "lb"

            ' Device values 1 to 8 select cases 0 to 7. Other values leave the tables as they
            ' were.
            Select Case Doc_Win(iDocNum).Device - 1
                Case 5
                    If bSetView Then Set_View(DOCView, CYRIRIOView)
                    FillVFs(DVFs, MRWVars)
                    ECs = MECs
                    TYPs = MTYPs
                Case 4
                    If bSetView Then Set_View(DOCView, ASDRIVEView)
                    FillVFs(DVFs, ARWVars)
                    ECs = AECs
                    TYPs = ATYPs
                Case 0
                    If bSetView Then Set_View(DOCView, LMDView)
                    FillVFs(DVFs, IRWVars)
                    ECs = IECs
                    TYPs = ITYPs
                Case 1
                    If bSetView Then Set_View(DOCView, LMDView)
                    FillVFs(DVFs, LARWVars)
                    ECs = IAECs
                    TYPs = ITYPs
                Case 2
                    If bSetView Then Set_View(DOCView, MAMsView)
                    FillVFs(DVFs, PRWVars)
                    ECs = PECs
                    strLBL = ""
                Case 3
                    If bSetView Then Set_View(DOCView, LMDView)
                    FillVFs(DVFs, LMRWVars)
                    ECs = IECs
                    TYPs = ITYPs
                Case 6
                    If bSetView Then Set_View(DOCView, MAMsView)
                    FillVFs(DVFs, MMRWVars)
                    ECs = MMECs
                    strLBL = ""
                Case 7 'LYNX
                    If bSetView Then Set_View(DOCView, LYNXView)
                    FillVFs(DVFs, LRWVars)
                    ECs = LECs
                    strLBL = "lbl"
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ShowDevice()

    End Sub

    Private Sub toggleBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toggleBP.Click
        ToggleBrkPt()
    End Sub

    Friend Sub ToggleBrkPt()
        With rtbEditor
            iLine = .GetLineFromCharIndex(.SelectionStart)
            If Not IsNothing(BP) Then 'Check to see if breakpoints exist
                If UBound(BP) < iLine Then 'Add new breakpoint
                    ReDim Preserve BP(iLine)
                    BP(iLine) = New BREAKPOINT
                    BP(iLine).State = BPSTATE.BP_ACTIVE
                ElseIf IsNothing(BP(iLine)) Then 'Create new breakpoint
                    BP(iLine) = New BREAKPOINT
                    BP(iLine).State = BPSTATE.BP_ACTIVE
                Else 'Toggle existing breakpoint
                    Select Case BP(iLine).State
                        Case BPSTATE.BP_INACTIVE
                            BP(iLine).State = BPSTATE.BP_NOTDEFD
                        Case BPSTATE.BP_NOTDEFD
                            BP(iLine).State = BPSTATE.BP_ACTIVE
                        Case BPSTATE.BP_ACTIVE
                            BP(iLine).State = BPSTATE.BP_INACTIVE
                    End Select
                End If
            Else
                ReDim BP(iLine)
                BP(iLine) = New BREAKPOINT
                BP(iLine).State = BPSTATE.BP_ACTIVE
            End If
            Display_BP(iLine)
        End With
    End Sub

    Friend Sub Display_BP(ByVal iLine As Integer)
        With rtbEditor
            .SelectionStart = .GetFirstCharIndexFromLine(iLine)
            Dim iNext As Integer = .GetFirstCharIndexFromLine(iLine + 1)
            If iNext < 0 Then iNext = .TextLength + 1
            .SelectionLength = iNext - .SelectionStart - 1

            Select Case BP(iLine).State
                Case BPSTATE.BP_ACTIVE
                    .SelectionColor = DOCView.BrkFGnd
                    .SelectionBackColor = DOCView.BrkBGnd
                Case BPSTATE.BP_INACTIVE
                    .SelectionColor = DOCView.BrkNFGnd
                    .SelectionBackColor = DOCView.BrkNBGnd
                Case BPSTATE.BP_NOTDEFD
                    MakeLoad_Cmd(.SelectedText, "", False, False)
                    .SelectionStart = .GetFirstCharIndexFromLine(iLine)
            End Select

            .SelectionLength = 0
            .Modified = False
        End With
    End Sub

    ''' <summary>
    ''' Passes every Active or Inactive line back through MakeLoad_Cmd and marks it not defined. The
    ''' shared bLdUnld_BPs flag is True during the loop. Entries stay in BP rather than being
    ''' removed. Selection bounds are worked out as in Display_BP.
    ''' </summary>
    Friend Sub Clear_BrkPts()
        Dim i As Integer

        Try
            With rtbEditor
                If Not IsNothing(BP) Then
                    bLdUnld_BPs = True
                    For i = 0 To UBound(BP)
                        If Not IsNothing(BP(i)) Then
                            If BP(i).State <> BPSTATE.BP_NOTDEFD Then
                                .SelectionStart = .GetFirstCharIndexFromLine(i)
                                Dim iNext As Integer = .GetFirstCharIndexFromLine(i + 1)
                                If iNext < 0 Then iNext = .TextLength + 1
                                .SelectionLength = iNext - .SelectionStart - 1
                                MakeLoad_Cmd(Mid(.SelectedText, 1, .SelectedText.Length), "", False, False)
                                BP(i).State = BPSTATE.BP_NOTDEFD
                            End If
                        End If
                    Next
                    bLdUnld_BPs = False
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With no selection, moves the caret to the click point before refreshing the status strip, so
    ''' line and column reflect the click.
    ''' </summary>
    Private Sub rtbEditor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbEditor.MouseDown
        With rtbEditor
            If .SelectionLength = 0 Then .SelectionStart = .GetCharIndexFromPosition(e.Location)
        End With
        DisplayCurLineCol()
    End Sub

    ''' <summary>
    ''' Takes a one-based line; 0 or less does nothing. The selection runs from the start of that
    ''' line to the start of the next, so it includes the line break. Highlighting makes the line
    ''' bold and sets iHighlightedLine. On a breakpoint line it turns the text black and keeps the
    ''' breakpoint background; on other lines it sets a yellow background. Unhighlighting removes
    ''' the bold and either repaints the breakpoint through Display_BP or sets a white background,
    ''' then sets iHighlightedLine to 0.
    ''' </summary>
    Friend Sub Highlight_Line(ByVal iLine As Integer, ByVal bHighLight As Boolean)
        Dim bISBP As Boolean = False

        If iLine > 0 Then
            If Not IsNothing(BP) Then
                ' iLine <= BP.Length keeps iLine - 1 inside the array.
                If BP.Length > 0 And iLine <= BP.Length And Not iLine = 0 Then
                    If Not IsNothing(BP(iLine - 1)) Then
                        If BP(iLine - 1).State <> BPSTATE.BP_NOTDEFD Then bISBP = True
                    End If
                End If
            End If
            With rtbEditor
                .SelectionStart = .GetFirstCharIndexFromLine(iLine - 1)
                .SelectionLength = .GetFirstCharIndexFromLine(iLine) - .SelectionStart

                If bHighLight Then

                    .SetSelectionBold(True)
                    If bISBP Then
                        .SelectionColor = Color.Black
                    Else
                        .SelectionBackColor = Color.Yellow
                    End If
                    iHighlightedLine = iLine
                Else
                    .SetSelectionBold(False)
                    If bISBP Then
                        Display_BP(iLine - 1)
                    Else
                        .SelectionBackColor = Color.White
                    End If
                    iHighlightedLine = 0
                End If
                .SelectionLength = 0
                ' Leaves the caret at the start of the line with no selection, which
                ' HighlightNextLine relies on when it scrolls.
                .Refresh()
                .Modified = False

            End With
        End If

    End Sub

    ''' <summary>
    ''' Plain text is split at each CR or LF, whichever comes first, and each piece is passed to
    ''' MakeLoad_Cmd. A piece ending in CR keeps the CR; a piece ending in LF is passed without it.
    ''' Whatever follows the last break is inserted at the selection. Example: "a" &amp; vbLf &amp;
    ''' "b" &amp; vbLf &amp; "c" passes "a" and "b" and inserts "c". Modified is set first so the
    ''' caption shows the change.
    ''' </summary>
    Friend Sub PasteClipboard()
        Dim iCRPos As Integer, iLNPos As Integer
        Dim strPaste As String

        If Clipboard.GetText.Length > 0 Then
            If Clipboard.ContainsText(TextDataFormat.Text) Then
                rtbEditor.Modified = True
                strPaste = Clipboard.GetText
                iCRPos = InStr(strPaste, vbCr)
                iLNPos = InStr(strPaste, vbLf)

                While (iCRPos > 0 Or iLNPos > 0)
                    If (iCRPos < iLNPos Or iLNPos = 0) And (iCRPos > 0) Then 'Found CR First
                        MakeLoad_Cmd(Mid(strPaste, 1, iCRPos), "", False, False)
                        strPaste = Mid(strPaste, iCRPos + 1)
                    ElseIf iLNPos > 0 Then
                        MakeLoad_Cmd(Mid(strPaste, 1, iLNPos - 1), "", False, False)
                        strPaste = Mid(strPaste, iLNPos + 1)
                    End If
                    iCRPos = InStr(strPaste, vbCr)
                    iLNPos = InStr(strPaste, vbLf)
                End While

                rtbEditor.SelectedText = Mid(strPaste, 1)
                Exit Sub
            End If
            ' Reached only when the clipboard has no plain text; it then uses the control's own
            ' Paste.
            If Clipboard.ContainsText(TextDataFormat.Rtf) Then rtbEditor.Paste()
        End If
    End Sub


    Private Sub settings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles settings.Click
        Get_Set_Editor_Settings()
    End Sub

    ''' <summary>
    ''' Shows the settings dialog modally. The device and sub-device numbers are saved beforehand so
    ''' changes can be detected afterwards. On a change it reloads reserved words, rebinds the
    ''' device tables without replacing DOCView, re-initialises the simulator result window and
    ''' brings the assistant panels in line. When AssistantTypes.WinTyp is 1, the panels are
    ''' retargeted or hidden depending on whether the old and new devices are 5 or 6, or whether
    ''' only LMD_Device changed.
    ''' </summary>
    Friend Sub Get_Set_Editor_Settings()
        Dim iOldDev As Integer = Doc_Win(iDocNum).Device
        Dim iOldLMD As Integer = Doc_Win(iDocNum).LMD_Device
        Dim i As Integer
        frmEditSettings.ShowDialog(Me)
        If DOCView.Changed Or Not iOldDev = Doc_Win(iDocNum).Device Or Not iOldLMD = Doc_Win(iDocNum).LMD_Device Then
            If bSet_EditorSettings(Doc_Win(iDocNum).Device) Then MDMsgBox("Missing (1 or more) Reserved Word Files." + vbNewLine + "There will be no color coding", MsgBoxStyle.Information, "Reserved Word Files", False, "")
            SetDeviceSettings(False)
            If frmVELLENOTerminal.mnuSimulator.Checked Then frmSimulator.Init_Result_Window(True)
            If AssistantTypes.WinTyp = 1 Then
                If Doc_Win(iDocNum).Device = 6 Or Doc_Win(iDocNum).Device = 5 Then 'one of the new dual motor definitions
                    If AssistantTypes.DrvTyp = 6 Or AssistantTypes.DrvTyp = 5 Then 'dual motor definitions. thus still an LMD; but, which motor
                        If Not AssistantTypes.DrvTyp = Doc_Win(iDocNum).Device Then
                            AssistantTypes.DrvTyp = Doc_Win(iDocNum).Device
                            frmVELLENOTerminal.ConfigureAssistant(AssistantTypes, AssistantTypes.WinTyp)
                        End If
                    Else
                        With frmVELLENOTerminal 'Choose drive assistant so close the LMD Assistant
                            .pnlPgmmgAssistant.Visible = False
                            .pnlConfigAssistant.Visible = False
                            .mnuAssistant.Checked = False
                        End With
                    End If

                Else 'One of the old motor types and the assistant is open. Thus, change to the new assistant coloring scheme.
                    If Not AssistantTypes.DrvTyp = Doc_Win(iDocNum).Device Then
                        With frmVELLENOTerminal  'Close the assistant and start up the drive assistant.
                            .pnlPgmmgAssistant.Visible = False
                            .pnlConfigAssistant.Visible = False
                            .mnuAssistant.Checked = False
                        End With
                    ElseIf Not AssistantTypes.LMDTyp = Doc_Win(iDocNum).LMD_Device Then
                        AssistantTypes.LMDTyp = Doc_Win(iDocNum).LMD_Device
                        frmVELLENOTerminal.ConfigureAssistant(AssistantTypes, AssistantTypes.WinTyp)
                    Else
                        With frmVELLENOTerminal 'A color change must have happened. Thus, close the assistant
                            .pnlPgmmgAssistant.Visible = False
                            .pnlConfigAssistant.Visible = False
                            .mnuAssistant.Checked = False
                        End With
                    End If
                End If
            End If
        End If

        ' iApplyTo is read as bit flags. The 4 bit pushes DOCView to all views and open documents
        ' through the main form. Otherwise the 2 bit copies DOCView into this device's view and
        ' rebuilds this editor's text. The 1 bit also copies DOCView into DFLTView.
        If DOCView.Changed Then
            If (iApplyTo And 4) = 4 Then
                Set_Views(DOCView)
                frmVELLENOTerminal.ApplyNewDocSettings(DOCView, 0)
            ElseIf (iApplyTo And 2) = 2 Then
                Select Case Doc_Win(iDocNum).Device - 1
                    Case 0
                        Set_View(LMDView, DOCView)
                    Case 2
                        Set_View(MAMsView, DOCView)
                    Case 1
                        Set_View(LMDView, DOCView)
                    Case 3
                        Set_View(LMDView, DOCView)
                    Case 4
                        Set_View(ASDRIVEView, DOCView)
                    Case 5
                        Set_View(CYRIRIOView, DOCView)
                    Case 6
                        Set_View(MAMsView, DOCView)
                    Case 7 'LYNX
                        Set_View(LYNXView, DOCView)
                End Select

                ' Auto-indent and tab handling are switched off while the saved lines are fed back
                ' through MakeLoad_Cmd, then restored.
                Dim bAutoInd As Boolean = DOCView.AIndnt
                Dim bTabEn As Boolean = DOCView.TabEn

                DOCView.AIndnt = False
                DOCView.TabEn = False

                With rtbEditor
                    .Font = New System.Drawing.Font(DOCView.Font.Font, DOCView.Font.Size, System.Drawing.FontStyle.Regular)
                    ' Lines is copied before Text is cleared. Each line is re-entered with the
                    ' third argument True, and Modified is reset because the content has not
                    ' changed.
                    Dim strPrgm() As String = .Lines()
                    .Text = ""
                    For i = 0 To strPrgm.Count - 1
                        MakeLoad_Cmd(strPrgm(i), "", True, False)
                    Next
                    .Modified = False
                    DOCView.AIndnt = bAutoInd
                    DOCView.TabEn = bTabEn
                End With

            End If
            If (iApplyTo And 1) = 1 Then Set_View(DFLTView, DOCView) 'Set global defaults.
        End If

        ' Runs whether or not anything changed in the dialog.
        frmVELLENOTerminal.Configure_Main_Menu(1)
    End Sub

    ''' <summary>
    ''' Sets the status-strip device label from Device - 1. In three cases it also uses LMD_Device,
    ''' offset by 0, 6 or 9, to pick the label. Example: case 1 with LMD_Device 7 gives 7 - 6 = 1,
    ''' the second label. A sub-device outside its range leaves strDev empty, so the label goes
    ''' blank.
    ''' </summary>
    Friend Sub ShowDevice()
        Dim strDev As String = ""
        Select Case Doc_Win(iDocNum).Device - 1
            Case 5
                tsslDevice.Text = "MDI"
            Case 4
                tsslDevice.Text = "MAI"
            Case 0
                Select Case Doc_Win(iDocNum).LMD_Device
                    Case 0 'LMD42
                        strDev = "LMDCM42"
                    Case 1 'LMD57
                        strDev = "LMDCM57"
                    Case 2 'LMD85
                        strDev = "LMDCM85"
                    Case 3 'OLMD42
                        strDev = "LMDOM42"
                    Case 4 'OLMD57
                        strDev = "LMDOM57"
                    Case 5 'OLMD85
                        strDev = "LMDOM85"
                End Select
                tsslDevice.Text = strDev
            Case 1
                Select Case Doc_Win(iDocNum).LMD_Device - 6
                    Case 0 'LMD42
                        strDev = "LMDAM42"
                    Case 1 'LMD57
                        strDev = "LMDAM57"
                    Case 2 'LMD85
                        strDev = "LMDAM85"
                End Select
                tsslDevice.Text = strDev
            Case 2
                Select Case Doc_Win(iDocNum).LMD_Device - 9
                    Case 0 'LMDCP42
                        strDev = "LMDCP42"
                    Case 1 'LMDCP57
                        strDev = "LMDCP57"
                    Case 2 'LMDCP85
                        strDev = "LMDCP85"
                    Case 3 'LMDOP42
                        strDev = "LMDOP42"
                    Case 4 'LMDOP57
                        strDev = "LMDOP57"
                    Case 5  'LMDOP85
                        strDev = "LMDOP85"
                End Select
                tsslDevice.Text = strDev
            Case 3
                tsslDevice.Text = "LMMxM"
            Case 6 'MAMS
                tsslDevice.Text = "MAMs"
            Case 7 'LYNX
                tsslDevice.Text = "LYNX"
        End Select
        sbrEditor.Refresh()
    End Sub

    ''' <summary>
    ''' Reads or writes a named variable, trimmed and case-insensitive. It searches the device
    ''' table, then globals, then locals, and the first match wins. strVar is ByRef and receives the
    ''' stored spelling. A read joins VAL with VAL2, VAL3 and VAL4 using ", ", stopping at the first
    ''' empty one. Example: "1", "2", "", "4" gives "1, 2". A device write sets VAL through VAL3 and
    ''' leaves VAL4 alone; a user-variable write sets only the value.
    ''' </summary>
    Friend Function strReadSet_Var(ByVal bRead As Boolean, ByRef strVar As String, _
                                   ByVal strVal As String, ByVal bSetErr As Boolean, _
                                   Optional ByVal strVal2 As String = "", _
                                   Optional ByVal strval3 As String = "") As String
        Dim ec As ErrCode, i As Integer

        Dim strResult As String = ""

        'Locating the Device Variable from Arrays
        'Note: possible to load more than one device variable with the same name
        For i = 1 To DVFs.Length - 1
            If DVFs(i).CODE.ToLower = strVar.Trim.ToLower Then
                strVar = DVFs(i).CODE
                If bRead Then
                    strResult = DVFs(i).VAL
                    If DVFs(i).VAL2.Length > 0 Then
                        strResult += ", " + DVFs(i).VAL2
                        If DVFs(i).VAL3.Length > 0 Then
                            strResult += ", " + DVFs(i).VAL3
                            If DVFs(i).VAL4.Length > 0 Then
                                strResult += ", " + DVFs(i).VAL4
                            End If
                        End If
                    End If
                Else
                    DVFs(i).VAL = strVal
                    DVFs(i).VAL2 = strVal2
                    DVFs(i).VAL3 = strval3
                End If
                ' Jumps to the shared return so the later tables are not searched.
                GoTo Found_It
            End If
        Next

        'Locating the Global Variable from Arrays
        If iGlobalUV_Ct > 0 Then
            For i = 1 To iGlobalUV_Ct
                If GlobalUV(i).UV_Name.ToLower = strVar.Trim.ToLower Then
                    strVar = GlobalUV(i).UV_Name
                    If bRead Then
                        strResult = GlobalUV(i).UV_Value.ToString
                    Else
                        GlobalUV(i).UV_Value = strVal
                    End If
                    GoTo Found_It
                End If
            Next
        End If

        'Locating the Local Variable from Arrays (Logic prevents confusion between var names)
        If iLocalUV_Ct > 0 Then
            For i = 1 To iLocalUV_Ct
                If LocalUV(i).UV_Name.ToLower = strVar.Trim.ToLower Then
                    strVar = LocalUV(i).UV_Name
                    If bRead Then
                        strResult = LocalUV(i).UV_Value.ToString
                    Else
                        LocalUV(i).UV_Value = strVal
                    End If
                    GoTo Found_It
                End If
            Next
        End If

        ' ecReadSet_Error is called for its update of the "er" and "ef" entries in DVFs, and
        ' strResult stays empty. Without bSetErr the caller receives the literal "Error".
        If bSetErr Then
            ec = ecReadSet_Error("BAD_VAR", "")
        Else
            strResult = "Error"
        End If

Found_It:
        Return strResult
    End Function

    ''' <summary>
    ''' Returns the first DVFs entry from index 1 whose CODE matches strVar, trimmed and
    ''' case-insensitive. With no match it returns a newly created MCode_VAR.
    ''' </summary>
    Friend Function mcRead_MCodeVar(ByVal strVar As String) As MCode_VAR
        Dim i As Integer, mc As New MCode_VAR

        For i = 1 To DVFs.Length - 1
            If DVFs(i).CODE.ToLower = strVar.Trim.ToLower Then
                mc = DVFs(i)
                Exit For
            End If
        Next

        Return mc

    End Function

    ''' <summary>
    ''' Finds the first ECs entry from index 1 whose Name equals strErr or whose Code equals strEC,
    ''' both case-sensitive. It copies that entry's code into the device "er" variable and sets "ef"
    ''' to "0" when the code is "0", otherwise to "1". Because strEC defaults to "", an entry with
    ''' an empty Code also matches calls that omit it. With no match, DVFs is untouched and a blank
    ''' ErrCode is returned.
    ''' </summary>
    Friend Function ecReadSet_Error(ByVal strErr As String, Optional ByVal strEC As String = "") As ErrCode
        Dim i As Integer, j As Integer
        Dim ec As New ErrCode

        ec.Name = ""
        ec.Description = ""
        ec.Code = ""

        For j = 1 To ECs.Length - 1
            If ECs(j).Name = strErr Or ECs(j).Code = strEC Then
                ec = ECs(j)
                For i = 1 To DVFs.Length - 1   'Set Err Code' PCode_VAR value
                    If DVFs(i).CODE.ToLower = "er" Then DVFs(i).VAL = ec.Code
                    If DVFs(i).CODE.ToLower = "ef" Then
                        If ec.Code = "0" Then 'Reset ecFlag only
                            DVFs(i).VAL = "0"
                        Else
                            DVFs(i).VAL = "1"
                        End If
                    End If
                Next
                Return ec
            End If
        Next
        Return ec

    End Function

    ''' <summary>
    ''' Adds the trimmed selection to this document's watch list, which is 1-based and sized by
    ''' WatchCt, unless the lookup reports an error or the name is already listed. strReadSet_Var
    ''' rewrites w to the stored spelling, so duplicates are compared by that spelling. The new
    ''' entry records its value and this document's index, then the simulator's watch window is
    ''' refilled.
    ''' </summary>
    Private Sub addwatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addwatch.Click
        Dim bAddItem As Boolean
        Dim EditWin As VELLENO_WINDOW = Doc_Win(iDocNum)

        bAddItem = False

        With rtbEditor
            If .SelectedText.Length > 0 Then
                Dim w As String = .SelectedText.Trim
                Dim s As String = strReadSet_Var(True, w, "", True, "", "")
                If Not InStr(s, "Error:") = 1 Then
                    If EditWin.WatchCt > 0 Then
                        For i As Integer = 1 To EditWin.WatchCt
                            If w = EditWin.WatchList(i).Name Then
                                bAddItem = False
                                Exit For
                            Else
                                bAddItem = True
                            End If
                        Next
                    Else
                        bAddItem = True
                    End If
                    If bAddItem Then
                        EditWin.WatchCt += 1
                        ReDim Preserve EditWin.WatchList(EditWin.WatchCt)
                        EditWin.WatchList(EditWin.WatchCt) = New WATCH
                        EditWin.WatchList(EditWin.WatchCt).Name = w
                        EditWin.WatchList(EditWin.WatchCt).Value = s
                        EditWin.WatchList(EditWin.WatchCt).EditWin = iDocNum
                        frmSimulator.FillWatchWindow()
                    End If
                End If
            End If
        End With
        EditWin = Nothing
    End Sub

    ''' <summary>
    ''' Same caption and Changed bookkeeping as rtbEditor_ModifiedChanged, but it runs on every text
    ''' change.
    ''' </summary>
    Private Sub rtbEditor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbEditor.TextChanged
        Dim ParentWin As Form = Me.ParentForm
        If bLoaded And Not bPgmRunning Then
            If rtbEditor.Modified Then
                If Mid$(ParentWin.Text, Len(ParentWin.Text) - 1, 2) <> " *" Then
                    ParentWin.Text += " *"
                End If
                Doc_Win(iDocNum).Changed = True
            Else
                Dim iStart As Integer = InStr(1, ParentWin.Text, "*") - 2
                If iStart > 1 Then ParentWin.Text = Mid$(ParentWin.Text, 1, iStart)
                Doc_Win(iDocNum).Changed = False
            End If
        End If
        ParentWin = Nothing
    End Sub

    Private Sub selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectall.Click
        rtbEditor.SelectAll()
    End Sub

    Private Sub savesettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettings.Click
        WriteSetupInfo()
    End Sub

    ''' <summary>
    ''' drGet_File is given strINI_FileName. On Yes, strINI_FileName points at strPref_FileName only
    ''' for the WriteSetupInfo call and is then restored, so later saves go to the original file.
    ''' </summary>
    Private Sub savesettingsas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettingsas.Click
        Dim strFName As String = ""
        strFName = strINI_FileName
        If drGet_File(1, 3, strINI_FileName) = DialogResult.Yes Then
            strINI_FileName = strPref_FileName
            WriteSetupInfo()
            strINI_FileName = strFName
        End If
    End Sub

    Private Sub tsslDevice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslDevice.DoubleClick
        Get_Set_Editor_Settings()
    End Sub

    ''' <summary>
    ''' Rebuilds the terminal combo with a placeholder at index 0, followed by each communication
    ''' terminal whose window state is Normal. iDebugTerm stores the terminal number at the matching
    ''' combo index. Example: with terminals 1 and 3 normal, iDebugTerm(1) = 1 and iDebugTerm(2) =
    ''' 3.
    ''' </summary>
    Private Sub Load_Debug_Terminals()
        Dim i As Integer

        With tscboDebugTerm.Items
            ReDim iDebugTerm(0)
            .Clear()
            .Add("Select Terminal...")
            For i = 1 To iComm_Ct
                If NT(i).WindowState = FormWindowState.Normal Then
                    ReDim Preserve iDebugTerm(.Count)
                    iDebugTerm(.Count) = i
                    .Add(ANSI_Win(i).Window.Name)
                End If
            Next
            tscboDebugTerm.SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' The terminal list is reloaded every time the toolbar is shown, and the editor is then
    ''' re-laid out around it.
    ''' </summary>
    Private Sub toggleDebug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toggleDebug.Click
        If tsDebugger.Visible Then
            tsDebugger.Visible = False
        Else
            Load_Debug_Terminals()
            tsDebugger.Visible = True
        End If
        Resize_Editor()
    End Sub

    Private Sub tsbtnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRun.Click

        If Not bPgmRunning Or bPgmPaused Or bPgmStepping Then
            bPgmStopped = False
            If Not bPgmRunning And Not bPgmPaused And Not bPgmStepping Then
                If Not iPgmCurLine = 0 Then
                    Highlight_Line(iPgmCurLine, False)
                End If
                If Not tscboDebugTerm.SelectedIndex > 0 Then
                    iHighlightedLine = 0
                    If Not iPgmCurLine = 1 Then HighlightNextLine() 'Highlight next edit line without executing menu command
                Else
                    Highlight_Line(iPgmCurLine, True)
                End If
                rtbEditor.ScrollToCaret()

                bPgmHeld = False
            End If
            bPgmPaused = False
            bPgmStepping = False
            tsbtnPause.Enabled = True
            tsbtnStepInto.Enabled = False
            tsbtnStop.Enabled = True
            bPgmRunning = True
            tmrPgm.Start()
            strProgramLine = strStrip_Comments(strGetHighlightedline(iPgmCurLine).Trim)    'Strips Rem Statement At End Of Line From strProgramline
        End If

    End Sub

    ''' <summary>
    ''' Unhighlights the current line, advances iPgmCurLine and highlights the new line while it
    ''' does not exceed UBound(rtbEditor.Lines). Past that point it ends the run: the flags are
    ''' cleared, iPgmCurLine goes to 0 and Run is enabled again.
    ''' </summary>
    Private Sub HighlightNextLine()
        Dim br As Point, iTopOfWin As Integer, iBotOfWin As Integer
        If iHighlightedLine > 0 Then
            Highlight_Line(iHighlightedLine, False)
        End If

        iPgmCurLine += 1
        If iPgmCurLine <= UBound(rtbEditor.Lines) Then
            Highlight_Line(iPgmCurLine, True)
            br.X = 0
            br.Y = 0
            ' Character positions sampled at the top-left corner and 15 pixels above the bottom
            ' edge give the first and last visible lines.
            iTopOfWin = rtbEditor.GetLineFromCharIndex(rtbEditor.GetCharIndexFromPosition(br))
            br.Y = rtbEditor.Height - 15
            iBotOfWin = rtbEditor.GetLineFromCharIndex(rtbEditor.GetCharIndexFromPosition(br))
            ' Scrolls only when the highlighted line lies outside the visible range. ScrollToCaret
            ' works because Highlight_Line left the caret at the start of that line.
            If iTopOfWin > iPgmCurLine - 1 Or iPgmCurLine > iBotOfWin Then
                rtbEditor.ScrollToCaret()
            End If
            DisplayCurLineCol()
        Else
            If iHighlightedLine > 0 Then
                Highlight_Line(iHighlightedLine, False)
            End If
            bPgmStepping = False
            bPgmRunning = False
            iPgmCurLine = 0
            tsbtnRun.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the one-based line's text together with its line break, read through the selection,
    ''' so the caret ends at the line start. An iLine of 0 starts at character 0.
    ''' </summary>
    Private Function strGetHighlightedline(ByVal iLine As Integer) As String
        Dim strHLL As String = ""
        If iLine > 0 Then
            rtbEditor.SelectionStart = rtbEditor.GetFirstCharIndexFromLine(iLine - 1)
        Else
            rtbEditor.SelectionStart = 0
        End If
        rtbEditor.SelectionLength = rtbEditor.GetFirstCharIndexFromLine(iLine) - rtbEditor.SelectionStart
        strHLL = rtbEditor.SelectedText
        rtbEditor.SelectionLength = 0
        Return strHLL
    End Function

    ''' <summary>
    ''' Walks the line and tracks whether it is inside double quotes. An apostrophe outside quotes
    ''' starts a comment, and every later character is dropped except CR and LF. Apostrophes inside
    ''' quotes are kept. Example: PRINT "it's" 'note gives PRINT "it's". The result is trimmed.
    ''' </summary>
    Private Function strStrip_Comments(ByVal strLine As String) As String
        Dim i As Integer
        Dim bComment As Boolean = False
        Dim bString As Boolean = False
        Dim ch As String = ""
        Dim strNewLine As String = ""
        For i = 1 To strLine.Length
            ch = Mid(strLine, i, 1)
            Select Case ch
                Case Chr(34) '"
                    If Not bComment Then
                        If Not bString Then
                            bString = True
                        Else
                            bString = False
                        End If
                        strNewLine += ch
                    End If
                Case Chr(39) ''
                    If Not bString Then 'If no string is declared, all text following apostrophe is ignored
                        bComment = True 'Do not add rest of line to strNewline
                        If i = 1 Then 'Run Enable flag has first line in file flagged
                            ' A leading apostrophe followed by "[" on a line shorter than 14
                            ' characters returns the whole line untrimmed.
                            If Mid(strLine, i + 1, 1) = "[" And strLine.Length < 14 Then
                                strNewLine = strLine
                                Return strNewLine
                            End If
                        End If
                    Else 'Remark Inside of String
                        strNewLine += ch
                    End If
                ' Line breaks are kept even inside a comment, so the text after them stays
                ' separate.
                Case vbCr, vbLf 'If there is a VbCr or VbLf, all text to follow is in the next string
                    strNewLine += ch
                Case Else
                    If Not bComment Then
                        strNewLine += ch
                    End If
            End Select
        Next
        strNewLine = Trim(strNewLine)
        Return strNewLine
    End Function

    Private Sub tscboDebugTerm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboDebugTerm.SelectedIndexChanged

    End Sub
End Class
