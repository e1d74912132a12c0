' Edits the caption and contents strings of function keys, ten keys per group, kept in the shared
' 2-D array strFunc, where key k (1 to 10) of group g is row (g - 1) * 10 + k, column 1 is the
' caption and column 2 the contents. Load_Func_Data fills strFunc and strGrpName from the active
' port's window record, and Fill_Fields shows the group in iGrp in the twenty text boxes. Once
' bLoaded is True, the TextChanged handlers write each edit back and set bFunc_Changed. The shared
' iFunc_Index holds the row (1 to 10) last focused or edited: the context menu inserts control
' tokens into that row's contents, and the tree view copy actions fill that row or the whole group
' from a selected node. The Tab handlers step through the rows as caption, contents, next caption,
' wrapping between rows 10 and 1.
Partial Public Class frmFuncKeys
    Inherits Form

    ''' <summary>
    ''' Copies the ten caption and contents pairs of group iGrp from strFunc into the F0 to F9
    ''' boxes. Rows are 1-based and each group starts ten rows after the last, so for iGrp = 3 the
    ''' offset J is 20, txtF0 gets row 21 and txtF9 gets row 30. If bLoaded is already True, each
    ''' assignment that changes a box fires its TextChanged handler, which writes the same value
    ''' back to strFunc and sets bFunc_Changed.
    ''' </summary>
    Sub Fill_Fields()
        Dim I As Integer
        Dim J As Integer

        J = (iGrp - 1) * 10
        For I = 1 To 10
            Select Case I
                Case 1
                    txtF0Caption.Text = strFunc(J + I, 1)
                    txtF0Contents.Text = strFunc(J + I, 2)
                Case 2
                    txtF1Caption.Text = strFunc(J + I, 1)
                    txtF1Contents.Text = strFunc(J + I, 2)
                Case 3
                    txtF2Caption.Text = strFunc(J + I, 1)
                    txtF2Contents.Text = strFunc(J + I, 2)
                Case 4
                    txtF3Caption.Text = strFunc(J + I, 1)
                    txtF3Contents.Text = strFunc(J + I, 2)
                Case 5
                    txtF4Caption.Text = strFunc(J + I, 1)
                    txtF4Contents.Text = strFunc(J + I, 2)
                Case 6
                    txtF5Caption.Text = strFunc(J + I, 1)
                    txtF5Contents.Text = strFunc(J + I, 2)
                Case 7
                    txtF6Caption.Text = strFunc(J + I, 1)
                    txtF6Contents.Text = strFunc(J + I, 2)
                Case 8
                    txtF7Caption.Text = strFunc(J + I, 1)
                    txtF7Contents.Text = strFunc(J + I, 2)
                Case 9
                    txtF8Caption.Text = strFunc(J + I, 1)
                    txtF8Contents.Text = strFunc(J + I, 2)
                Case 10
                    txtF9Caption.Text = strFunc(J + I, 1)
                    txtF9Contents.Text = strFunc(J + I, 2)
            End Select
        Next
        ' strGrpName is 0-based, so the name of group iGrp is at index iGrp - 1.
        txtGroupName.Text = strGrpName(iGrp - 1)
        btnGroup.Text = "Group " + iGrp.ToString
    End Sub


    ''' <summary>
    ''' Collapses the form to its narrow width, hides the tree view and the browse button, and sets
    ''' the toggle label back to MORE.
    ''' </summary>
    Private Sub Hide_TreeView()
        lblMore.Text = "MORE"
        tvwFunctionGroups.Visible = False
        btnBrowse.Visible = False
        Me.Width = 468
    End Sub

    ''' <summary>
    ''' Copies the active port's function key set from ANSI_Win(iActiveCom) into strGrpName and
    ''' strFunc. The flat FuncKey list is walked with J from 0 to FuncGrpCt * FButtons - 1, and J
    ''' Mod FButtons is 0 at the first key of each group, which is where the group name is read.
    ''' With FButtons = 10 and FuncGrpCt = 2, J runs from 0 to 19 and names are read at J = 0 and J
    ''' = 10.
    ''' </summary>
    Private Sub Load_Func_Data()
        Dim J As Integer
        Dim M As Integer 'Modular Result
        Dim STawin As VELLENO_ANSI_WINDOW
        Dim Group_Exists As Boolean = False

        STawin = ANSI_Win(iActiveCom)
        For J = 0 To STawin.FuncGrpCt * STawin.FButtons - 1
            M = J Mod STawin.FButtons
            If M = 0 Then
                ' J is a multiple of FButtons here, so J / FButtons is an exact group index even
                ' though / gives a Double; J = 20 with FButtons = 10 gives group 2.
                If IsNothing(STawin.FuncGrpName(J / STawin.FButtons)) Then
                    ' Group_Exists is never reset inside the loop. Once a group has no name, the
                    ' keys of that group and of every later group are not copied into strFunc.
                    ' Group names are still filled for later groups, either as an empty string or
                    ' as the stored name.
                    Group_Exists = True
                    strGrpName(J / STawin.FButtons) = ""
                Else
                    strGrpName(J / STawin.FButtons) = STawin.FuncGrpName(J / STawin.FButtons)
                End If
            End If
            If Group_Exists = False Then
                ' strFunc rows are 1-based while FuncKey is 0-based, hence J + 1. Fill_Fields
                ' reads with a fixed stride of 10, so these rows line up with its groups when
                ' FButtons is 10.
                strFunc(J + 1, 1) = STawin.FuncKey(J).Caption
                strFunc(J + 1, 2) = STawin.FuncKey(J).Data
            End If
        Next J
        STawin = Nothing
    End Sub

    ''' <summary>
    ''' Turns the name of the clicked menu item into a caret-prefixed token, or for cksum into a
    ''' computed checksum character. It then inserts that text into the contents box of row
    ''' iFunc_Index, replacing that box's current selection. A name not in the list leaves strData
    ''' empty, so the assignment only removes any selected text. An iFunc_Index outside 1 to 10
    ''' inserts nothing.
    ''' </summary>
    Private Sub mnuContents_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuContents.ItemClicked

        Dim contentSelected As String = e.ClickedItem.Name
        Dim strData As String = ""

        Select Case contentSelected
            Case "ctlc"
                strData = "^C"
            Case "bell"
                strData = "^G"
            Case "tab"
                strData = "^I"
            Case "lf"
                strData = "^J"
            Case "cr"
                strData = "^M"
            Case "crlf"
                strData = "^M^J"
            Case "esc" 'Escape
                strData = "^["
            Case "pause1000" ' Pause 1000 msec
                strData = "^p"
            Case "pause50" 'Pause 50 msec
                strData = "^m"
            Case "pause"
                strData = "^d"
            Case "repeat" 'Repeat
                strData = "^r"
            Case "capton" 'Caption On
                strData = "^c"
            Case "capoff" 'Caption Off
                strData = "^o"
            Case "funckey" 'Function Key
                strData = "^f"
            Case "tmron" 'Toggle TMR ON
                strData = "^e1"
            Case "tmroff" 'Toggle TMR OFF
                strData = "^e0"
            Case "cksum" 'Check Sum
                ' The checksum covers the target box's text before the caret, so it has to be
                ' computed before the insertion below changes that text.
                strData = strCompute_CheckSum()
            Case "var" 'Variable
                strData = "^v"
            Case "term" 'Terminate
                strData = "^t"
            Case "note" 'Note
                strData = "^n"
        End Select

        ' Assigning SelectedText fires the box's TextChanged handler, which stores the new
        ' contents into strFunc when bLoaded is True.
        Select Case iFunc_Index
            Case 1
                txtF0Contents.SelectedText = strData
            Case 2
                txtF1Contents.SelectedText = strData
            Case 3
                txtF2Contents.SelectedText = strData
            Case 4
                txtF3Contents.SelectedText = strData
            Case 5
                txtF4Contents.SelectedText = strData
            Case 6
                txtF5Contents.SelectedText = strData
            Case 7
                txtF6Contents.SelectedText = strData
            Case 8
                txtF7Contents.SelectedText = strData
            Case 9
                txtF8Contents.SelectedText = strData
            Case 10
                txtF9Contents.SelectedText = strData
        End Select

    End Sub

    ''' <summary>
    ''' Builds one character that brings a 7-bit sum to zero. It adds up the UTF-8 bytes of the text
    ''' before the caret in the contents box of row iFunc_Index, then returns the two's complement
    ''' of the low seven bits of that sum with the top bit set. For "AB" with the caret at 2, the
    ''' sum is 131, -131 And 127 is 125, and the result is Chr(253); 131 + 125 = 256, which is a
    ''' multiple of 128.
    ''' </summary>
    Private Function strCompute_CheckSum() As String
        Dim I As Integer
        Dim bytArray() As Byte = {0}
        Dim iSum As Integer
        Dim iSel_Pos As Integer
        Dim strTemp As String = ""
        Dim text_stream As New System.Text.UTF8Encoding()

        ' An iFunc_Index outside 1 to 10 leaves the text empty and the position 0, which gives
        ' Chr(128).
        Select Case iFunc_Index
            Case 1
                iSel_Pos = txtF0Contents.SelectionStart
                strTemp = txtF0Contents.Text
            Case 2
                iSel_Pos = txtF1Contents.SelectionStart
                strTemp = txtF1Contents.Text
            Case 3
                iSel_Pos = txtF2Contents.SelectionStart
                strTemp = txtF2Contents.Text
            Case 4
                iSel_Pos = txtF3Contents.SelectionStart
                strTemp = txtF3Contents.Text
            Case 5
                iSel_Pos = txtF4Contents.SelectionStart
                strTemp = txtF4Contents.Text
            Case 6
                iSel_Pos = txtF5Contents.SelectionStart
                strTemp = txtF5Contents.Text
            Case 7
                iSel_Pos = txtF6Contents.SelectionStart
                strTemp = txtF6Contents.Text
            Case 8
                iSel_Pos = txtF7Contents.SelectionStart
                strTemp = txtF7Contents.Text
            Case 9
                iSel_Pos = txtF8Contents.SelectionStart
                strTemp = txtF8Contents.Text
            Case 10
                iSel_Pos = txtF9Contents.SelectionStart
                strTemp = txtF9Contents.Text
        End Select

        iSum = 0
        ' SelectionStart counts characters while bytArray holds UTF-8 bytes, so the loop covers
        ' exactly the text before the caret only when that text is ASCII. A caret at 0 skips the
        ' loop and gives Chr(128).
        bytArray = text_stream.GetBytes(strTemp)
        For I = 0 To iSel_Pos - 1
            iSum = iSum + bytArray(I)
        Next I

        ' And 127 keeps the low seven bits of the negated sum as a value from 0 to 127, and adding
        ' 128 moves it into 128 to 255; Chr maps values in that range through the current code
        ' page.
        Return Chr((-iSum And 127) + 128)

    End Function

    ''' <summary>
    ''' Copies data from the tree node selected earlier (strSelectedKey) into the edit boxes. The
    ''' name of the control that raised MouseUp picks the action: cpygrp copies a whole group with
    ''' its name, cpyfunckey copies a caption and contents pair, cpycptn copies only the caption,
    ''' and cpycnt copies only the contents, each into row iFunc_Index. Nothing happens while
    ''' strSelectedKey is empty.
    ''' </summary>
    Private Sub cpycnt_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cpygrp.MouseUp, cpyfunckey.MouseUp, cpycptn.MouseUp, cpycnt.MouseUp
        Dim strGrp As String = sender.name
        Dim strGrpGIndex As String = ""
        Dim strGrpFIndex As String = ""
        Dim strGrpCIndex As String = ""
        Dim strGrpDIndex As String = ""
        Dim strNodeKey As String

        With tvwFunctionGroups
            If Len(strSelectedKey) > 0 Then
                strNodeKey = strSelectedKey
                ' Val reads the number that starts at the second character of the key and stops at
                ' the first character that cannot be part of a number, for example 1 for a key
                ' such as K1G2F3C.
                iBtnGrp = Val(Mid(strNodeKey, 2))

                ' The key is cut at its first G, F, C and D markers into the key of each tree
                ' level. For K1G2F3C this gives strNodeKey K1, strGrpGIndex K1G2, strGrpFIndex
                ' K1G2F3 and strGrpCIndex K1G2F3C. A key with no G leaves the group and function
                ' indexes empty, so every action below shows its message. A key that stops at the
                ' group level allows only cpygrp.
                If InStr(1, strSelectedKey, "G", 0) > 0 Then
                    strNodeKey = Mid(strSelectedKey, 1, InStr(1, strSelectedKey, "G", 0) - 1)
                    strGrpGIndex = Mid(strSelectedKey, 1)
                    If InStr(1, strSelectedKey, "F", 0) > 0 Then
                        strGrpGIndex = Mid(strSelectedKey, 1, InStr(1, strSelectedKey, "F", 0) - 1)
                        strGrpFIndex = Mid(strSelectedKey, 1)
                        strGrpCIndex = strGrpFIndex + "C"
                        If InStr(1, strSelectedKey, "C", 0) > 0 Then
                            strGrpFIndex = Mid(strSelectedKey, 1, InStr(1, strSelectedKey, "C", 0) - 1)
                            strGrpCIndex = Mid(strSelectedKey, 1)
                        End If
                        strGrpDIndex = strGrpFIndex + "D"
                        If InStr(1, strSelectedKey, "D", 0) > 0 Then
                            strGrpFIndex = Mid(strSelectedKey, 1, InStr(1, strSelectedKey, "D", 0) - 1)
                            strGrpDIndex = Mid(strSelectedKey, 1)
                        End If
                    Else

                    End If
                Else

                End If

                ' Each lookup walks the tree by key from the root node to the group, then the
                ' function key, then its C (caption) or D (contents) child, so those nodes must
                ' exist under the keys built above. While bLoaded is True, each text assignment
                ' fires that box's TextChanged handler. The handler stores the value in strFunc
                ' for group iGrp and moves iFunc_Index to that box's row.
                Select Case strGrp
                    Case "cpygrp"
                        ' Focusing the first caption box sets iFunc_Index to row 1 through its
                        ' GotFocus handler when bLoaded is True. The test iFunc_Index >= 0 lets
                        ' the group copy run with iFunc_Index 0, while the single-key copies below
                        ' need at least 1.
                        Call txtF0Caption.Focus()
                        If iFunc_Index >= 0 And Len(strGrpGIndex) > 0 Then
                            txtGroupName.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Text
                            ' Function key nodes are keyed by adding F1 to F10 to the group key,
                            ' and their children by adding C or D to that.
                            strGrpFIndex = strGrpGIndex + "F1"
                            txtF0Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            txtF0Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                            strGrpFIndex = strGrpGIndex + "F2"
                            txtF1Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            txtF1Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text

                            strGrpFIndex = strGrpGIndex + "F3"
                            txtF2Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            txtF2Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text

                            strGrpFIndex = strGrpGIndex + "F4"
                            txtF3Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            txtF3Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text

                            strGrpFIndex = strGrpGIndex + "F5"
                            txtF4Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            txtF4Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text

                            ' Keys six to ten are copied only when iButtons for the group number
                            ' parsed from the key is above 5 or is 0. With iButtons equal to 5,
                            ' the last five rows keep their current text.
                            If iButtons(iBtnGrp) > 5 Or iButtons(iBtnGrp) = 0 Then
                                strGrpFIndex = strGrpGIndex + "F6"
                                txtF5Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                txtF5Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                strGrpFIndex = strGrpGIndex + "F7"
                                txtF6Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                txtF6Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                strGrpFIndex = strGrpGIndex + "F8"
                                txtF7Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                txtF7Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                strGrpFIndex = strGrpGIndex + "F9"
                                txtF8Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                txtF8Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                strGrpFIndex = strGrpGIndex + "F10"
                                txtF9Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                txtF9Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                            End If
                        Else
                            StartUpModule.MDMsgBox("No Group Selected", MsgBoxStyle.Information, "Function Key Setup", False, "")
                        End If
                    Case "cpyfunckey"
                        ' The single-key copies need both a focused row (iFunc_Index 1 to 10) and
                        ' a selection that reaches the F level. A selection that stops at the
                        ' group level shows the message.
                        If iFunc_Index >= 1 And Len(strGrpFIndex) > 0 Then
                            Select Case iFunc_Index
                                Case 1
                                    txtF0Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF0Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 2
                                    txtF1Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF1Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 3
                                    txtF2Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF2Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 4
                                    txtF3Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF3Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 5
                                    txtF4Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF4Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 6
                                    txtF5Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF5Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 7
                                    txtF6Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF6Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 8
                                    txtF7Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF7Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 9
                                    txtF8Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF8Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 10
                                    txtF9Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                    txtF9Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                            End Select
                        Else
                            StartUpModule.MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup", False, "")
                        End If

                    Case "cpycptn"
                        If iFunc_Index >= 1 And Len(strGrpFIndex) > 0 Then
                            Select Case iFunc_Index
                                Case 1
                                    txtF0Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 2
                                    txtF1Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 3
                                    txtF2Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 4
                                    txtF3Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 5
                                    txtF4Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 6
                                    txtF5Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 7
                                    txtF6Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 8
                                    txtF7Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 9
                                    txtF8Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                                Case 10
                                    txtF9Caption.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "C").Text
                            End Select
                        Else
                            StartUpModule.MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup", False, "")
                        End If

                    Case "cpycnt"
                        If iFunc_Index >= 1 And Len(strGrpFIndex) > 0 Then
                            Select Case iFunc_Index
                                Case 1
                                    txtF0Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 2
                                    txtF1Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 3
                                    txtF2Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 4
                                    txtF3Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 5
                                    txtF4Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 6
                                    txtF5Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 7
                                    txtF6Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 8
                                    txtF7Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 9
                                    txtF8Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                                Case 10
                                    txtF9Contents.Text = .Nodes(strNodeKey).Nodes(strGrpGIndex).Nodes(strGrpFIndex).Nodes(strGrpFIndex + "D").Text
                            End Select
                        Else
                            StartUpModule.MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup", False, "")
                        End If
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Records the row of the focused contents box and selects all of its text. The row comes from
    ''' the single character at position 5 of the control name, so txtF3Contents gives 3 + 1 = 4;
    ''' the names must keep a one-digit index at that position. Unlike the caption handler, this one
    ''' runs whether or not bLoaded is set.
    ''' </summary>
    Private Sub txtF0_9Contents_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF0Contents.GotFocus, txtF1Contents.GotFocus, txtF2Contents.GotFocus, txtF3Contents.GotFocus, txtF4Contents.GotFocus, txtF5Contents.GotFocus, txtF6Contents.GotFocus, txtF7Contents.GotFocus, txtF8Contents.GotFocus, txtF9Contents.GotFocus
        With sender
            iFunc_Index = CInt(Mid(.name, 5, 1)) + 1
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    ''' <summary>
    ''' While bLoaded is True, writes the edited contents to column 2 of strFunc in the current
    ''' group's row, sets bFunc_Changed and moves iFunc_Index to this box. With iGrp 2, an edit in
    ''' txtF4Contents goes to row (2 - 1) * 10 + 5 = 15. While bLoaded is False, text changes affect
    ''' neither strFunc nor bFunc_Changed.
    ''' </summary>
    Private Sub txtF0_9Contents_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF0Contents.TextChanged, txtF1Contents.TextChanged, txtF2Contents.TextChanged, txtF3Contents.TextChanged, txtF4Contents.TextChanged, txtF5Contents.TextChanged, txtF6Contents.TextChanged, txtF7Contents.TextChanged, txtF8Contents.TextChanged, txtF9Contents.TextChanged
        If bLoaded = True Then
            With sender
                iFunc_Index = CInt(Mid(.name, 5, 1)) + 1
                bFunc_Changed = True
                strFunc((iGrp - 1) * 10 + iFunc_Index, 2) = .Text
            End With
        End If
    End Sub

    ''' <summary>
    ''' Tab from a contents box moves focus to the caption box of the next row, wrapping from row 10
    ''' to row 1. Shift+Tab leaves iFunc_Index unchanged, so it moves to the caption of the same
    ''' row. Together with the caption handler this gives the cycle caption 1, contents 1, caption
    ''' 2, and so on. The key is marked handled and its KeyPress is suppressed.
    ''' </summary>
    Private Sub txtF0_9Contents_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtF0Contents.KeyDown, txtF1Contents.KeyDown, txtF2Contents.KeyDown, txtF3Contents.KeyDown, txtF4Contents.KeyDown, txtF5Contents.KeyDown, txtF6Contents.KeyDown, txtF7Contents.KeyDown, txtF8Contents.KeyDown, txtF9Contents.KeyDown
        If e.KeyCode = Keys.Tab Then
            If e.Shift = False Then
                If iFunc_Index = 10 Then
                    iFunc_Index = 1
                Else
                    iFunc_Index = iFunc_Index + 1
                End If
            End If
            ' When bLoaded is True, the Focus call raises the caption GotFocus handler, which sets
            ' iFunc_Index again from the box name to the same value.
            Select Case iFunc_Index
                Case 1
                    txtF0Caption.Focus()
                Case 2
                    txtF1Caption.Focus()
                Case 3
                    txtF2Caption.Focus()
                Case 4
                    txtF3Caption.Focus()
                Case 5
                    txtF4Caption.Focus()
                Case 6
                    txtF5Caption.Focus()
                Case 7
                    txtF6Caption.Focus()
                Case 8
                    txtF7Caption.Focus()
                Case 9
                    txtF8Caption.Focus()
                Case 10
                    txtF9Caption.Focus()
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Records the row and selects the text in the same way as the contents GotFocus handler, but
    ''' only once bLoaded is True. Caption focus changes before then leave iFunc_Index as it was.
    ''' </summary>
    Private Sub txtF0_9Caption_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF0Caption.GotFocus, txtF1Caption.GotFocus, txtF2Caption.GotFocus, txtF3Caption.GotFocus, txtF4Caption.GotFocus, txtF5Caption.GotFocus, txtF6Caption.GotFocus, txtF7Caption.GotFocus, txtF8Caption.GotFocus, txtF9Caption.GotFocus
        If bLoaded = True Then
            With sender
                iFunc_Index = CInt(Mid(.name, 5, 1)) + 1
                .SelectionStart = 0
                .SelectionLength = .Text.Length
            End With
        End If
    End Sub

    ''' <summary>
    ''' Caption counterpart of the contents TextChanged handler: it writes to column 1 of strFunc in
    ''' the same row, under the same bLoaded condition.
    ''' </summary>
    Private Sub txtF0_9Caption_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtF0Caption.TextChanged, txtF1Caption.TextChanged, txtF2Caption.TextChanged, txtF3Caption.TextChanged, txtF4Caption.TextChanged, txtF5Caption.TextChanged, txtF6Caption.TextChanged, txtF7Caption.TextChanged, txtF8Caption.TextChanged, txtF9Caption.TextChanged
        If bLoaded = True Then
            With sender
                iFunc_Index = CInt(Mid(.name, 5, 1)) + 1
                bFunc_Changed = True
                strFunc((iGrp - 1) * 10 + iFunc_Index, 1) = .Text
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shift+Tab from a caption box goes back to the contents box of the previous row, wrapping
    ''' from row 1 to row 10. A plain Tab keeps iFunc_Index and goes to the contents box of the same
    ''' row.
    ''' </summary>
    Private Sub txtF0_9Caption_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtF0Caption.KeyDown, txtF1Caption.KeyDown, txtF2Caption.KeyDown, txtF3Caption.KeyDown, txtF4Caption.KeyDown, txtF5Caption.KeyDown, txtF6Caption.KeyDown, txtF7Caption.KeyDown, txtF8Caption.KeyDown, txtF9Caption.KeyDown
        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                If iFunc_Index = 1 Then
                    iFunc_Index = 10
                Else
                    iFunc_Index = iFunc_Index - 1
                End If
            End If

            Select Case iFunc_Index
                Case 1
                    txtF0Contents.Focus()
                Case 2
                    txtF1Contents.Focus()
                Case 3
                    txtF2Contents.Focus()
                Case 4
                    txtF3Contents.Focus()
                Case 5
                    txtF4Contents.Focus()
                Case 6
                    txtF5Contents.Focus()
                Case 7
                    txtF6Contents.Focus()
                Case 8
                    txtF7Contents.Focus()
                Case 9
                    txtF8Contents.Focus()
                Case 10
                    txtF9Contents.Focus()
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

End Class
