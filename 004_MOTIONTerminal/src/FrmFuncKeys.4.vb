' Provides the expandable side of the function-key editor form: a MORE/LESS toggle that widens the
' form and loads a tree of every terminal window's key groups from a preference file, plus saving,
' paging and clearing of the ten caption/contents pairs shown for one group, and clipboard
' commands aimed at the box chosen by iFunc_Index. The edit boxes and the shared strGrpName and
' strFunc arrays are linked through iGrp. Save_Func_Data copies the boxes into the current group's
' slots before New_Group moves iGrp and calls Fill_Fields. bLoaded keeps change handlers from
' treating programmatic refills as user edits. The tree loader accepts an XML .ltmx file or an
' INI-style .ltm file and builds the same node-key layout from either.
Option Explicit On

Imports System.Xml
Imports System.IO
Imports System.Windows

Partial Public Class frmFuncKeys
    Inherits System.Windows.Forms.Form



    'new function keys 5/8/2017

    Private Sub lblMore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMore.Click
        ' Each expand reloads the tree from strINI_FileName, so with ckbKeepPrev unchecked the
        ' tree is rebuilt rather than appended to. Collapsing only hides the tree and keeps its
        ' nodes.
        If lblMore.Text = "MORE" Then
            lblMore.Text = "LESS"
            tvwFunctionGroups.Visible = True
            btnBrowse.Visible = True
            Me.Width = 700
            Fill_Function_Key_Tree(strINI_FileName)
        Else
            lblMore.Text = "MORE"
            tvwFunctionGroups.Visible = False
            btnBrowse.Visible = False
            Me.Width = 468
        End If
    End Sub

    ''' <summary>
    ''' Group n owns rows (n-1)*10+1 through (n-1)*10+10 of strFunc, with column 1 holding the
    ''' caption and column 2 the contents. For example, iGrp 3 gives offset 20, so txtF0 goes to row
    ''' 21 and txtF9 to row 30. Group names are zero-based in strGrpName, so iGrp must be at least
    ''' 1.
    ''' </summary>
    Private Sub Save_Func_Data()
        Dim i As Integer
        Dim iOffset As Integer

        strGrpName(iGrp - 1) = txtGroupName.Text
        iOffset = (iGrp - 1) * 10
        For i = 1 To 10
            Select Case i
                Case 1
                    strFunc(iOffset + i, 1) = txtF0Caption.Text
                    strFunc(iOffset + i, 2) = txtF0Contents.Text
                Case 2
                    strFunc(iOffset + i, 1) = txtF1Caption.Text
                    strFunc(iOffset + i, 2) = txtF1Contents.Text
                Case 3
                    strFunc(iOffset + i, 1) = txtF2Caption.Text
                    strFunc(iOffset + i, 2) = txtF2Contents.Text
                Case 4
                    strFunc(iOffset + i, 1) = txtF3Caption.Text
                    strFunc(iOffset + i, 2) = txtF3Contents.Text
                Case 5
                    strFunc(iOffset + i, 1) = txtF4Caption.Text
                    strFunc(iOffset + i, 2) = txtF4Contents.Text
                Case 6
                    strFunc(iOffset + i, 1) = txtF5Caption.Text
                    strFunc(iOffset + i, 2) = txtF5Contents.Text
                Case 7
                    strFunc(iOffset + i, 1) = txtF6Caption.Text
                    strFunc(iOffset + i, 2) = txtF6Contents.Text
                Case 8
                    strFunc(iOffset + i, 1) = txtF7Caption.Text
                    strFunc(iOffset + i, 2) = txtF7Contents.Text
                Case 9
                    strFunc(iOffset + i, 1) = txtF8Caption.Text
                    strFunc(iOffset + i, 2) = txtF8Contents.Text
                Case 10
                    strFunc(iOffset + i, 1) = txtF9Caption.Text
                    strFunc(iOffset + i, 2) = txtF9Contents.Text
            End Select
        Next
    End Sub

    Private Sub New_Group(ByVal iBack As Boolean)
        ' Clearing bLoaded stops the TextChanged handler from flagging bFunc_Changed while
        ' Fill_Fields rewrites the boxes.
        bLoaded = False
        ' The save must happen before iGrp changes, otherwise the edits would be written into the
        ' wrong group's rows or lost when the boxes are refilled.
        Save_Func_Data()
        With ANSI_Win(iActiveCom)
            ' Paging wraps in both directions. With FuncGrpCt 4, going back from group 1 lands on
            ' 4, and going forward from 4 lands on 1.
            If iBack Then
                If iGrp = 1 Then
                    iGrp = .FuncGrpCt
                Else
                    iGrp = iGrp - 1
                End If
            Else
                If iGrp < .FuncGrpCt Then
                    iGrp = iGrp + 1
                Else
                    iGrp = 1
                End If
            End If
        End With
        Fill_Fields()
        ' Re-enabled only after the refill, so that later typing counts as a change again.
        bLoaded = True
    End Sub

    Private Sub txtGroupName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGroupName.KeyDown
        ' Tab cycles focus inside the editor. Shift+Tab jumps to the last contents box and plain
        ' Tab to the first caption box.
        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                txtF9Contents.Focus()
            Else
                txtF0Caption.Focus()
            End If
            ' Marking the key handled and suppressed stops the default focus move, so only the
            ' explicit Focus call takes effect.
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtGroupName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupName.TextChanged
        ' The name is written straight into strGrpName, so it survives paging even before
        ' Save_Func_Data runs. Refills with bLoaded False are ignored.
        If bLoaded Then
            bFunc_Changed = True
            strGrpName(iGrp - 1) = txtGroupName.Text
        End If
    End Sub

    ''' <summary>
    ''' Builds one root node per terminal window keyed W&lt;n&gt;. Under each are group nodes keyed
    ''' W&lt;n&gt;G&lt;g&gt;, and under those are key nodes W&lt;n&gt;G&lt;g&gt;F&lt;k&gt; shown as
    ''' "F&lt;k&gt;: caption", each with a C child holding the caption and a D child holding the
    ''' contents. A missing file or any other extension changes nothing.
    ''' </summary>
    Private Sub Fill_Function_Key_Tree(ByVal strPrefFile As String)
        Dim iCommCt As Integer
        Dim iComm As Integer
        Dim fiPref As FileInfo
        Dim iKey As Integer
        Dim iKeyEn As Integer
        Dim iKeyOffset As Integer
        Dim iStart As Integer
        Dim iGroup As Integer
        Dim iGroupCt As Integer
        Dim iProgram As Integer
        Dim iBtn As Integer
        Dim iSep As Integer
        Dim xmlReader As XmlTextReader
        Dim strKeyNode As String
        Dim strValue As String
        Dim strKeyName As String
        Dim strGrpKey As String
        Dim strGrpCaption As String
        Dim strVer(5) As String
        Dim strElement As String
        Dim strWinName As String = ""
        Dim strWinKey As String

        xmlReader = Nothing
        ' -1 means no program element has been seen yet; it takes the same 10-key layout as
        ' SEM_Terminal.
        iProgram = -1
        strVer(0) = ""
        strVer(1) = ""
        strVer(2) = ""
        strVer(3) = ""
        strVer(4) = ""
        strGrpKey = ""
        ' The path is recorded in strIniFileName before either branch reads the file.
        strIniFileName = strPrefFile

        If File.Exists(strIniFileName) Then
            fiPref = My.Computer.FileSystem.GetFileInfo(strIniFileName)
            If fiPref.Extension.ToLower = ".ltmx" Then
                With tvwFunctionGroups
                    ' Unchecked, the tree is cleared and iWinCT reset, so window keys restart at
                    ' W1. Checked, new windows are appended after those already loaded.
                    If Not ckbKeepPrev.Checked Then
                        .Nodes.Clear()
                        iWinCT = 0
                    End If
                End With
                xmlReader = New XmlTextReader(strIniFileName)
                ' The Finally block closes the reader even when the corrupt-file branch leaves
                ' through Exit Sub or when a CInt conversion throws.
                Try
                ' With no resolver, the reader does not fetch external DTDs or entities. Skipping
                ' whitespace nodes means Read returns only markup nodes.
                xmlReader.XmlResolver = Nothing
                xmlReader.WhitespaceHandling = WhitespaceHandling.None
                With xmlReader
                    While .Read()
                        If .NodeType = XmlNodeType.Element Then
                            strElement = .Name
                            Select Case strElement
                                Case "SEM_Terminal"
                                    iProgram = 1
                                Case "CYRIRIO_Programmer"
                                    iProgram = 0
                                Case "Setup"
                                    ' iCommCt comes only from the Setup element. A Comm_ element
                                    ' read before Setup sees iCommCt 0 and adds no nodes.
                                    iCommCt = CInt(strGetAttribute("CommCt", "", xmlReader))
                                Case Else
                                    ' Elements named Comm_<n> with n above zero describe one
                                    ' window each. Comm_0 is skipped, and a non-numeric suffix
                                    ' makes CInt throw.
                                    If Mid(strElement, 1, 5) = "Comm_" Then
                                        If CInt(Mid(strElement, 6)) > 0 Then
                                            iComm = CInt(Mid(strElement, 6))
                                            ' Only a file whose CYRIRIO_Programmer element came
                                            ' before this Comm_ element gets the 5-key layout
                                            ' numbered from F1. Otherwise keys are numbered from
                                            ' F0 in tens.
                                            If iProgram = 0 Then
                                                iButtonCt = 5
                                                iStart = 1
                                                iKeyOffset = 0
                                            Else
                                                iButtonCt = 10
                                                iStart = 0
                                                iKeyOffset = 1
                                            End If
                                            iBtnGrpCt = iBtnGrpCt + iCommCt
                                            ' ReDim Preserve keeps counts stored by earlier loads
                                            ' while adding slots. Entries are indexed by window
                                            ' number.
                                            ReDim Preserve iButtons(iBtnGrpCt)
                                            If iCommCt > 0 Then
                                                With tvwFunctionGroups
                                                    iGroupCt = CInt(strGetAttribute("FGroupCt", "1", xmlReader))
                                                    ' A missing FKeyEn attribute defaults to -1 and
                                                    ' counts as enabled. Only an explicit 0 leaves the
                                                    ' window out of the tree.
                                                    iKeyEn = CInt(strGetAttribute("FKeyEn", (-1).ToString, xmlReader))
                                                    iButtons(iComm) = CInt(strGetAttribute("FButtons", iButtonCt.ToString, xmlReader))
                                                    If iKeyEn <> 0 Then
                                                        iGroup = 0
                                                        strWinKey = "W" & (iComm + iWinCT).ToString
                                                        strWinName = strGetAttribute("Name", "Terminal" & iComm.ToString, xmlReader)
                                                        .Nodes.Add(strWinKey, strWinName)
                                                        ' Example with 10 keys and FGroupCt 2: iBtn runs 0
                                                        ' to 19. Groups start at 0 and 10, giving G1 and G2
                                                        ' captioned from FGrpName0 and FGrpName1. Keys 1 to
                                                        ' 10 in each group read attributes F1 through F20.
                                                        For iBtn = iStart To iGroupCt * iButtons(iComm) - iKeyOffset
                                                            ' A new group node starts whenever the button index,
                                                            ' counted from iStart, crosses a multiple of the
                                                            ' per-group button count. Every key node that
                                                            ' follows is added under it.
                                                            If (iBtn - iStart) Mod iButtons(iComm) = 0 Then
                                                                iGroup = iBtn \ iButtons(iComm)
                                                                strGrpKey = strWinKey & "G" & (iGroup + 1).ToString
                                                                strGrpCaption = strGetAttribute("FGrpName" & (iGroup + iStart).ToString, "", xmlReader)
                                                                .Nodes(strWinKey).Nodes.Add(strGrpKey, strGrpCaption)
                                                            End If
                                                            ' iKey restarts at 1 in each group, while strKeyName
                                                            ' keeps counting across groups to match the file's
                                                            ' flat F<n> numbering.
                                                            iKey = (iBtn - iStart) Mod iButtons(iComm) + 1
                                                            strKeyNode = strGrpKey & "F" & iKey.ToString
                                                            strKeyName = "F" & (iBtn + iKeyOffset).ToString
                                                            strValue = strGetAttribute(strKeyName, "", xmlReader)
                                                            If strValue <> "" Then
                                                                ' The two separator positions are added together, so
                                                                ' a value holding only one of them yields that
                                                                ' separator's position. The text before it becomes
                                                                ' the caption and the rest the contents. For
                                                                ' example, "Help", a tab, then "ABC" gives a
                                                                ' separator at 5, caption "Help" and contents "ABC".
                                                                iSep = InStr(1, strValue, vbTab)
                                                                iSep = iSep + InStr(1, strValue, Chr(149))
                                                                ' A value holding neither separator gives iSep 0.
                                                                ' The file is reported as corrupt and loading stops,
                                                                ' leaving the nodes already added in place.
                                                                If iSep > 0 Then
                                                                .Nodes(strWinKey).Nodes(strGrpKey).Nodes.Add(strKeyNode, "F" & iKey.ToString & ": " & Mid(strValue, 1, iSep - 1))
                                                                If Len(strValue) > 0 Then
                                                                    .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "C", Mid(strValue, 1, iSep - 1))
                                                                    .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "D", Mid(strValue, iSep + 1))
                                                                Else
                                                                    .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "C", "")
                                                                    .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "D", "")
                                                                End If
                                                                Else
                                                                    MDMsgBox("""" & fiPref.Name & """ is Corrupt!" & vbCrLf & "Please try again.", MsgBoxStyle.Exclamation, "", False, "")
                                                                    Exit Sub
                                                                End If
                                                            Else
                                                                ' The first empty key value ends that window's
                                                                ' listing. iBtn - 1 is stored in the last slot of
                                                                ' iButtons.
                                                                iButtons(iBtnGrpCt) = iBtn - 1
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                    ' iWinCT grows after each Comm_ element here, and it
                                                    ' offsets the W keys of windows added later.
                                                    iWinCT = iWinCT + iCommCt
                                                End With
                                            End If
                                        End If
                                    End If
                            End Select
                        End If
                    End While
                End With
                Finally
                    xmlReader.Close()
                End Try
            ElseIf fiPref.Extension.ToLower = ".ltm" Then
                ' For an INI-style file, the section name is set in strSecName before each read.
                ' Only the programmer version string decides the layout.
                strSecName = "CYRIRIO PROGRAMMER VERSION"
                strVer(0) = GetIniString(strSecName, "Ver", "")
                strSecName = "uLynx TERMINAL VERSION"
                strVer(1) = GetIniString(strSecName, "Ver", "")
                strSecName = "VELLENO Terminal VERSION"
                strVer(2) = GetIniString(strSecName, "Ver", "")
                strSecName = "Setup"
                ' A file without a CommCt entry is treated as having one window.
                iCommCt = GetIniInt(strSecName, "CommCt", 1)
                ' Only a file holding an CYRIRIO Programmer version uses 5 keys per page, numbered
                ' from F1. Every other file uses 10 keys, numbered from F0 in the form.
                If strVer(0).Length > 0 Then
                    iButtonCt = 5
                    iStart = 1
                    iKeyOffset = 0
                Else
                    iButtonCt = 10
                    iStart = 0
                    iKeyOffset = 1
                End If
                iBtnGrpCt = iBtnGrpCt + iCommCt
                ReDim Preserve iButtons(iBtnGrpCt)
                If iCommCt > 0 Then
                    With tvwFunctionGroups
                        ' In this branch the tree is cleared only when the file declares at least
                        ' one window.
                        If Not ckbKeepPrev.Checked Then
                            .Nodes.Clear()
                            iWinCT = 0
                        End If
                        ' Each window has its own Comm_<n> section holding its group count, enable
                        ' flag, button count, name, group names and keys.
                        For iComm = 1 To iCommCt
                            strSecName = "Comm_" & iComm.ToString
                            iGroupCt = GetIniInt(strSecName, "FGroupCt", CInt("1"))
                            iKeyEn = GetIniInt(strSecName, "FKeyEn", -1)
                            iButtons(iComm) = GetIniInt(strSecName, "FButtons", iButtonCt)
                            If iKeyEn <> 0 Then
                                iGroup = 0
                                ' Window keys are offset by iWinCT. Loading two windows gives W1
                                ' and W2; loading another two-window file with ckbKeepPrev checked
                                ' gives W3 and W4.
                                strWinKey = "W" & (iComm + iWinCT).ToString
                                strWinName = GetIniString(strSecName, "Name", "Terminal" & iComm.ToString)
                                .Nodes.Add(strWinKey, strWinName)
                                ' Example with 5 keys and FGroupCt 2: iBtn runs 1 to 10. Groups
                                ' start at 1 and 6, giving G1 and G2 captioned from FGrpName1 and
                                ' FGrpName2. Keys 1 to 5 in each group read entries F1 through
                                ' F10.
                                For iBtn = iStart To iGroupCt * iButtons(iComm) - iKeyOffset
                                    If (iBtn - iStart) Mod iButtons(iComm) = 0 Then
                                        iGroup = iBtn \ iButtons(iComm)
                                        strGrpKey = strWinKey & "G" & (iGroup + 1).ToString
                                        strGrpCaption = GetIniString(strSecName, "FGrpName" & (iGroup + iStart).ToString, "")
                                        .Nodes(strWinKey).Nodes.Add(strGrpKey, strGrpCaption)
                                    End If
                                    iKey = (iBtn - iStart) Mod iButtons(iComm) + 1
                                    strKeyNode = strGrpKey & "F" & iKey.ToString
                                    strKeyName = "F" & (iBtn + iKeyOffset).ToString
                                    strValue = GetIniString(strSecName, strKeyName, "")
                                    If strValue <> "" Then
                                        iSep = InStr(1, strValue, vbTab)
                                        ' Same separator rule as the XML branch: the summed
                                        ' position splits the caption from the contents.
                                        iSep = iSep + InStr(1, strValue, Chr(149))
                                        If iSep > 0 Then
                                            .Nodes(strWinKey).Nodes(strGrpKey).Nodes.Add(strKeyNode, "F" & iKey.ToString & ": " & Mid(strValue, 1, iSep - 1))
                                            If Len(strValue) > 0 Then
                                                .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "C", Mid(strValue, 1, iSep - 1))
                                                .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "D", Mid(strValue, iSep + 1))
                                            Else
                                                .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "C", "")
                                                .Nodes(strWinKey).Nodes(strGrpKey).Nodes(strKeyNode).Nodes.Add(strKeyNode & "D", "")
                                            End If
                                        Else
                                            ' There is no reader to close in this branch, so
                                            ' leaving immediately drops only the remaining
                                            ' windows.
                                            MDMsgBox("""" & fiPref.Name & """ is Corrupt!" & vbCrLf & "Please try again.", MsgBoxStyle.Exclamation, "", False, "")
                                            Exit Sub
                                        End If
                                    Else
                                        iButtons(iBtnGrpCt) = iBtn - 1
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                        ' Advanced once per file, after all windows are added, so the next kept
                        ' load continues numbering after this one.
                        iWinCT = iWinCT + iCommCt
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub tvwFunctionGroups_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwFunctionGroups.MouseClick
        ' On a right click, the key of the tree's currently selected node is kept in
        ' strSelectedKey. With no selection, the previous key stays.
        If e.Button = MouseButtons.Right Then
            If Not IsNothing(tvwFunctionGroups.SelectedNode) Then
                strSelectedKey = tvwFunctionGroups.SelectedNode.Name
            End If
        End If
    End Sub

    Private Sub clrGrp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clrGrp.Click
        ' Clearing txtGroupName while bLoaded is True also flags bFunc_Changed through its
        ' TextChanged handler.
        txtGroupName.Text = ""
        txtF0Caption.Text = ""
        txtF0Contents.Text = ""
        txtF1Caption.Text = ""
        txtF1Contents.Text = ""
        txtF2Caption.Text = ""
        txtF2Contents.Text = ""
        txtF3Caption.Text = ""
        txtF3Contents.Text = ""
        txtF4Caption.Text = ""
        txtF4Contents.Text = ""
        txtF5Caption.Text = ""
        txtF5Contents.Text = ""
        txtF6Caption.Text = ""
        txtF6Contents.Text = ""
        txtF7Caption.Text = ""
        txtF7Contents.Text = ""
        txtF8Caption.Text = ""
        txtF8Contents.Text = ""
        txtF9Caption.Text = ""
        txtF9Contents.Text = ""
        ' Saving at once writes the blanks into the current group's rows of strFunc and
        ' strGrpName, so paging away does not restore the old text.
        Save_Func_Data()
    End Sub

    Private Sub UndoText(ByRef CapCont As TextBox)
        ' A text box keeps a single undo level, and undoing again reverses the undo. The redo menu
        ' items share the undo handlers and rely on this.
        If CapCont.CanUndo Then CapCont.Undo()
    End Sub

    ''' <summary>
    ''' Cut takes the whole box text, not just the selection, and leaves the box empty.
    ''' </summary>
    Private Sub CutText(ByRef CapCont As TextBox)
        Clipboard.Clear()
        ' The clipboard is cleared first, so cutting or copying an empty box leaves it empty. The
        ' guard avoids passing an empty string to SetText, which rejects it.
        If CapCont.Text <> "" Then Clipboard.SetText(CapCont.Text)
        CapCont.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the entire text regardless of the current selection.
    ''' </summary>
    Private Sub CopyText(ByRef CapCont As TextBox)
        Clipboard.Clear()
        If CapCont.Text <> "" Then Clipboard.SetText(CapCont.Text)
    End Sub

    Private Sub PasteText(ByRef CapCont As TextBox)
        ' Replaces the selection, or inserts at the caret when nothing is selected. An empty
        ' clipboard text simply deletes the selection.
        CapCont.SelectedText = Clipboard.GetText()
    End Sub

    Private Sub SelectAllText(ByRef CapCont As TextBox)
        ' Selecting from position 0 for TextLength characters covers the whole text.
        CapCont.SelectionStart = 0
        CapCont.SelectionLength = CapCont.TextLength
    End Sub

    Private Sub undoCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles undoCap.Click, redoCap.Click
        ' iFunc_Index 1 to 10 maps to caption boxes F0 to F9. Any other value does nothing.
        Select Case iFunc_Index
            Case 1
                UndoText(txtF0Caption)
            Case 2
                UndoText(txtF1Caption)
            Case 3
                UndoText(txtF2Caption)
            Case 4
                UndoText(txtF3Caption)
            Case 5
                UndoText(txtF4Caption)
            Case 6
                UndoText(txtF5Caption)
            Case 7
                UndoText(txtF6Caption)
            Case 8
                UndoText(txtF7Caption)
            Case 9
                UndoText(txtF8Caption)
            Case 10
                UndoText(txtF9Caption)
        End Select
    End Sub

    Private Sub cutCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cutCap.Click
        ' Uses the same iFunc_Index mapping, with 1 for F0 through 10 for F9.
        Select Case iFunc_Index
            Case 1
                CutText(txtF0Caption)
            Case 2
                CutText(txtF1Caption)
            Case 3
                CutText(txtF2Caption)
            Case 4
                CutText(txtF3Caption)
            Case 5
                CutText(txtF4Caption)
            Case 6
                CutText(txtF5Caption)
            Case 7
                CutText(txtF6Caption)
            Case 8
                CutText(txtF7Caption)
            Case 9
                CutText(txtF8Caption)
            Case 10
                CutText(txtF9Caption)
        End Select
    End Sub

    Private Sub copyCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copyCap.Click
        ' Copies the whole caption of the box chosen by iFunc_Index.
        Select Case iFunc_Index
            Case 1
                CopyText(txtF0Caption)
            Case 2
                CopyText(txtF1Caption)
            Case 3
                CopyText(txtF2Caption)
            Case 4
                CopyText(txtF3Caption)
            Case 5
                CopyText(txtF4Caption)
            Case 6
                CopyText(txtF5Caption)
            Case 7
                CopyText(txtF6Caption)
            Case 8
                CopyText(txtF7Caption)
            Case 9
                CopyText(txtF8Caption)
            Case 10
                CopyText(txtF9Caption)
        End Select
    End Sub

    Private Sub pasteCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pasteCap.Click
        ' Pastes into the caption box chosen by iFunc_Index, replacing its selection.
        Select Case iFunc_Index
            Case 1
                PasteText(txtF0Caption)
            Case 2
                PasteText(txtF1Caption)
            Case 3
                PasteText(txtF2Caption)
            Case 4
                PasteText(txtF3Caption)
            Case 5
                PasteText(txtF4Caption)
            Case 6
                PasteText(txtF5Caption)
            Case 7
                PasteText(txtF6Caption)
            Case 8
                PasteText(txtF7Caption)
            Case 9
                PasteText(txtF8Caption)
            Case 10
                PasteText(txtF9Caption)
        End Select
    End Sub

    Private Sub selallCapt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selallCapt.Click
        ' Selects the whole caption of the box chosen by iFunc_Index.
        Select Case iFunc_Index
            Case 1
                SelectAllText(txtF0Caption)
            Case 2
                SelectAllText(txtF1Caption)
            Case 3
                SelectAllText(txtF2Caption)
            Case 4
                SelectAllText(txtF3Caption)
            Case 5
                SelectAllText(txtF4Caption)
            Case 6
                SelectAllText(txtF5Caption)
            Case 7
                SelectAllText(txtF6Caption)
            Case 8
                SelectAllText(txtF7Caption)
            Case 9
                SelectAllText(txtF8Caption)
            Case 10
                SelectAllText(txtF9Caption)
        End Select
    End Sub

    Private Sub undoCont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles undoCont.Click, redoCont.Click
        ' iFunc_Index 1 to 10 maps to contents boxes F0 to F9. Any other value does nothing.
        Select Case iFunc_Index
            Case 1
                UndoText(txtF0Contents)
            Case 2
                UndoText(txtF1Contents)
            Case 3
                UndoText(txtF2Contents)
            Case 4
                UndoText(txtF3Contents)
            Case 5
                UndoText(txtF4Contents)
            Case 6
                UndoText(txtF5Contents)
            Case 7
                UndoText(txtF6Contents)
            Case 8
                UndoText(txtF7Contents)
            Case 9
                UndoText(txtF8Contents)
            Case 10
                UndoText(txtF9Contents)
        End Select
    End Sub

    Private Sub cutCont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cutCont.Click
        ' Cuts the whole contents of the box chosen by iFunc_Index onto the clipboard.
        Select Case iFunc_Index
            Case 1
                CutText(txtF0Contents)
            Case 2
                CutText(txtF1Contents)
            Case 3
                CutText(txtF2Contents)
            Case 4
                CutText(txtF3Contents)
            Case 5
                CutText(txtF4Contents)
            Case 6
                CutText(txtF5Contents)
            Case 7
                CutText(txtF6Contents)
            Case 8
                CutText(txtF7Contents)
            Case 9
                CutText(txtF8Contents)
            Case 10
                CutText(txtF9Contents)
        End Select
    End Sub
End Class
