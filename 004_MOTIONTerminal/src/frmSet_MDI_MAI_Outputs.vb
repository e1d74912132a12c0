''' <summary>
''' A dialog for setting digital outputs 1–4 and 9–12. On load it fills local IO_STATE records from
''' the shared StateIO records and clears their changed flags. It shows the state and comment of
''' each output whose GlobalIO type is normal and disables the others. Check box and comment edits
''' update only the local records, and an output is marked changed when its box differs from the
''' shared state. Set writes the local records back into StateIO and passes an "On = 0/1" command
''' with its comment to MakeLoad_Cmd for each qualifying output; Set and Cancel both dispose the
''' form.
''' </summary>
Public Class frmSet_MDI_MAI_Outputs
    ''' <summary>
    ''' Working records for the eight outputs, edited by the event handlers below; btnSet_Click is
    ''' the only place they are written back into the StateIO records.
    ''' </summary>
    Dim LocalStateIO1 As New IO_STATE
    Dim LocalStateIO2 As New IO_STATE
    Dim LocalStateIO3 As New IO_STATE
    Dim LocalStateIO4 As New IO_STATE
    Dim LocalStateIO9 As New IO_STATE
    Dim LocalStateIO10 As New IO_STATE
    Dim LocalStateIO11 As New IO_STATE
    Dim LocalStateIO12 As New IO_STATE
    Dim bOut As Boolean = False
    Dim strCmnt As String = ""
    Dim bState As Boolean = False
    Dim iValid As Integer = 63
    Dim iChanged As Integer = 0
    Dim bLoading As Boolean = True
    Dim PgmUV As USER_VAR = New USER_VAR


#Region "Form Loading & Unloading"

    Private Sub frmSet_MDI_MAI_Outputs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            ' Centers the dialog over frmVELLENOTerminal; for example, a 1000-wide main form and a
            ' 400-wide dialog give Left = main Left + 300.
            Me.Left = .Left + ((.Width - Me.Width) / 2)
            Me.Top = .Top + ((.Height - Me.Height) / 2)
        End With

        'Local variables necessary to prevent chg flag from being cleared.
        Fill_S1_with_S2(LocalStateIO1, StateIO1)
        Fill_S1_with_S2(LocalStateIO2, StateIO2)
        Fill_S1_with_S2(LocalStateIO3, StateIO3)
        Fill_S1_with_S2(LocalStateIO4, StateIO4)
        Fill_S1_with_S2(LocalStateIO9, StateIO9)
        Fill_S1_with_S2(LocalStateIO10, StateIO10)
        Fill_S1_with_S2(LocalStateIO11, StateIO11)
        Fill_S1_with_S2(LocalStateIO12, StateIO12)

        ' Outputs 5–8 fall through the outer Select and get no setup.
        For iCnt As Integer = 1 To 12
            Select Case iCnt
                Case 1, 2, 3, 4, 9, 10, 11, 12

                    Select Case iCnt
                        Case 1
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO1.IO_Chgd = False
                            ' Only normal-type outputs are shown. The others are disabled, and
                            ' because btnSet_Click tests the box's Enabled, a disabled output is
                            ' never sent.
                            If GlobalIO1.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO1.Checked = LocalStateIO1.IO_State
                                ' Assigning Text raises txtComment_TextChanged, which stores this
                                ' comment into the local record's IO_CMNT.
                                txtComment1.Text = GlobalIO1.IO_Comment
                            Else
                                ckbO1.Enabled = False
                                txtComment1.Enabled = False
                            End If
                        Case 2
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO2.IO_Chgd = False
                            If GlobalIO2.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO2.Checked = LocalStateIO2.IO_State
                                txtComment2.Text = GlobalIO2.IO_Comment
                            Else
                                ckbO2.Enabled = False
                                txtComment2.Enabled = False
                            End If
                        Case 3
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO3.IO_Chgd = False
                            If GlobalIO3.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO3.Checked = LocalStateIO3.IO_State
                                txtComment3.Text = GlobalIO3.IO_Comment
                            Else
                                ckbO3.Enabled = False
                                txtComment3.Enabled = False
                            End If
                        Case 4
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO4.IO_Chgd = False
                            If GlobalIO4.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO4.Checked = LocalStateIO4.IO_State
                                txtComment4.Text = GlobalIO4.IO_Comment
                            Else
                                ckbO4.Enabled = False
                                txtComment4.Enabled = False
                            End If
                        Case 9
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO9.IO_Chgd = False
                            If GlobalIO9.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO9.Checked = LocalStateIO9.IO_State
                                txtComment9.Text = GlobalIO9.IO_Comment
                            Else
                                ckbO9.Enabled = False
                                txtComment9.Enabled = False
                            End If
                        Case 10
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO10.IO_Chgd = False
                            If GlobalIO10.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO10.Checked = LocalStateIO10.IO_State
                                txtComment10.Text = GlobalIO10.IO_Comment
                            Else
                                ckbO10.Enabled = False
                                txtComment10.Enabled = False
                            End If
                        Case 11
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO11.IO_Chgd = False
                            If GlobalIO11.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO11.Checked = LocalStateIO11.IO_State
                                txtComment11.Text = GlobalIO11.IO_Comment
                            Else
                                ckbO11.Enabled = False
                                txtComment11.Enabled = False
                            End If
                        Case 12
                            'Clear changed flag to show change relative to the last command
                            LocalStateIO12.IO_Chgd = False
                            If GlobalIO12.IO_Type = IO_TYPE.IO_Normal Then
                                ckbO12.Checked = LocalStateIO12.IO_State
                                txtComment12.Text = GlobalIO12.IO_Comment
                            Else
                                ckbO12.Enabled = False
                                txtComment12.Enabled = False
                            End If
                    End Select
            End Select
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without the write-back and MakeLoad_Cmd calls in btnSet_Click.
        Me.Dispose()
    End Sub

#End Region
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        ' Reused for each output; each qualifying block overwrites it with its own "On = " prefix
        ' before appending 0 or 1.
        Dim strCmd As String = ""

        '***** SET OUTPUTS *****
        Fill_S1_with_S2(StateIO1, LocalStateIO1)
        Fill_S1_with_S2(StateIO2, LocalStateIO2)
        Fill_S1_with_S2(StateIO3, LocalStateIO3)
        Fill_S1_with_S2(StateIO4, LocalStateIO4)
        Fill_S1_with_S2(StateIO9, LocalStateIO9)
        Fill_S1_with_S2(StateIO10, LocalStateIO10)
        Fill_S1_with_S2(StateIO11, LocalStateIO11)
        Fill_S1_with_S2(StateIO12, LocalStateIO12)

        ' An output is sent when it is enabled and either it changed or "set changes only" is
        ' unchecked. For example, with the option checked, if O1 is off in StateIO and the user
        ' ticks it, IO_Chgd is True and "O1 = 1" is sent. With the option unchecked, every enabled
        ' output is sent whatever its flag.
        If (StateIO1.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO1.Enabled Then
            strCmd = "O1 = "
            If StateIO1.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            ' The comment comes from the local record's IO_CMNT, filled by txtComment_TextChanged.
            MakeLoad_Cmd(strCmd, StateIO1.IO_CMNT, True, False)
        End If
        If (StateIO2.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO2.Enabled Then
            strCmd = "O2 = "
            If StateIO2.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO2.IO_CMNT, True, False)
        End If
        If (StateIO3.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO3.Enabled Then
            strCmd = "O3 = "
            If StateIO3.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO3.IO_CMNT, True, False)
        End If
        If (StateIO4.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO4.Enabled Then
            strCmd = "O4 = "
            If StateIO4.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO4.IO_CMNT, True, False)
        End If
        If (StateIO9.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO9.Enabled Then
            strCmd = "O9 = "
            If StateIO9.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO9.IO_CMNT, True, False)
        End If
        If (StateIO10.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO10.Enabled Then
            strCmd = "O10 = "
            If StateIO10.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO10.IO_CMNT, True, False)
        End If
        If (StateIO11.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO11.Enabled Then
            strCmd = "O11 = "
            If StateIO11.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO11.IO_CMNT, True, False)
        End If
        If (StateIO12.IO_Chgd Or Not ckbSetChangesOnly.Checked) And ckbO12.Enabled Then
            strCmd = "O12 = "
            If StateIO12.IO_State Then
                strCmd = strCmd & "1"    'state is asserted
            Else
                strCmd = strCmd & "0"    'state is deasserted
            End If
            MakeLoad_Cmd(strCmd, StateIO12.IO_CMNT, True, False)
        End If

        ' Disposes the form after all commands are passed on, so the form's local records end with
        ' it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all eight output boxes; the output number is parsed from the control name
    ''' and selects the matching local record.
    ''' </summary>
    Private Sub ckbOUT_CheckedChanged(sender As Object, e As EventArgs) Handles ckbO3.CheckedChanged, ckbO2.CheckedChanged, ckbO1.CheckedChanged, ckbO9.CheckedChanged, ckbO12.CheckedChanged, ckbO11.CheckedChanged, ckbO10.CheckedChanged, ckbO4.CheckedChanged
        Dim iOpt As Integer
        Dim bState As Boolean

        ' The text after the four-character prefix is converted implicitly to Integer. For
        ' example, "ckbO12" gives "12", which becomes 12; a name with no number after the prefix
        ' would fail this conversion.
        iOpt = Mid(sender.name, 5)
        ' A CheckState converts to Boolean as Unchecked → False and any other state → True.
        bState = sender.checkstate

        Select Case iOpt
            Case 1
                LocalStateIO1.IO_State = bState
                ' The flag is relative to the shared state, not the previous click. Ticking and
                ' then unticking a box that is off in StateIO leaves IO_Chgd False, so "set
                ' changes only" sends nothing for it.
                LocalStateIO1.IO_Chgd = StateIO1.IO_State <> bState
            Case 2
                LocalStateIO2.IO_State = bState
                LocalStateIO2.IO_Chgd = StateIO2.IO_State <> bState
            Case 3
                LocalStateIO3.IO_State = bState
                LocalStateIO3.IO_Chgd = StateIO3.IO_State <> bState
            Case 4
                LocalStateIO4.IO_State = bState
                LocalStateIO4.IO_Chgd = StateIO4.IO_State <> bState
            Case 9
                LocalStateIO9.IO_State = bState
                LocalStateIO9.IO_Chgd = StateIO9.IO_State <> bState
            Case 10
                LocalStateIO10.IO_State = bState
                LocalStateIO10.IO_Chgd = StateIO10.IO_State <> bState
            Case 11
                LocalStateIO11.IO_State = bState
                LocalStateIO11.IO_Chgd = StateIO11.IO_State <> bState
            Case 12
                LocalStateIO12.IO_State = bState
                LocalStateIO12.IO_Chgd = StateIO12.IO_State <> bState
        End Select

    End Sub

    ''' <summary>
    ''' Comment edits go only into IO_CMNT and leave IO_Chgd alone. With "set changes only" checked,
    ''' editing a comment alone does not cause its output to be sent.
    ''' </summary>
    Private Sub txtComment_TextChanged(sender As Object, e As EventArgs) Handles txtComment3.TextChanged, txtComment12.TextChanged, txtComment11.TextChanged, txtComment10.TextChanged, txtComment9.TextChanged, txtComment4.TextChanged, txtComment2.TextChanged, txtComment1.TextChanged
        Dim iOpt As Integer
        Dim strCmnt As String

        ' "txtComment" is ten characters, so position 11 onward is the number; for example,
        ' "txtComment10" gives 10.
        iOpt = Mid(sender.name, 11)
        strCmnt = sender.text

        Select Case iOpt
            Case 1
                LocalStateIO1.IO_CMNT = strCmnt
            Case 2
                LocalStateIO2.IO_CMNT = strCmnt
            Case 3
                LocalStateIO3.IO_CMNT = strCmnt
            Case 4
                LocalStateIO4.IO_CMNT = strCmnt
            Case 9
                LocalStateIO9.IO_CMNT = strCmnt
            Case 10
                LocalStateIO10.IO_CMNT = strCmnt
            Case 11
                LocalStateIO11.IO_CMNT = strCmnt
            Case 12
                LocalStateIO12.IO_CMNT = strCmnt
        End Select
    End Sub
End Class
