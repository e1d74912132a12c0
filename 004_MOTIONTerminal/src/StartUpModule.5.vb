' Inserts a command line into the active editor as syntax-coloured text, or sends it to the active
' port when the assistant menu is checked and the active window is of type 2. It also checks and
' classifies names, and loads a comma-separated list of read/write variables. MakeLoad_Cmd splits
' the line into fields and calls bTestLabel to check the form of each name. It then calls
' wFindLabel to decide which table the name belongs to. That result picks the colours, adjusts the
' shared indent level in CTLe(iActiveDoc), switches the bPgmming/bGlobal mode flags and registers
' new program labels. iLoad_RWs stands apart and only fills an MCode_VAR array from a file.
Imports System.IO.Ports
Imports CommPort
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Xml.XPath

Partial Module StartUpModule


    ''' <summary>
    ''' Writes strC into the active editor at the caret, field by field, in the style for each
    ''' field's type, then adds strCom padded out to the comment column. bTerminate adds a line feed
    ''' and the indent for the next line. bMoveCaret sends the caret to the end of the text, but
    ''' only when neither string contained a line feed.
    ''' </summary>
    Friend Sub MakeLoad_Cmd(ByVal strC As String, ByVal strCom As String, Optional ByVal bTerminate As Boolean = True, Optional ByVal bMoveCaret As Boolean = False)
        Dim rtbText As New RichTextBoxEx
        Dim fld As New FIELD
        Dim strLbl, strPgm, strVar, strVer, strStartup As String
        Dim lblFound As New FNDLBL
        Dim uvSU As New USER_VAR       'possible SU
        ' bNewResp, bNewVar and bProgStart record that the label, variable or program keyword has
        ' already been seen earlier on this line, so later fields (name, number, comment) are read
        ' as its operands.
        Dim bNewResp, bNewVar, bNewLBL, bHaveCmt, bAddCmt, bNoC, bMoveText, bProgStart As Boolean
        Dim bFldFrmOK, bIndent, bHaveRtrn, bModified As Boolean
        Dim bSU_Set, bUnIndent As Boolean
        Dim i, nStart, nEnd, iIndent, iCrPos As Integer

        bNewResp = False
        bNewLBL = False
        bSU_Set = False
        bNewVar = False
        bProgStart = False
        bHaveCmt = False
        bAddCmt = False
        bHaveRtrn = False
        bIndent = False
        bUnIndent = False
        bMoveText = True
        iCrPos = 0
        bModified = False

        ' In assistant mode for a type 2 window, the text goes straight out to the port with a
        ' carriage return and nothing is written to the editor.
        If frmVELLENOTerminal.mnuAssistant.Checked And ActiveWindow.Type = 2 Then
            NT(iActiveCom).CTLt.Send_To_Comm(strC & vbCr, True)
        Else
            ' Or here combines the two InStr positions bitwise, so the result is nonzero when
            ' either string holds a line feed.
            If (InStr(1, strC, vbLf) Or InStr(1, strCom, vbLf)) <> 0 Then bHaveRtrn = True
            If strCom.Length = 0 Then bNoC = True Else bNoC = False

            uvSU.UV_Name = ""
            uvSU.UV_Value = 0
            uvSU.UV_Comment = ""

            strLbl = ""
            strPgm = ""
            strVar = ""
            strStartup = ""   'set to just "SU" if startup program if addressing HB or DPB

            rtbText = New RichTextBoxEx
            ' The new RichTextBoxEx is replaced at once by the live editor, so every selection and
            ' insertion below changes the visible document.
            rtbText = CTLe(iActiveDoc).rtbEditor
            ' Inserting text sets Modified, so the earlier state is saved here and put back at the
            ' end; loading a command this way leaves the dirty flag as it was.
            bModified = rtbText.Modified

            If strC.Length > 0 Then

                i = 1

                ' Device type 8 spells the keywords in full (lbl, pgm, var, startup); every other
                ' device uses two-letter forms, and these strings are compared in lower case
                ' below.
                If Doc_Win(iActiveDoc).Device = 8 Then
                    strLbl = "lbl"
                    strPgm = "pgm"
                    strVar = "var"
                    strVer = "ver"
                    strStartup = "startup"
                Else
                    strLbl = "lb"
                    strPgm = "pg"
                    strVar = "va"
                    strVer = "vr"
                    strStartup = "su"
                End If

                ' i is a 1-based position in strC and moves forward by each field's length. Fields
                ' are taken in order, so a keyword always sets its flag before its operands are
                ' reached.
                While i <= strC.Length
                    fld = fdFindNextField(strC, i)                                      'divide text into fields
                    i += fld.Len

                    ' Each branch sets the selection colour, background and font with an empty
                    ' selection before the insertion, so the text inserted below takes those
                    ' attributes.
                    Select Case fld.Type
                        Case 2, 7
                            rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        Case 0
                            rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        Case 10
                            rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        ' A number counts as an operand of the keyword seen earlier. After var it
                        ' becomes the variable's value, after a label keyword only the comment is
                        ' stored, and after the program keyword it switches on programming mode
                        ' for this document and indents the next line.
                        Case 4
                            If fld.Len > 0 Then
                                ' A number cancels any unindent, so "pg 1" ends with one tab of
                                ' indent rather than zero.
                                bUnIndent = False
                                If bNewVar = True Then               'if new var addr
                                    uvSU.UV_Value = fld.Field
                                    uvSU.UV_Comment = strCom
                                ElseIf bNewResp = True Then         'if new label
                                    uvSU.UV_Comment = strCom
                                ElseIf bProgStart = True Then
                                    bPgmming(iActiveDoc) = True
                                    bGlobal(iActiveDoc) = False
                                    bIndent = True
                                End If
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.NumFGnd
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.NumBGnd
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.NumBold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.NumItalic)
                            Else
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        Case 3
                            If fld.Len > 0 Then
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.SymFGnd
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.SymBGnd
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.SymBold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.SymItalic)
                            Else
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        Case 6
                            If fld.Len > 0 Then
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.TxtFGnd
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.TxtBGnd
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.TxtBold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.TxtItalic)
                            Else
                                rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        ' Identifiers are checked for form first. A well-formed name is then
                        ' looked up, and wFindLabel may rewrite fld.Field to the stored spelling
                        ' of a matching keyword.
                        Case 1              'could still be a Text string
                            If fld.Len > 0 Then
                                bFldFrmOK = bTestLabel(fld.Field)
                                If bFldFrmOK = True Then
                                    nStart = InStr(fld.Field, "(")          'must be CHX (XX) format
                                    nEnd = InStr(fld.Field, ")")

                                    lblFound = wFindLabel(fld.Field, True, DummyUV, Doc_Win(iActiveDoc).Device, iActiveDoc)
                                    ' Table 4 is a keyword code from the editor's DVFs list. Only
                                    ' the label, program and var keywords and rt/e/br change the
                                    ' flags; every keyword gets the keyword style.
                                    If lblFound.Table = 4 Then
                                        If fld.Field.ToLower = strLbl Then
                                            bNewResp = True
                                            With CTLe(iActiveDoc)
                                                ' With auto-indent on, the label line is pulled out
                                                ' by one tab. Example with TabSize 4 and level 8:
                                                ' four characters before the caret are deleted, the
                                                ' level drops to 4, and bIndent later raises it back
                                                ' to 8 for the next line.
                                                If .DOCView.AIndnt = True Then
                                                    iIndent = .DOCView.TabSize
                                                    If iIndent > 0 And .iIndentLevel > .DOCView.TabSize Then
                                                        rtbText.SelectionStart = rtbText.SelectionStart - iIndent
                                                        rtbText.SelectionLength = iIndent
                                                        rtbText.SelectedText = ""
                                                        .iIndentLevel -= .DOCView.TabSize
                                                    End If
                                                End If
                                            End With
                                            bIndent = True
                                        ElseIf fld.Field.ToLower = strPgm Then
                                            bProgStart = True
                                            bPgmming(iActiveDoc) = False
                                            bGlobal(iActiveDoc) = False
                                            With CTLe(iActiveDoc)
                                                If .DOCView.AIndnt = True Then
                                                    ' Counts the leading whitespace of strC, which has
                                                    ' already been inserted as earlier fields, and
                                                    ' deletes that many characters before the caret. The
                                                    ' program line therefore starts at column 0 and the
                                                    ' indent level is reset.
                                                    iIndent = strC.Length - LTrim(strC).Length
                                                    If iIndent > 0 Then
                                                        rtbText.SelectionStart = rtbText.SelectionStart - iIndent
                                                        rtbText.SelectionLength = iIndent
                                                        rtbText.SelectedText = ""
                                                    End If
                                                    .iIndentLevel = 0
                                                End If
                                            End With
                                            bUnIndent = True
                                        ElseIf fld.Field.ToLower = strVar Then
                                            bNewVar = True
                                            uvSU.UV_Comment = strCom
                                        ElseIf fld.Field.ToLower = "rt" Or fld.Field.ToLower = "e" Or fld.Field.ToLower = "br" Then
                                            bUnIndent = True
                                        End If

                                        rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.KWdFGnd
                                        rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.KWdBGnd
                                        rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.KWdBold)
                                        rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.KWdItalic)

                                    ElseIf lblFound.Table = 3 Then
                                        uvSU.UV_Name = fld.Field
                                        uvSU.UV_Value = rtbText.GetLineFromCharIndex(rtbText.SelectionStart)

                                        rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.VarFGnd
                                        rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.VarBGnd
                                        rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.VarBold)
                                        rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.VarItalic)

                                    Else
                                        ' An unknown name that follows a label or var keyword is
                                        ' taken as the new name being defined. For a label, the
                                        ' current editor line is stored as its value; for a var,
                                        ' the value comes from a later number field.
                                        If lblFound.Table = 0 Then
                                            If bNewResp Or bNewVar Then 'catch new but unrecognized QLs and programs
                                                uvSU.UV_Name = fld.Field
                                                If bNewResp Then
                                                    uvSU.UV_Value = rtbText.GetLineFromCharIndex(rtbText.SelectionStart)
                                                Else     'new var

                                                End If
                                            End If
                                            fld.Field = fld.Field.ToUpper
                                        End If

                                        rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.VarFGnd
                                        rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.VarBGnd
                                        rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.VarBold)
                                        rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.VarItalic)
                                    End If
                                Else
                                    ' A name that fails bTestLabel is inserted with a light pink
                                    ' background to flag it in the text.
                                    rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                    rtbText.SelectionBackColor = Color.LightPink
                                End If
                            End If
                        ' An inline comment field inside strC replaces any separate comment.
                        ' strCom is cleared so the trailing comment step below adds nothing.
                        Case 5
                            rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.CmtFGnd
                            rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.CmtBGnd
                            rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.CmtBold)
                            rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.CmtItalic)
                            If bNewResp Or bNewVar Then uvSU.UV_Comment = fld.Field
                            strCom = ""
                        ' Unrecognised field types are shown upper-cased in the default style.
                        Case Else
                            fld.Field = fld.Field.ToUpper
                            rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                    End Select

                    ' Assigning SelectedText inserts at the caret and leaves the caret after the
                    ' new text, so fields are appended in order.
                    rtbText.SelectedText = fld.Field                    'add it
                    rtbText.SetSelectionBold(False)
                End While

                If strCom.Length > 0 Then
                    If bNoC = False Then     'if not Terminating in a Comment
                        ' Pads the comment so that its quote lands at COMMENT_STRT. For example,
                        ' with COMMENT_STRT 40 and a 12-character command, 28 spaces go before "'
                        ' ". A command already past that column gets two spaces instead.
                        If COMMENT_STRT - strC.Length >= 0 Then
                            strCom = Space(COMMENT_STRT - strC.Length) & "' " & strCom
                        Else : strCom = "  ' " & strCom
                        End If
                    End If
                    rtbText.SelectionColor = CTLe(iActiveDoc).DOCView.CmtFGnd
                    rtbText.SelectionBackColor = CTLe(iActiveDoc).DOCView.CmtBGnd
                    rtbText.SetSelectionBold(CTLe(iActiveDoc).DOCView.CmtBold)
                    rtbText.SetSelectionItalic(CTLe(iActiveDoc).DOCView.CmtItalic)
                    rtbText.SelectedText = strCom        'put comment in
                    ' The stored comment for a new label or variable is the padded text as
                    ' inserted, quote included.
                    If bNewResp = True Or bNewVar = True Then uvSU.UV_Comment = strCom  'and maybe uvSU
                    strCom = ""
                End If
                ' Only new labels are registered, and not while breakpoints are being loaded or
                ' unloaded (bLdUnld_BPs). The simulator's label list is refilled so it shows the
                ' new entry.
                If bNewVar = True Or bNewResp = True Then   'add new label/VAR in database
                    If bNewResp Then
                        If bLdUnld_BPs = False Then
                            AddPgmLbl(uvSU.UV_Name, uvSU.UV_Value, uvSU.UV_Comment)
                            If frmVELLENOTerminal.mnuSimulator.Checked = True Then
                                frmSimulator.Fill_Program_Labels()
                            End If
                            ' A label named with the startup keyword triggers a one-time power-up
                            ' warning, except in factory mode. Before the form has loaded, the
                            ' warning is deferred through bShow_SU_Warning and the saved name.
                            If uvSU.UV_Name.ToLower = strStartup And bSU_Warning = False And bFactory = False Then      'possible 'SU' startup
                                If bLoaded = True Then
                                    MDMsgBox("WARNING! Be aware that Programs" & vbCrLf & "labeled " & Chr(34) & "SU" & Chr(34) & " will execute on Power Up.", MsgBoxStyle.Critical, "WARNING!", False, "")
                                    bSU_Warning = True
                                Else
                                    bShow_SU_Warning = True        'defer displaying SU Warning
                                    strShow_SU_Warning_SU = uvSU.UV_Name
                                End If
                            End If
                        End If
                    Else
                    End If
                End If
            End If
            ' After the program keyword, bPgmming is true only if a number followed it. The button
            ' and group-box captions, and bGlobal, are set to match that state.
            If bProgStart = True Then
                If bPgmming(iActiveDoc) = True Then
                    frmVELLENOTerminal.btnStartPgmming.Text = "End Programming"
                    bGlobal(iActiveDoc) = False
                    frmVELLENOTerminal.gbGlobal.Text = "Local"
                Else
                    frmVELLENOTerminal.btnStartPgmming.Text = "Start Programming"
                    bGlobal(iActiveDoc) = True
                    frmVELLENOTerminal.gbGlobal.Text = "Global"
                End If
            End If
            With CTLe(iActiveDoc)
                If .DOCView.AIndnt = True Then   'reposition input cursor...
                    ' Unindent wins over indent when both were flagged on the same line. The level
                    ' is kept at zero or above.
                    If bUnIndent = True Then
                        bUnIndent = False
                        .iIndentLevel -= .DOCView.TabSize
                        If .iIndentLevel < 0 Then .iIndentLevel = 0
                    ElseIf bIndent = True Then
                        bIndent = False
                        .iIndentLevel += .DOCView.TabSize
                    End If
                End If

                ' A line feed is added when terminating, and also when either string already held
                ' one, even if bTerminate is False.
                If bTerminate Or bHaveRtrn Then rtbText.SelectedText = vbLf

                If .DOCView.AIndnt = True Then  'new line on same indent level
                    ' The auto-indent spaces are added only for a terminated single-line command;
                    ' text that held line feeds gets no indent.
                    If bTerminate = True And bHaveRtrn = False Then  'ignore indents if multiline strings ?
                        If .DOCView.AIndnt = True Then
                            rtbText.SelectedText = Space(.iIndentLevel)
                        End If
                    End If
                ' Without auto-indent but with tabs enabled, the current indent level is added
                ' whether or not the line was terminated.
                ElseIf .DOCView.TabEn = True Then           'otherwise return to left-most position
                    rtbText.SelectedText = Space(CTLe(iActiveDoc).iIndentLevel)
                End If
                If bMoveCaret = True Then
                    If bHaveRtrn = False Then
                        rtbText.SelectionStart = rtbText.TextLength
                    End If
                End If

                rtbText.SelectionColor = .DOCView.ForeColor
                rtbText.SelectionBackColor = .DOCView.BackColor
                rtbText.SetSelectionBold(.DOCView.Bold)
                rtbText.SetSelectionItalic(.DOCView.Italic)
            End With
            rtbText.Refresh()
            ' Restores the dirty flag saved at entry, so text loaded as a command does not by
            ' itself mark the document changed.
            rtbText.Modified = bModified
        End If
    End Sub

    ''' <summary>
    ''' Returns whether strName has a valid name form for the active document's device type. The
    ''' first failure jumps to BadLbl and returns False.
    ''' </summary>
    Friend Function bTestLabel(ByVal strName As String) As Boolean
        Dim bLblOK As Boolean = True
        Dim bIsIndex, bIsNAC As Boolean
        Dim i As Integer
        Dim testChar As String
        Dim iTestChar As Integer
        Dim strTestChar As String

        ' Device 8 allows one to eight characters: the first must not be a digit, and the rest
        ' must be letters, digits or underscores, compared in lower case.
        If Doc_Win(iActiveDoc).Device = 8 Then
            If strName.Length > 0 And strName.Length <= 8 Then
                For i = 1 To strName.Length
                    testChar = Mid(strName, i, 1)
                    iTestChar = i
                    Select Case iTestChar               '// CHX (XX) here...
                        Case 1
                            If IsNumeric(testChar) Then          'leader is numeric !?!
                                bLblOK = False
                                GoTo BadLbl
                            End If
                        Case Else
                            strTestChar = testChar.ToLower

                            Select Case strTestChar
                                Case "a" To "z", "0" To "9", "_"
                                Case Else
                                    bLblOK = False
                            End Select
                    End Select
                Next
            Else : bLblOK = False
            End If
        Else
            'NAC, CTY, etc
            For i = 1 To strName.Length
                testChar = Mid(strName, i, 1)
                ' Other devices allow a short name, a letter followed by a number up to 31, or a
                ' bracketed form X(n). An empty name passes because the loop never runs.
                Select Case i
                    Case 1
                        If IsNumeric(testChar) Then
                            bLblOK = False
                            GoTo BadLbl
                        End If
                    ' A digit in position 2 starts an indexed name such as "V5"; "(" starts the
                    ' bracketed form.
                    Case 2
                        If IsNumeric(testChar) Then
                            bIsIndex = True
                        ElseIf testChar = "(" Then
                            bIsNAC = True
                        End If
                    ' Plain form: the third character must be a digit, and everything from
                    ' position 2 on must be a number up to 31. "V12" passes; "V40" and "AB1" fail.
                    Case 3
                        If bIsNAC Then
                            If IsNumeric(testChar) Then
                                bIsIndex = True
                            ElseIf testChar = ")" Then
                                bLblOK = False
                                bIsNAC = False
                                GoTo BadLbl
                            End If
                        Else
                            If Not IsNumeric(testChar) Then
                                bLblOK = False
                                GoTo BadLbl
                            Else
                                If IsNumeric(Mid(strName, 2)) Then
                                    If CInt(Mid(strName, 2)) > 31 Or Not bIsIndex Then
                                        bLblOK = False
                                        GoTo BadLbl
                                    End If
                                Else : bLblOK = False
                                End If
                            End If
                        End If

                    ' A fourth character is allowed only in the bracketed form. Plain names are
                    ' therefore at most three characters, and "X()" is rejected because no digit
                    ' came before ")".
                    Case 4
                        If bIsNAC Then
                            If IsNumeric(testChar) Then
                                bIsIndex = True
                            ElseIf testChar = ")" Then
                                If Not bIsIndex Then
                                    bLblOK = False
                                    bIsNAC = False
                                    GoTo BadLbl
                                End If
                            End If
                        Else
                            bLblOK = False
                            GoTo BadLbl
                        End If

                    ' In the bracketed form, a ")" in position 5 means the two digits in positions
                    ' 3–4 must not exceed TA_EN. With "X(12)", CInt("12") is compared to TA_EN.
                    ' Characters after the fifth are not checked.
                    Case 5
                        If bIsNAC Then
                            If testChar = ")" Then
                                If CInt(Mid(strName, 3, i - 3)) > TA_EN Or Not bIsIndex Then
                                    bLblOK = False
                                    GoTo BadLbl
                                End If
                            End If
                        Else
                            bLblOK = False
                            GoTo BadLbl
                        End If
                End Select
            Next
        End If
' Every early GoTo lands here with bLblOK already set to False.
BadLbl:
        Return bLblOK
    End Function


    ''' <summary>
    ''' Looks up a name, ignoring case, and returns which table holds it in Table and its 1-based
    ''' index in TblLoc. The codes are 0 not found, 1 global, 2 local or the caller's UV array, 3
    ''' program, and 4 DVFs keyword. Tables are searched in that order and the first match wins.
    ''' </summary>
    Friend Function wFindLabel(ByRef strLabel As String, ByVal bTestAll As Boolean, ByRef UV() As USER_VAR, ByVal iDrvType As Integer, ByVal iActDoc As Integer) As FNDLBL
        'return WHERE
        Dim ctlEd As userctlEditor
        Dim i As Integer
        Dim strLbl As String
        Dim lblFound As New FNDLBL

        ' Table 0 with TblLoc 0 is the not-found result that callers test for.
        lblFound.Table = 0
        lblFound.TblLoc = 0

        ctlEd = CTLe(iActDoc)
        strLbl = strLabel.ToLower

        ' bTestAll adds the user name tables of the given document before the keyword list. Index
        ' 0 of each array is skipped because entries start at 1.
        If bTestAll = True Then
            If IsNothing(ctlEd.GlobalUV) = False Then
                For i = 1 To UBound(ctlEd.GlobalUV)
                    If ctlEd.GlobalUV(i).UV_Name.ToLower = strLbl Then
                        lblFound.Table = 1 : lblFound.TblLoc = i
                        GoTo SLBLEND
                    End If
                Next
            End If
            If lblFound.Table = 0 And IsNothing(ctlEd.LocalUV) = False Then
                For i = 1 To UBound(ctlEd.LocalUV)
                    If ctlEd.LocalUV(i).UV_Name.ToLower = strLbl Then lblFound.Table = 2 : lblFound.TblLoc = i : GoTo SLBLEND
                Next
            End If
            If lblFound.Table = 0 And IsNothing(ctlEd.ProgUV) = False Then
                For i = 1 To UBound(ctlEd.ProgUV)
                    If ctlEd.ProgUV(i).UV_Name.ToLower = strLbl Then lblFound.Table = 3 : lblFound.TblLoc = i : GoTo SLBLEND
                Next
            End If
        End If

        ' The keyword list is always searched and must exist. On a match, the ByRef strLabel is
        ' overwritten with the code's stored spelling, so callers get the canonical case back.
        For i = 1 To UBound(ctlEd.DVFs)
            If ctlEd.DVFs(i).CODE.ToLower = strLbl Then strLabel = ctlEd.DVFs(i).CODE : lblFound.Table = 4 : lblFound.TblLoc = i : GoTo SLBLEND
        Next

        ctlEd = Nothing

        ' The caller's UV array is checked last and reports Table 2, the same code as the local
        ' table.
        If IsNothing(UV) = False Then
            For i = 1 To UBound(UV)
                If UV(i).UV_Name.ToLower = strLbl Then lblFound.Table = 2 : lblFound.TblLoc = i : GoTo SLBLEND
            Next
        End If
SLBLEND:
        Return lblFound
    End Function

    ''' <summary>
    ''' Reads a comma-separated file into RWVars, one entry per line starting at index 1, and
    ''' returns the count. If the file does not exist it returns 0 and leaves RWVars untouched.
    ''' </summary>
    Friend Function iLoad_RWs(ByVal strFileName As String, ByRef RWVars() As MCode_VAR) As Integer
        Dim NoRWV As Integer
        Dim RWVarsDat As String()
        'Return Var #

        NoRWV = 0 : iLoad_RWs = 0
        If My.Computer.FileSystem.FileExists(strFileName) Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.Delimiters = New String() {","}
                ' Quotes are not treated as enclosures, so a comma inside quotes still splits the
                ' field.
                MyReader.HasFieldsEnclosedInQuotes = False
                While Not MyReader.EndOfData
                    NoRWV += 1
                    ' The array grows by one element per line. ReDim Preserve resizes to exactly
                    ' the count read so far, so earlier contents beyond that bound are dropped.
                    ReDim Preserve RWVars(NoRWV)
                    RWVars(NoRWV) = New MCode_VAR
                    ' Each line needs at least six fields, in the order CODE, IVF, RDWR, PI, PS,
                    ' default; with fewer, the index reads below throw out of the loop.
                    RWVarsDat = MyReader.ReadFields()
                    RWVars(NoRWV).CODE = RWVarsDat(0)
                    RWVars(NoRWV).IVF = RWVarsDat(1)
                    RWVars(NoRWV).RDWR = RWVarsDat(2)
                    RWVars(NoRWV).PI = RWVarsDat(3)
                    RWVars(NoRWV).PS = RWVarsDat(4)
                    RWVars(NoRWV).DFLT = RWVarsDat(5)
                    ' The current value starts at the default from column six. Columns seven to
                    ' nine, when present, fill VAL2 to VAL4, which otherwise stay empty.
                    RWVars(NoRWV).VAL = RWVarsDat(5)       'init Value
                    RWVars(NoRWV).VAL2 = ""                'init Value
                    RWVars(NoRWV).VAL3 = ""                'init Value
                    RWVars(NoRWV).VAL4 = ""                'init Value
                    If RWVarsDat.Length > 6 Then
                        RWVars(NoRWV).VAL2 = RWVarsDat(6)       'init Value
                        If RWVarsDat.Length > 7 Then
                            RWVars(NoRWV).VAL3 = RWVarsDat(7)       'init Value
                            If RWVarsDat.Length > 8 Then
                                RWVars(NoRWV).VAL4 = RWVarsDat(8)       'init Value
                            End If
                        End If
                    End If
                End While
            End Using
        End If
        ' The result is the number of entries read, which is also the upper bound of RWVars when
        ' at least one line was read.
        iLoad_RWs = NoRWV
    End Function

End Module
