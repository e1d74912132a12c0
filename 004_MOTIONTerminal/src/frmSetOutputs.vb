' Lets the user switch three outputs, edit their comments and optionally attach a program label,
' then turns those edits into commands. On load the shared StateO1 to StateO3 are loaded into
' local states and shown in the check boxes. After that, check box events change only the local
' states and flag them as changed. The text box handlers keep two bit masks, iValid and iChanged,
' in which bit 0 tracks the label entry. Set acts only when every iValid bit is set: it sends a
' label command if bit 0 of iChanged is set, writes the local states back, sends one command per
' flagged output and closes the form.
Option Explicit On
Public Class frmSetOutputs

    ' Members
    Private LocalStateO1 As New IO_STATE                              ' Text Monitor IO_State variables
    Private LocalStateO2 As New IO_STATE                              ' Text Monitor IO_State variables
    Private LocalStateO3 As New IO_STATE                              ' Text Monitor IO_State variables
    ''' <summary>
    ''' Set acts only when all six low bits are set; in this form only bit 0, the label check, is
    ''' ever cleared or set again.
    ''' </summary>
    Dim iValid As Integer = &H3F                          ' Variable to test input is valid
    ''' <summary>
    ''' Bit 0 set means a valid, non-empty label is waiting to be sent when Set is pressed.
    ''' </summary>
    Dim iChanged As Integer = 0                           ' Variable to test input has changed
    ''' <summary>
    ''' Setting Checked during load raises CheckedChanged, and this flag keeps those events from
    ''' marking outputs as changed.
    ''' </summary>
    Dim bLoading As Boolean = True                        ' Variable to mask out events when form loads
    ''' <summary>
    ''' Filled by txtLabel_TextChanged and txtPgmComment_TextChanged, and read by btnSet_Click.
    ''' </summary>
    Dim PgmUV As New USER_VAR                             ' Program User Variable Label

    Private Sub frmSetOutputs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' set default window location
        If frmVELLENOTerminal IsNot Nothing Then
            With frmVELLENOTerminal
                ' Centers this form over the main terminal window when that window exists.
                Me.Left = .Left + (.Width - Me.Width) / 2
                Me.Top = .Top + (.Height - Me.Height) / 2
            End With
        End If

        'set IO_STATE
        Fill_S1_with_S2(LocalStateO1, StateO1)
        Fill_S1_with_S2(LocalStateO2, StateO2)
        Fill_S1_with_S2(LocalStateO3, StateO3)

        'RACK_IO OUT
        'O1, O2
        ckbO1.Checked = StateO1.IO_State
        txtComment1.Text = GlobalO1.IO_Comment
        ckbO2.Checked = StateO2.IO_State
        txtComment2.Text = GlobalO2.IO_Comment
        ckbO3.Checked = StateO3.IO_State
        txtComment3.Text = GlobalO3.IO_Comment

        'si el LMD es DMC
        Select Case Doc_Win(iActiveDoc).LMD_Device
            ' For devices 0, 3 and 6 only O3 can be changed; O1 and O2 stay visible but locked.
            Case 0, 3, 6
                ckbO1.Enabled = False
                txtComment1.Enabled = False
                ckbO2.Enabled = False
                txtComment2.Enabled = False
            Case Else
                ckbO1.Enabled = True
                txtComment1.Enabled = True
                ckbO2.Enabled = True
                txtComment2.Enabled = True
        End Select

        'Program downloading
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True

        ElseIf AssistantTypes.WinTyp = 2 Then
            'new Label, don't change
            txtComment1.Enabled = False
            txtComment2.Enabled = False
            txtComment3.Enabled = False
            txtPgmComment.Enabled = False
        Else
            'motion terminal
            'disable Label function
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' Cleared last so that the Checked assignments above do not count as user changes.
        bLoading = False
    End Sub

    ' Change in state of outputs
    Private Sub ckbO1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbO1.CheckedChanged
        If Not bLoading Then
            ' The shared state is not touched until Set is pressed.
            LocalStateO1.IO_State = ckbO1.Checked
            LocalStateO1.IO_Chgd = True
        End If
    End Sub

    Private Sub ckbO2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbO2.CheckedChanged
        If Not bLoading Then
            LocalStateO2.IO_State = ckbO2.Checked
            LocalStateO2.IO_Chgd = True
        End If
    End Sub

    Private Sub ckbO3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbO3.CheckedChanged
        If Not bLoading Then
            LocalStateO3.IO_State = ckbO3.Checked
            LocalStateO3.IO_Chgd = True
        End If
    End Sub

    ' Set State if IO is changed
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim Cmd As String = ""

        ' If any iValid bit is clear, for example &H3E after a bad label, the click does nothing
        ' and the form stays open.
        If iValid = &H3F Then

            ' PRG UVARS, Set Label if one has been chosen for the program
            '
            If (iChanged And 1) = 1 Then

                ' A label ABC gives the command "Lb ABC", sent with the program comment.
                Cmd = "Lb " & PgmUV.UV_Name
                Call MakeLoad_Cmd(Cmd, PgmUV.UV_Comment, True, False)

            End If

            ' SET O1 Command
            ' Update the IO_STATE before calling
            StateO1 = LocalStateO1
            StateO2 = LocalStateO2
            StateO3 = LocalStateO3

            'RACK_IO_OUT
            If StateO1.IO_Chgd = True Then
                ' Copy the active Comment to the STATE
                StateO1.IO_CMNT = txtComment1.Text

                ' A checked O1 gives "O1 = 1" and an unchecked one "O1 = 0"; the comment box text
                ' is stored in IO_CMNT and sent with the command.
                Cmd = "O1 = "
                If StateO1.IO_State = True Then
                    Cmd = Cmd + "1"
                Else
                    Cmd = Cmd + "0"
                End If

                Call MakeLoad_Cmd(Cmd, txtComment1.Text, True, False)
                ' Cleared after sending so this output is not reported as changed next time.
                StateO1.IO_Chgd = False
            End If

            ' SET O2 Command
            ' Copy the active Comment to the STATE
            If StateO2.IO_Chgd Then
                StateO2.IO_CMNT = txtComment2.Text
                Cmd = "O2 = "

                If StateO2.IO_State = True Then
                    Cmd = Cmd + "1"
                Else
                    Cmd = Cmd + "0"
                End If

                Call MakeLoad_Cmd(Cmd, txtComment2.Text, True, False)
                StateO2.IO_Chgd = False
            End If

            ' SET O3 Command
            ' Copy the active Comment to the STATE
            If StateO3.IO_Chgd Then
                StateO3.IO_CMNT = txtComment3.Text
                Cmd = "O3 = "

                If StateO3.IO_State = True Then
                    Cmd = Cmd + "1"
                Else
                    Cmd = Cmd + "0"
                End If

                Call MakeLoad_Cmd(Cmd, txtComment3.Text, True, False)
                StateO3.IO_Chgd = False
            End If

            ' Reached only after every pending command has been made; the invalid path never
            ' closes the form.
            Me.Dispose()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing the local states back or sending any command.
        Me.Dispose()
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            ' Selects the whole entry on focus so that typing replaces it.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        'Convert to upper case
        txtLabel.Text = txtLabel.Text.ToUpper()
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        ' Test the entry
        If txtLabel.Text.Length > 0 Then
            ' Both tests use the upper-case text. The entry is invalid when bTestLabel rejects it
            ' or when wFindLabel returns a Table above zero; Or runs both calls even when the
            ' first has already failed.
            If Not bTestLabel(txtLabel.Text.ToUpper()) Or wFindLabel(txtLabel.Text.ToUpper(), True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                ' Invalid
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                ' For example, iValid goes from &H3F to &H3E, which blocks Set, and no label
                ' command stays pending.
                iChanged = iChanged And &HFE            ' Clear the chnaged bit as well
            Else
                ' Valid entry, make jump command
                PgmUV.UV_Name = txtLabel.Text
                ' Every label edit takes the program comment from its box.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                ' Restores bit 0, for example &H3E back to &H3F, and marks the label for sending.
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label counts as valid but clears bit 0 of iChanged, so Set sends no label
            ' command.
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

    Private Sub txtComment1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment1.GotFocus
        With txtComment1
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment2.GotFocus
        With txtComment2
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment3.GotFocus
        With txtComment3
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the comment current when it is typed after the label was accepted.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub
End Class
