Public Class frmTripEnables
    ''' <summary>
    ''' Two validity bits: &amp;H1 for the label text and &amp;H2 for the Position/Relative Position
    ''' conflict; btnSet_Click accepts only the value 3.
    ''' </summary>
    Dim iValid As Integer
    ''' <summary>
    ''' Per-control change bits: &amp;H1 label, &amp;H2 input, &amp;H4 position, &amp;H8 capture,
    ''' &amp;H10 time, &amp;H20 relative position, &amp;H40 HMT, &amp;H80 main power. A bit is set
    ''' while its control differs from its loaded state.
    ''' </summary>
    Dim iChanged As Integer
    ''' <summary>
    ''' Holds the label name, its comment and the value "0", built by txtLabel_TextChanged and read
    ''' by btnSet_Click.
    ''' </summary>
    Dim PgmUV As New USER_VAR
    Dim TripUV As New USER_VAR
    ''' <summary>
    ''' Baseline flags: each holds whether its trip bit was set when the form loaded, so the
    ''' handlers can tell a real change from the original state.
    ''' </summary>
    Dim bInput As Boolean = False
    Dim bPos As Boolean = False
    Dim bCapt As Boolean = False
    Dim bTime As Boolean = False
    Dim bRel As Boolean = False
    Dim bHMT As Boolean = False
    Dim bMnPwr As Boolean = False
    ''' <summary>
    ''' Working trip mask sent by btnSet_Click: bit 0 input, 1 position, 2 capture, 3 time, 4
    ''' relative position, 5 HMT, 6 main power.
    ''' </summary>
    Dim iTripEn As Integer

    Private Sub frmTripEnables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim N As Integer

        ' Centres the dialog over the main terminal window.
        Me.Left = frmVELLENOTerminal.Left + ((frmVELLENOTerminal.Width - Me.Width) / 2)
        Me.Top = frmVELLENOTerminal.Top + ((frmVELLENOTerminal.Height - Me.Height) / 2)

        With CTLe(iActiveDoc)
            ' Val gives 0 for text with no leading number, which leaves every box clear.
            iTripEn = Val(.strReadSet_Var(True, "te", "", False, "", ""))
        End With


        If iSEMTerm_ShowAS = 0 Then
            chkHMT.Visible = False
        Else
            chkHMT.Visible = True
        End If

        ' Ticking boxes here runs their CheckedChanged handlers, so the matching b flag is set first.
        ' iValid and iChanged are reset at the end of Load to undo what those handlers did to
        ' them.
        For N = 0 To 6
            ' Worked example: te = 13 (binary 1101) ticks Input, Capture and Time for N = 0, 2 and
            ' 3.
            If (iTripEn And (2 ^ N)) Then
                Select Case N
                    Case 0
                        bInput = True
                        chkInput.Checked = True
                    Case 1
                        bPos = True
                        chkPos.Checked = True
                    Case 2
                        bCapt = True
                        chkCapt.Checked = True
                    Case 3
                        bTime = True
                        chkTime.Checked = True
                    Case 4
                        bRel = True
                        chkRelPos.Checked = True
                    Case 5
                        bHMT = True
                        chkHMT.Checked = True
                    Case 6
                        ' chkTripMainPwr reacts only to Click, which setting Checked in code does
                        ' not raise, so this tick leaves iChanged and iTripEn untouched.
                        chkTripMainPwr.Checked = True
                        bMnPwr = True
                End Select
            End If
        Next
        ' Programming mode in window type 1 allows a label and a program comment. Window type 2
        ' disables both comment boxes but leaves the label box as it is. Any other case disables
        ' the label and the program comment.
        If (AssistantTypes.WinTyp = 1) And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            If (AssistantTypes.WinTyp = 2) Then
                txtComment.Enabled = False
                txtPgmComment.Enabled = False
            Else
                txtLabel.Enabled = False
                txtPgmComment.Enabled = False
            End If
        End If


        iValid = 3
        iChanged = 0
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            ' Selects all the text on focus so that typing replaces it.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Upper-casing here raises TextChanged again, so PgmUV.UV_Name ends up upper case,
        ' matching the form that was checked.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If (txtLabel.Text.Length > 0) Then
            ' The label is rejected when bTestLabel fails on its upper-cased form or when
            ' wFindLabel returns a positive Table for it. Rejection clears validity bit 0 and
            ' turns the text red, which blocks Set.
            If (Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel((txtLabel.Text.ToUpper), True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0) Then
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                PgmUV.UV_Name = txtLabel.Text
                ' Each accepted label edit takes UV_Comment from the program comment box.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label counts as valid; btnSet_Click then skips the label command.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If
    End Sub
    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the label's comment current when the comment is edited after the label.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub Set_Error_Msg(ByVal strMsg As String)
        ' An empty message resets the main window's status text and colour; most check box
        ' handlers do this before their own check.
        If strMsg.Length > 0 Then
            frmVELLENOTerminal.sblMessages.ForeColor = Color.LightPink
        Else
            frmVELLENOTerminal.sblMessages.ForeColor = Color.White
        End If
        frmVELLENOTerminal.sblMessages.Text = strMsg
    End Sub

    Private Sub chkInput_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInput.CheckedChanged
        With chkInput
            ' Blue marks a box that differs from its loaded state, and black one that matches it.
            If (bInput <> .Checked) Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or &H2
            Else
                .ForeColor = Color.Black
                iChanged = iChanged And &HFD
            End If
            If .Checked Then
                iTripEn = iTripEn Or 1
            Else
                ' Each 9-bit mask clears one trip bit and also zeroes any bit above bit 8.
                iTripEn = iTripEn And &H1FE
            End If
        End With
    End Sub
    Private Sub chkPos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPos.CheckedChanged
        With chkPos
            Set_Error_Msg("")
            ' Position and Relative Position exclude each other. Ticking one while the other is
            ' ticked shows it red, keeps its bit out of iTripEn and clears validity bit 1, so Set
            ' refuses.
            If (chkRelPos.Checked = True And chkPos.Checked = True) Then
                Set_Error_Msg("Trip Relative Enable is already set.")
                .ForeColor = Color.Red
                iValid = iValid And &HFD
                iChanged = iChanged And &HFB
                iTripEn = iTripEn And &H1FD
            Else
                iValid = iValid Or &H2
                If (bPos <> .Checked) Then
                    .ForeColor = Color.Blue
                    iChanged = iChanged Or &H4
                Else
                    .ForeColor = Color.Black
                    iChanged = iChanged And &HFB
                End If
                If .Checked Then
                    iTripEn = iTripEn Or 2
                Else
                    iTripEn = iTripEn And &H1FD
                    ' Unticking this box removes the conflict, so the other box's handler is rerun
                    ' to restore validity bit 1 and its bit. Example: Position is ticked (mask 2)
                    ' and the user ticks Relative, which turns red while the mask stays 2 and
                    ' iValid becomes 1. The user then unticks Position: the mask drops to 0, the
                    ' rerun sets &H10 (mask 16), and iValid returns to 3.
                    If chkRelPos.Checked Then chkRelPos_CheckedChanged(chkRelPos, System.EventArgs.Empty)
                End If
            End If
        End With
    End Sub
    Private Sub chkCapt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCapt.CheckedChanged
        With chkCapt
            Set_Error_Msg("")
            If (bCapt <> .Checked) Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or &H8
            Else
                .ForeColor = Color.Black
                iChanged = iChanged And &HF7
            End If
            If .Checked Then
                iTripEn = iTripEn Or 4
            Else
                iTripEn = iTripEn And &H1FB
            End If
        End With
    End Sub
    Private Sub chkTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTime.CheckedChanged
        With chkTime
            Set_Error_Msg("")
            If (bTime <> .Checked) Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or &H10
            Else
                .ForeColor = Color.Black
                iChanged = iChanged And &HEF
            End If
            If .Checked Then
                iTripEn = iTripEn Or 8
            Else
                iTripEn = iTripEn And &H1F7
            End If
        End With
    End Sub
    Private Sub chkRelPos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRelPos.CheckedChanged
        With chkRelPos
            Set_Error_Msg("")
            ' Mirrors chkPos_CheckedChanged, using relative bit &H10 and change bit &H20.
            If (chkRelPos.Checked = True And chkPos.Checked = True) Then
                Set_Error_Msg("Trip on Position Enable is already set.")
                .ForeColor = Color.Red
                iValid = iValid And &HFD
                iChanged = iChanged And &HDF
                iTripEn = iTripEn And &H1EF
            Else
                iValid = iValid Or &H2
                If (bRel <> .Checked) Then
                    .ForeColor = Color.Blue
                    iChanged = iChanged Or &H20
                Else
                    .ForeColor = Color.Black
                    iChanged = iChanged And &HDF
                End If
                If .Checked Then
                    iTripEn = iTripEn Or &H10
                Else
                    iTripEn = iTripEn And &H1EF
                    ' Performs the same rerun as chkPos_CheckedChanged, in the other direction.
                    If chkPos.Checked Then chkPos_CheckedChanged(chkPos, System.EventArgs.Empty)
                End If
            End If
        End With
    End Sub
    Private Sub chkHMT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHMT.CheckedChanged
        With chkHMT
            Set_Error_Msg("")
            If (bHMT <> .Checked) Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or &H40
            Else
                .ForeColor = Color.Black
                iChanged = iChanged And &HBF
            End If
            If .Checked Then
                ' &H20 is the HMT bit; when iSEMTerm_ShowAS is 0 the box is hidden, but a loaded
                ' bit stays ticked and stays in the mask.
                iTripEn = iTripEn Or &H20
            Else
                iTripEn = iTripEn And &H1DF
            End If
        End With
    End Sub
    Private Sub chkTripMainPwr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTripMainPwr.Click
        With chkTripMainPwr
            ' Checked already holds the new state when Click runs, so the comparison with bMnPwr
            ' works as in the other handlers.
            If (bMnPwr <> .Checked) Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or &H80
            Else
                .ForeColor = Color.Black
                iChanged = iChanged And &H7F
            End If
            If .Checked Then
                iTripEn = iTripEn Or &H40
            Else
                iTripEn = iTripEn And &H1BF
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim strCmd As String
        ' Only 3 means both the label and the position pair are valid.
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then
                ' The label command goes first, carrying the program comment. The mask follows
                ' with the general comment, for example mask 13 gives "Te = 13".
                MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            strCmd = "Te = " + iTripEn.ToString
            MakeLoad_Cmd(strCmd, txtComment.Text, True, False)
            Me.Dispose()
        Else
            ' Leaves the form open so that the red field can be corrected.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without sending anything, dropping every edit.
        Me.Dispose()
    End Sub

End Class
