''' <summary>
''' Builds up to two commands and sends each through MakeLoad_Cmd when Set is pressed: an optional
''' label line "Lb &lt;name&gt;" and either "&lt;target&gt; = &lt;expression&gt;" or a complete
''' increment or decrement command. On load the form is centred over frmVELLENOTerminal, the insert
''' menus are filled, and fields are enabled according to the window type. iValid is a bit mask that
''' btnSet requires to equal 7; in this form only the label handler changes it, clearing or setting
''' bit 1. The radio buttons refill cboSet with targets, the menu boxes append tokens to txtEqualTo,
''' and bAllMade marks when txtEqualTo already holds a whole command.
''' </summary>
Public Class frmMath
    Private iValid As Int32
    Private iChanged As Int32
    Private PgmUV As New USER_VAR
    Private bAllMade As Boolean

    Private Sub frmMath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            ' Half the size difference centres the form, e.g. parent Left 100 and Width 800 with
            ' form Width 400 gives Left = 100 + 400 / 2 = 300.
            Left = .Left + (.Width - Width) / 2
            Top = .Top + (.Height - Height) / 2
        End With
        ' Controller or Assistant?
        Select Case AssistantTypes.WinTyp
            Case SEP.TypeANSI
                FillVarsT(tscboVariable, ANSI_Win(iActiveCom).Device)
            Case Else
                FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        End Select
        ' Now user variables
        FillUserVarsT(tscboUserVar)
        ' The label and program comment are enabled only for a document window in programming
        ' mode; an ANSI window also disables the plain comment.
        If AssistantTypes.WinTyp = SEP.TypeDoc And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = SEP.TypeANSI Then
            txtLabel.Enabled = False
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Start in the "target = expression" mode until Increment or Decrement is chosen.
        bAllMade = False
        iValid = 7 'All Valid and approved: Label, Comment, Assignment
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sWrite As String
        If iValid = 7 Then
            If txtLabel.Text.Length > 0 Then
                ' Name and comment come from PgmUV, which is filled only when the label last
                ' passed validation in txtLabel_TextChanged.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            ' Example: target "O1" with expression "V1 + 5 " sends "O1 = V1 + 5 "; if either is
            ' empty, only the label, if any, is sent.
            If cboSet.Text <> "" And txtEqualTo.Text.Length > 0 Then
                If bAllMade = False Then
                    sWrite = cboSet.Text & " = " & txtEqualTo.Text
                Else
                    ' After Increment or Decrement the box already holds the whole command, such
                    ' as "IC O1". bAllMade stays True until the box is cleared, so later edits
                    ' are also sent without the "= " prefix.
                    sWrite = txtEqualTo.Text
                End If
                MakeLoad_Cmd(sWrite, txtComment.Text, True, False)
            End If
            ' The form closes after a successful Set even when neither command was produced.
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text lets typing replace the old value at once.
    ''' </summary>
    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length()
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Uppercasing raises TextChanged again, so validation reruns and PgmUV receives the
        ' uppercase name.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' The label is rejected when bTestLabel fails on the uppercase text or when wFindLabel
            ' returns a Table greater than zero.
            If (Not bTestLabel(txtLabel.Text.ToUpper)) _
            Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                ' And 254 clears only bit 1, so 7 becomes 6 and Set is blocked; Or 1 sets it
                ' again.
                iValid = iValid And 254
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And 254
            Else
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                ' A newly accepted label starts with the value "0".
                PgmUV.UV_Value = "0"
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label counts as valid, because btnSet sends no label command for it.
            iValid = iValid Or 1
            iChanged = iChanged And 254
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length()
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length()
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the comment current even after the label has already been accepted.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub txtEqualTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEqualTo.TextChanged
        ' Clearing the expression returns to the "target = expression" mode.
        If txtEqualTo.Text.Length = 0 Then
            bAllMade = False
        End If
    End Sub

#Region " MathToolMenu (AddToTxtEqualTo) "
    Private Sub tscboSymbol_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboSymbol.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter appends the chosen text to the expression and closes the menu.
            AddToDest(tscboSymbol.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboUserVar_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddToDest(tscboUserVar.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddToDest(tscboVariable.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub AddToDest(ByVal strTxt As String)
        ' A trailing space separates tokens, e.g. "V1" then "+" gives "V1 + "; an empty token adds
        ' nothing.
        If strTxt.Length > 0 Then
            strTxt = strTxt & " "
        End If
        txtEqualTo.Text = txtEqualTo.Text & strTxt
    End Sub

    Private Sub tstxtNumber_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddToDest(tstxtNumber.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tstxtNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstxtNumber.TextChanged
        With tstxtNumber
            ' Red only flags non-numeric text; Enter still appends it.
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else : .ForeColor = Color.Red
            End If
        End With
    End Sub
#End Region

    Private Sub rbtnOutput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOutput.CheckedChanged
        ' A fixed, unsorted list of outputs, with the first one preselected.
        cboSet.Sorted = False
        With cboSet.Items
            .Clear()
            .Add("O1")
            .Add("O2")
            .Add("O3")
            .Add("Ot")
        End With
        cboSet.SelectedIndex = 0
    End Sub

    Private Sub rbtnUserVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnUserVar.CheckedChanged
        cboSet.Sorted = True
        FillUserVars(cboSet)
        ' An index is set only when the list has items, since index 0 does not exist in an empty
        ' list.
        If cboSet.Items.Count > 0 Then
            cboSet.SelectedIndex = 0
        End If
    End Sub

    Private Sub rbtnVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnVar.CheckedChanged
        cboSet.Sorted = False
        ' The list of targets depends on AssistantTypes.DrvTyp.
        FillWVars(cboSet, AssistantTypes.DrvTyp)
        If cboSet.Items.Count > 0 Then cboSet.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub IncrementToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IncrementToolStripMenuItem.Click
        ' Replaces the whole expression; bAllMade makes btnSet send it as is, e.g. "IC O1".
        txtEqualTo.Text = "IC " & cboSet.Text
        bAllMade = True
    End Sub

    Private Sub DecrementToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecrementToolStripMenuItem.Click
        txtEqualTo.Text = "DC " & cboSet.Text
        bAllMade = True
    End Sub


End Class
