' Edits the settings of the input lines IN 1 to IN 5, the output lines OUT 1 to OUT 3 and the
' encoder input on per-form IO_PORT records, and on Set sends one MakeLoad_Cmd command per line.
' Load passes each local record and its global record to Fill_P1_with_P2, then puts the type
' codes, active values and comments into the controls. The controls' change handlers turn list
' indices back into codes, check for duplicates through bFoundType, and keep two bit masks: iValid
' with one bit per type list, and iChanged with type and active bits. Colour shows each list's
' state: red for a duplicate, blue when it differs from the global record, black when it matches.
' Set does nothing but warn unless every valid bit is set, and Cancel only disposes the form.
Option Strict Off
Option Explicit On

Public Class frmGlobalIOSettings
    ' Local Copy of Global Parameters
    Private LocalI1 As IO_PORT = New IO_PORT()
    Private LocalI2 As IO_PORT = New IO_PORT()
    Private LocalI3 As IO_PORT = New IO_PORT()
    Private LocalI4 As IO_PORT = New IO_PORT()
    Private LocalO1 As IO_PORT = New IO_PORT()
    Private LocalO2 As IO_PORT = New IO_PORT()
    Private LocalO3 As IO_PORT = New IO_PORT()
    Private LocalI5 As IO_PORT = New IO_PORT()
    Private LocalEI As IO_PORT = New IO_PORT()

    ''' <summary>
    ''' Type-list validity bits: 0x1 to 0x8 for IN 1 to IN 4, 0x10 for IN 5, and 0x20, 0x40, 0x80
    ''' for OUT 1 to OUT 3. btnSet_Click needs the full value &amp;H1FFFF, and no shown code clears
    ''' the bits above 0x80.
    ''' </summary>
    Private iValid As Int32
    ''' <summary>
    ''' Change bits: type bits use the same layout as iValid. Active bits are 0x100 to 0x800 for IN
    ''' 1 to IN 4, 0x1000 for IN 5, 0x2000 to 0x8000 for OUT 1 to OUT 3, and 0x10000 for the encoder
    ''' input.
    ''' </summary>
    Private iChanged As Int32

    Private Sub frmGlobalIOSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'to center to startup form
        With frmVELLENOTerminal
            ' Centres over the terminal form. For example, a parent 800 wide at Left 100 and a
            ' dialog 400 wide give Left = 100 + (800 - 400) / 2 = 300.
            Me.Left = .Left + ((.Width - Me.Width) / 2)
            Me.Top = .Top + ((.Height - Me.Height) / 2)
        End With
        ' The records are loaded before any control is touched, because the handlers fired below
        ' read and write them.
        Fill_P1_with_P2(LocalI1, GlobalI1)
        Fill_P1_with_P2(LocalI2, GlobalI2)
        Fill_P1_with_P2(LocalI3, GlobalI3)
        Fill_P1_with_P2(LocalI4, GlobalI4)

        Fill_P1_with_P2(LocalO1, GlobalO1)
        Fill_P1_with_P2(LocalO2, GlobalO2)
        Fill_P1_with_P2(LocalO3, GlobalO3)
        Fill_P1_with_P2(LocalI5, GlobalI5)
        Fill_P1_with_P2(LocalEI, GlobalEI)

        ' Each SelectedIndex or Text assignment in this block fires the matching handler. That
        ' handler rewrites the local field from the control and sets flags and colours, and the
        ' flag reset at the end overrides those flags.
        With Me
            'I1
            Select Case LocalI1.IO_Type
                ' Codes 11 and up move down by three here; codes 9 and 10 match no case and leave
                ' the list unselected.
                Case Is >= 11
                    .cboTypeI1.SelectedIndex = LocalI1.IO_Type - 3
                Case Is <= 8
                    .cboTypeI1.SelectedIndex = LocalI1.IO_Type
            End Select
            .cboActiveI1.SelectedIndex = LocalI1.IO_Active
            .txtI1.Text = LocalI1.IO_Comment
            ' IN 1 is locked only when WinTyp is 1, DrvTyp is 2 or less, and LMDTyp is 0, 3 or 6.
            ' btnSet_Click uses its own WinTyp/LMDTyp test to decide whether IN 1 is sent.
            If AssistantTypes.WinTyp = 1 And AssistantTypes.DrvTyp <= 2 And (AssistantTypes.LMDTyp = 0 Or AssistantTypes.LMDTyp = 3 Or AssistantTypes.LMDTyp = 6) Then
                .cboTypeI1.Enabled = False
                .cboActiveI1.Enabled = False
                .txtI1.Enabled = False
            Else
                .cboTypeI1.Enabled = True
                .cboActiveI1.Enabled = True
                .txtI1.Enabled = True
            End If
            'I2
            Select Case LocalI2.IO_Type
                Case Is >= 11
                    .cboTypeI2.SelectedIndex = LocalI2.IO_Type - 3
                Case Is <= 8
                    .cboTypeI2.SelectedIndex = LocalI2.IO_Type
            End Select
            .cboActiveI2.SelectedIndex = LocalI2.IO_Active
            .txtI2.Text = LocalI2.IO_Comment
            'I3
            Select Case LocalI3.IO_Type
                Case Is >= 11
                    .cboTypeI3.SelectedIndex = LocalI3.IO_Type - 3
                Case Is <= 8
                    .cboTypeI3.SelectedIndex = LocalI3.IO_Type
            End Select
            .cboActiveI3.SelectedIndex = LocalI3.IO_Active
            .txtI3.Text = LocalI3.IO_Comment
            'I4
            Select Case LocalI4.IO_Type
                Case Is >= 11
                    .cboTypeI4.SelectedIndex = LocalI4.IO_Type - 3
                Case Is <= 8
                    .cboTypeI4.SelectedIndex = LocalI4.IO_Type
            End Select

            .cboActiveI4.SelectedIndex = LocalI4.IO_Active
            .txtI4.Text = LocalI4.IO_Comment
            'O1
            Select Case LocalO1.IO_Type
                ' Output codes map to list indices as follows: 16 to 18 give 0 to 2, 20 and 21
                ' give 3 and 4, 23 to 26 give 5 to 8, and 28 and 29 give 8 and 9. Code 27 and
                ' codes above 29 fall to the last case and lose 19, so 27 gives 8. Codes 19 and 22
                ' match no case and leave the list unselected. The 23 To 26 case has to stay ahead
                ' of Is > 22.
                Case Is < 19
                    .cboTypeO1.SelectedIndex = LocalO1.IO_Type - 16
                Case 20, 21
                    .cboTypeO1.SelectedIndex = LocalO1.IO_Type - 17
                Case 23 To 26
                    .cboTypeO1.SelectedIndex = LocalO1.IO_Type - 18
                Case 28, 29
                    .cboTypeO1.SelectedIndex = LocalO1.IO_Type - 20
                Case Is > 22
                    .cboTypeO1.SelectedIndex = LocalO1.IO_Type - 19
            End Select
            .cboActiveO1.SelectedIndex = LocalO1.IO_Active
            .txtO1.Text = LocalO1.IO_Comment
            'O2
            Select Case LocalO2.IO_Type
                Case Is < 19
                    .cboTypeO2.SelectedIndex = LocalO2.IO_Type - 16
                Case 20, 21
                    .cboTypeO2.SelectedIndex = LocalO2.IO_Type - 17
                Case 23 To 26
                    .cboTypeO2.SelectedIndex = LocalO2.IO_Type - 18
                Case 28, 29
                    .cboTypeO2.SelectedIndex = LocalO2.IO_Type - 20
                Case Is > 22
                    .cboTypeO2.SelectedIndex = LocalO2.IO_Type - 19
            End Select
            .cboActiveO2.SelectedIndex = LocalO2.IO_Active
            .txtO2.Text = LocalO2.IO_Comment
            'O3
            Select Case LocalO3.IO_Type
                Case Is < 19
                    .cboTypeO3.SelectedIndex = LocalO3.IO_Type - 16
                Case 20, 21
                    .cboTypeO3.SelectedIndex = LocalO3.IO_Type - 17
                Case 23 To 26
                    .cboTypeO3.SelectedIndex = LocalO3.IO_Type - 18
                Case 28, 29
                    .cboTypeO3.SelectedIndex = LocalO3.IO_Type - 20
                Case Is > 22
                    .cboTypeO3.SelectedIndex = LocalO3.IO_Type - 19
            End Select
            .cboActiveO3.SelectedIndex = LocalO3.IO_Active
            .txtO3.Text = LocalO3.IO_Comment
            ' This lock covers OUT 1 and OUT 2 only; OUT 3 stays editable under the same
            ' condition.
            If AssistantTypes.WinTyp = 1 And AssistantTypes.DrvTyp <= 2 And (AssistantTypes.LMDTyp = 0 Or AssistantTypes.LMDTyp = 3 Or AssistantTypes.LMDTyp = 6) Then
                .cboTypeO1.Enabled = False
                .cboActiveO1.Enabled = False
                .txtO1.Enabled = False
                .cboTypeO2.Enabled = False
                .cboActiveO2.Enabled = False
                .txtO2.Enabled = False
            Else
                .cboTypeO1.Enabled = True
                .cboActiveO1.Enabled = True
                .txtO1.Enabled = True
                .cboTypeO2.Enabled = True
                .cboActiveO2.Enabled = True
                .txtO2.Enabled = True
            End If
            'I5
            If AssistantTypes.DrvTyp = 4 Or AssistantTypes.DrvTyp = 2 Then
                .Label11.Visible = False
                .Label12.Visible = False
                .Label2.Visible = False
                .cboTypeI5.Visible = False
                .cboActiveI5.Visible = False
                .txtI5.Visible = False
            Else
                Select Case LocalI5.IO_Type
                    Case 9, 10
                        .cboTypeI5.SelectedIndex = LocalI5.IO_Type - 9
                End Select
                .txtI5.Text = LocalI5.IO_Comment
            End If
            'EI
            If AssistantTypes.LMDTyp < 3 Or (AssistantTypes.LMDTyp >= 6 And AssistantTypes.LMDTyp <= 8) Then
                .cboEncIdx.SelectedIndex = 0
                .cboActiveEI.SelectedIndex = LocalEI.IO_Active
                .txtEI.Text = LocalEI.IO_Comment
            Else
                .cboEncIdx.Enabled = False
                .cboActiveEI.Enabled = False
                .txtEI.Enabled = False
            End If

            ' WinTyp 2 disables every comment box, even on lines whose lists stay enabled.
            If AssistantTypes.WinTyp = 2 Then
                .txtI1.Enabled = False
                .txtI2.Enabled = False
                .txtI3.Enabled = False
                .txtI4.Enabled = False
                .txtEI.Enabled = False
                .txtO1.Enabled = False
                .txtO2.Enabled = False
                .txtO3.Enabled = False
                .txtI5.Enabled = False
            End If
            'Set Changed/Valid Flags
            iValid = &H1FFFF
            iChanged = &H0
        End With
    End Sub


    ''' <summary>
    ''' Requires all 17 valid bits. It then passes the local records to Fill_P1_with_P2 after the
    ''' globals and sends a command for each line whose type or active bit is set in iChanged.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = &H1FFFF Then

            Fill_P1_with_P2(GlobalI1, LocalI1)
            Fill_P1_with_P2(GlobalI2, LocalI2)
            Fill_P1_with_P2(GlobalI3, LocalI3)
            Fill_P1_with_P2(GlobalI4, LocalI4)

            Fill_P1_with_P2(GlobalO1, LocalO1)
            Fill_P1_with_P2(GlobalO2, LocalO2)
            Fill_P1_with_P2(GlobalO3, LocalO3)
            Fill_P1_with_P2(GlobalI5, LocalI5)
            Fill_P1_with_P2(GlobalEI, LocalEI)

            ' With "set changes only" cleared, every bit is marked as changed, so every line is
            ' sent. The WinTyp/LMDTyp tests below still apply.
            If Me.ckbSetChangesOnly.Checked = False Then
                iChanged = &H1FFFF
            End If

            'I ines
            If AssistantTypes.WinTyp = 2 Or (AssistantTypes.WinTyp = 1 And (AssistantTypes.LMDTyp <> 0 And AssistantTypes.LMDTyp <> 3 And AssistantTypes.LMDTyp <> 6)) Then
                If (iChanged And &H1) = &H1 Or (iChanged And &H100) = &H100 Then MakeLoad_Cmd("IS = 1, " & LocalI1.IO_Type.ToString & ", " & LocalI1.IO_Active.ToString, LocalI1.IO_Comment, True, False)
            End If
            ' And binds tighter than Or, so this tests (iChanged And &H2) Or (iChanged And &H200),
            ' and any nonzero result counts as True. For example, iChanged = &H200 sends IN 2 even
            ' though its type bit is clear.
            If iChanged And &H2 Or iChanged And &H200 Then MakeLoad_Cmd("IS = 2, " & LocalI2.IO_Type.ToString & ", " & LocalI2.IO_Active.ToString, LocalI2.IO_Comment, True, False)

            If iChanged And &H4 Or iChanged And &H400 Then MakeLoad_Cmd("IS = 3, " & LocalI3.IO_Type.ToString & ", " & LocalI3.IO_Active.ToString, LocalI3.IO_Comment, True, False)

            If iChanged And &H8 Or iChanged And &H800 Then MakeLoad_Cmd("IS = 4, " & LocalI4.IO_Type.ToString & ", " & LocalI4.IO_Active.ToString, LocalI4.IO_Comment, True, False)

            ' OUT 1 and OUT 2 share the IN 1 test. OUT 3 on the following lines is sent whenever
            ' its bits are set.
            If AssistantTypes.WinTyp = 2 Or (AssistantTypes.WinTyp = 1 And (AssistantTypes.LMDTyp <> 0 And AssistantTypes.LMDTyp <> 3 And AssistantTypes.LMDTyp <> 6)) Then
                If iChanged And &H20 Or iChanged And &H2000 Then MakeLoad_Cmd("OS = 1, " & LocalO1.IO_Type.ToString & ", " & LocalO1.IO_Active.ToString, LocalO1.IO_Comment, True, False)
                If iChanged And &H40 Or iChanged And &H4000 Then MakeLoad_Cmd("OS = 2, " & LocalO2.IO_Type.ToString & ", " & LocalO2.IO_Active.ToString, LocalO2.IO_Comment, True, False)
            End If
            If iChanged And &H80 Or iChanged And &H8000 Then MakeLoad_Cmd("OS = 3, " & LocalO3.IO_Type.ToString & ", " & LocalO3.IO_Active.ToString, LocalO3.IO_Comment, True, False)
            ' IN 5 goes out as input 5 and the encoder input as input 6. The encoder input has no
            ' type bit, so only its active bit 0x10000 sends it.
            If iChanged And &H10 Or iChanged And &H1000 Then MakeLoad_Cmd("IS = 5, " & LocalI5.IO_Type.ToString & ", " & LocalI5.IO_Active.ToString, LocalI5.IO_Comment, True, False)
            If iChanged And &H10000 Then MakeLoad_Cmd("IS = 6, " & LocalEI.IO_Type.ToString & ", " & LocalEI.IO_Active.ToString, LocalEI.IO_Comment, True, False)

            ' The form is disposed only after every command has been issued.
            Me.Dispose()
        Else
            ' On this path nothing is passed to the globals, no command is sent, and the form
            ' stays open so the red lists can be corrected.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    ''' <summary>
    ''' Comment handlers only store the text and set no iChanged bit. An edited comment is therefore
    ''' sent only when another bit of its line is set or "set changes only" is cleared.
    ''' </summary>
    Private Sub txtI1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI1.TextChanged
        LocalI1.IO_Comment = txtI1.Text
    End Sub
    Private Sub txtI2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI2.TextChanged
        LocalI2.IO_Comment = txtI2.Text
    End Sub
    Private Sub txtI3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI3.TextChanged
        LocalI3.IO_Comment = txtI3.Text
    End Sub
    Private Sub txtI4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI4.TextChanged
        LocalI4.IO_Comment = txtI4.Text
    End Sub

    Private Sub txtI5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI5.TextChanged
        LocalI5.IO_Comment = txtI5.Text
    End Sub

    Private Sub txtEI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEI.TextChanged
        LocalEI.IO_Comment = txtEI.Text
    End Sub

    Private Sub txtO1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtO1.TextChanged
        LocalO1.IO_Comment = txtO1.Text
    End Sub
    Private Sub txtO2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtO2.TextChanged
        LocalO2.IO_Comment = txtO2.Text
    End Sub
    Private Sub txtO3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtO3.TextChanged
        LocalO3.IO_Comment = txtO3.Text
    End Sub

    ''' <summary>
    ''' List indices 0 to 8 are the code itself, and higher indices add 3, which reverses the Load
    ''' mapping (index 9 gives code 12). The duplicate check runs only for codes above 0, so several
    ''' inputs may all hold 0.
    ''' </summary>
    Private Sub cboTypeI1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeI1.SelectedIndexChanged
        With cboTypeI1
            Select Case .SelectedIndex
                Case Is <= 8
                    LocalI1.IO_Type = .SelectedIndex
                Case Is > 8
                    LocalI1.IO_Type = .SelectedIndex + 3
            End Select
            If LocalI1.IO_Type > 0 And bFoundType(LocalI1.IO_Type, 1) = True Then
                ' &H1FFFE is the full 17-bit mask without 0x1. The other handlers build their
                ' clear masks in the same way for their own bit.
                iValid = iValid And &H1FFFE ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H1 ' Set Valid Bit
                If LocalI1.IO_Type <> GlobalI1.IO_Type Then
                    iChanged = iChanged Or &H1
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFFE
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same as IN 1, using bit 0x2 and line number 2 for bFoundType.
    ''' </summary>
    Private Sub cboTypeI2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeI2.SelectedIndexChanged
        With cboTypeI2
            Select Case .SelectedIndex
                Case Is <= 8
                    LocalI2.IO_Type = .SelectedIndex
                Case Is > 8
                    LocalI2.IO_Type = .SelectedIndex + 3
            End Select
            If LocalI2.IO_Type > 0 And bFoundType(LocalI2.IO_Type, 2) = True Then
                iValid = iValid And &H1FFFD ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H2 ' Set Valid Bit
                If LocalI2.IO_Type <> GlobalI2.IO_Type Then
                    iChanged = iChanged Or &H2
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFFD
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same as IN 1 with bit 0x4. In addition, a valid code of 13 or more is mirrored onto IN 4.
    ''' </summary>
    Private Sub cboTypeI3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeI3.SelectedIndexChanged
        With cboTypeI3
            Select Case .SelectedIndex
                Case Is <= 8
                    LocalI3.IO_Type = .SelectedIndex
                Case Is > 8
                    LocalI3.IO_Type = .SelectedIndex + 3
            End Select
            If LocalI3.IO_Type > 0 And bFoundType(LocalI3.IO_Type, 3) = True Then
                iValid = iValid And &H1FFFB ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H4 ' Set Valid Bit
                ' For example, index 10 (code 13) on IN 3 also selects index 10 on IN 4.
                ' bFoundType ignores a matching code of 13 or more between IN 3 and IN 4, so the
                ' pair does not mark itself invalid.
                If LocalI3.IO_Type >= 13 Then cboTypeI4.SelectedIndex = .SelectedIndex
                If LocalI3.IO_Type <> GlobalI3.IO_Type Then
                    iChanged = iChanged Or &H4
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFFB
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' IN 4 counterpart of the IN 3 handler, using bit 0x8 and mirroring a code of 13 or more back
    ''' onto IN 3.
    ''' </summary>
    Private Sub cboTypeI4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeI4.SelectedIndexChanged
        With cboTypeI4
            Select Case .SelectedIndex
                Case Is <= 8
                    LocalI4.IO_Type = .SelectedIndex
                Case Is > 8
                    LocalI4.IO_Type = .SelectedIndex + 3
            End Select
            If LocalI4.IO_Type > 0 And bFoundType(LocalI4.IO_Type, 4) = True Then
                iValid = iValid And &H1FFF7 ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H8 ' Set Valid Bit
                If LocalI4.IO_Type >= 13 Then cboTypeI3.SelectedIndex = .SelectedIndex
                If LocalI4.IO_Type <> GlobalI4.IO_Type Then
                    iChanged = iChanged Or &H8
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFF7
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Index 0 gives code 9 and index 1 gives code 10. The active list is rebuilt for the new code
    ''' before the stored active value is selected again.
    ''' </summary>
    Private Sub cboTypeI5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeI5.SelectedIndexChanged
        With cboTypeI5
            LocalI5.IO_Type = .SelectedIndex + 9
            FillActive(LocalI5.IO_Type)
            cboActiveI5.SelectedIndex = LocalI5.IO_Active
            ' And binds before Or: the line is invalid when code 9 has an active value above 1, or
            ' when a code above 10 has an active value below 2. For example, code 9 with active 2
            ' clears bit 0x10.
            If LocalI5.IO_Type = 9 And LocalI5.IO_Active > 1 Or _
                    (LocalI5.IO_Type > 10 And LocalI5.IO_Active < 2) Then
                iValid = iValid And &H1FFEF ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H10 ' Set Valid Bit
                If LocalI5.IO_Type <> GlobalI5.IO_Type Then
                    iChanged = iChanged Or &H10
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFEF
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Indices 0 to 2 give codes 16 to 18, 3 and 4 give 20 and 21, 5 to 8 give 23 to 26, and 9
    ''' gives 29. Choosing index 8 also selects index 8 on OUT 2, and the &lt;&gt; 8 test keeps each
    ''' list from re-setting a partner that is already on 8.
    ''' </summary>
    Private Sub cboTypeO1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeO1.SelectedIndexChanged
        With cboTypeO1
            Select Case .SelectedIndex
                Case 0 To 2
                    LocalO1.IO_Type = .SelectedIndex + 16
                Case 3, 4
                    LocalO1.IO_Type = .SelectedIndex + 17
                Case 5 To 8
                    LocalO1.IO_Type = .SelectedIndex + 18
                Case 9
                    LocalO1.IO_Type = .SelectedIndex + 20
            End Select
            If .SelectedIndex = 8 And cboTypeO2.SelectedIndex <> 8 Then
                cboTypeO2.SelectedIndex = 8
            End If
            ' Duplicates are checked only for codes above 16, so code 16 may appear on several
            ' outputs. The mirror above runs before this check.
            If LocalO1.IO_Type > 16 And bFoundType(LocalO1.IO_Type, 9) = True Then
                iValid = iValid And &H1FFDF ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H20 ' Set Valid Bit
                If LocalO1.IO_Type <> GlobalO1.IO_Type Then
                    iChanged = iChanged Or &H20
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFDF
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same as OUT 1 except that index 8 gives code 27, and index 8 here pulls OUT 1 to its own
    ''' index 8 (code 26).
    ''' </summary>
    Private Sub cboTypeO2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeO2.SelectedIndexChanged
        With cboTypeO2
            Select Case .SelectedIndex
                Case 0 To 2
                    LocalO2.IO_Type = .SelectedIndex + 16
                Case 3, 4
                    LocalO2.IO_Type = .SelectedIndex + 17
                Case 5 To 7
                    LocalO2.IO_Type = .SelectedIndex + 18
                Case 8
                    LocalO2.IO_Type = .SelectedIndex + 19
                Case 9
                    LocalO2.IO_Type = .SelectedIndex + 20
            End Select
            If .SelectedIndex = 8 And cboTypeO1.SelectedIndex <> 8 Then
                cboTypeO1.SelectedIndex = 8
            End If
            If LocalO2.IO_Type > 16 And bFoundType(LocalO2.IO_Type, 10) = True Then
                iValid = iValid And &H1FFBF ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H40 ' Set Valid Bit
                If LocalO2.IO_Type <> GlobalO2.IO_Type Then
                    iChanged = iChanged Or &H40
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FFBF
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Indices 8 and 9 give codes 28 and 29. This list has no partner to mirror.
    ''' </summary>
    Private Sub cboTypeO3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeO3.SelectedIndexChanged
        With cboTypeO3
            Select Case .SelectedIndex
                Case 0 To 2
                    LocalO3.IO_Type = .SelectedIndex + 16
                Case 3, 4
                    LocalO3.IO_Type = .SelectedIndex + 17
                Case 5 To 7
                    LocalO3.IO_Type = .SelectedIndex + 18
                Case 8, 9
                    LocalO3.IO_Type = .SelectedIndex + 20
            End Select
            If LocalO3.IO_Type > 16 And bFoundType(LocalO3.IO_Type, 11) = True Then
                iValid = iValid And &H1FF7F ' Clear Valid Bit
                .ForeColor = Color.Red
            Else
                iValid = iValid Or &H80 ' Set Valid Bit
                If LocalO3.IO_Type <> GlobalO3.IO_Type Then
                    iChanged = iChanged Or &H80
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H1FF7F
                    .ForeColor = Color.Black
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The active value is the list index itself. Only the change bit 0x100 and the colour follow
    ''' it, and iValid is never affected.
    ''' </summary>
    Private Sub cboActiveI1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveI1.SelectedIndexChanged
        LocalI1.IO_Active = Me.cboActiveI1.SelectedIndex
        With cboActiveI1
            LocalI1.IO_Active = .SelectedIndex
            If LocalI1.IO_Active <> GlobalI1.IO_Active Then
                iChanged = iChanged Or &H100
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1FEFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    Private Sub cboActiveI2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveI2.SelectedIndexChanged
        LocalI2.IO_Active = Me.cboActiveI2.SelectedIndex
        With cboActiveI2
            LocalI2.IO_Active = .SelectedIndex
            If LocalI2.IO_Active <> GlobalI2.IO_Active Then
                iChanged = iChanged Or &H200
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1FDFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    Private Sub cboActiveI3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveI3.SelectedIndexChanged
        LocalI3.IO_Active = Me.cboActiveI3.SelectedIndex
        With cboActiveI3
            LocalI3.IO_Active = .SelectedIndex
            If LocalI3.IO_Active <> GlobalI3.IO_Active Then
                iChanged = iChanged Or &H400
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1FBFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    Private Sub cboActiveI4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveI4.SelectedIndexChanged
        LocalI4.IO_Active = Me.cboActiveI4.SelectedIndex
        With cboActiveI4
            LocalI4.IO_Active = .SelectedIndex
            If LocalI4.IO_Active <> GlobalI4.IO_Active Then
                iChanged = iChanged Or &H800
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1F7FF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reads the index through the untyped sender, which is possible because Option Strict is off,
    ''' and tracks change bit 0x1000.
    ''' </summary>
    Private Sub cboActiveI5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveI5.SelectedIndexChanged
        LocalI5.IO_Active = sender.SelectedIndex

        If LocalI5.IO_Active <> GlobalI5.IO_Active Then
            iChanged = iChanged Or &H1000
            sender.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1EFFF
            sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboActiveEI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveEI.SelectedIndexChanged
        LocalEI.IO_Active = Me.cboActiveEI.SelectedIndex
        With cboActiveEI
            LocalEI.IO_Active = .SelectedIndex
            If LocalEI.IO_Active <> GlobalEI.IO_Active Then
                iChanged = iChanged Or &H10000
                .ForeColor = Color.Blue
            Else
                ' With only 17 bits in use, &HFFFF clears 0x10000 and keeps all the others.
                iChanged = iChanged And &HFFFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub cboActiveO1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveO1.SelectedIndexChanged
        LocalO1.IO_Active = Me.cboActiveO1.SelectedIndex
        With cboActiveO1
            LocalO1.IO_Active = cboActiveO1.SelectedIndex
            If LocalO1.IO_Active <> GlobalO1.IO_Active Then
                iChanged = iChanged Or &H2000
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1DFFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    Private Sub cboActiveO2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveO2.SelectedIndexChanged
        LocalO2.IO_Active = Me.cboActiveO2.SelectedIndex
        With cboActiveO2
            LocalO2.IO_Active = .SelectedIndex
            If LocalO2.IO_Active <> GlobalO2.IO_Active Then
                iChanged = iChanged Or &H4000
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H1BFFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub
    Private Sub cboActiveO3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActiveO3.SelectedIndexChanged
        LocalO3.IO_Active = Me.cboActiveO3.SelectedIndex
        With cboActiveO3
            LocalO3.IO_Active = .SelectedIndex
            If LocalO3.IO_Active <> GlobalO3.IO_Active Then
                iChanged = iChanged Or &H8000
                .ForeColor = Color.Blue
            Else
                iChanged = iChanged And &H17FFF
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when iType is already held by another line of the same group, except a code of
    ''' 13 or more shared by IN 3 and IN 4. Codes 1-4 compare
    ''' IN 1-4, and 9-11 compare OUT 1-3.
    ''' </summary>
    Private Function bFoundType(ByVal iType As Int32, ByVal iLine As Int32) As Boolean
        ' Compares against the local records as they stand when called, including values written
        ' by handlers while Load was filling the controls. A line number of 5 to 8, or any other
        ' unlisted value, returns False.
        Dim Found As Boolean

        Found = False
        If iLine < 5 Then
            Select Case iLine
                Case 1
                    If (iType = LocalI2.IO_Type) Or _
                        (iType = LocalI3.IO_Type) Or _
                        (iType = LocalI4.IO_Type) Then
                        Found = True
                    End If
                Case 2
                    If (iType = LocalI1.IO_Type) Or _
                        (iType = LocalI3.IO_Type) Or _
                        (iType = LocalI4.IO_Type) Then
                        Found = True
                    End If
                Case 3
                    If (iType = LocalI1.IO_Type) Or _
                        (iType = LocalI2.IO_Type) Or _
                        (iType = LocalI4.IO_Type And iType < 13) Then
                        Found = True
                    End If
                Case 4
                    If (iType = LocalI1.IO_Type) Or _
                        (iType = LocalI2.IO_Type) Or _
                        (iType = LocalI3.IO_Type And iType < 13) Then
                        Found = True
                    End If
            End Select
        ElseIf iLine >= 9 Then
            Select Case iLine
                Case 9 ' Out 1
                    If (iType = LocalO2.IO_Type) Or _
                        (iType = LocalO3.IO_Type) Then
                        Found = True
                    End If
                Case 10 ' Out 2
                    If (iType = LocalO1.IO_Type) Or _
                        (iType = LocalO3.IO_Type) Then
                        Found = True
                    End If
                Case 11 ' Out 3
                    If (iType = LocalO1.IO_Type) Or _
                        (iType = LocalO2.IO_Type) Then
                        Found = True
                    End If
            End Select
        End If
        bFoundType = Found
    End Function
    ''' <summary>
    ''' Replaces the IN 5 active list with two entries, voltage ranges for code 9 and current ranges
    ''' for any other code. Clearing leaves nothing selected, so the caller sets the selection
    ''' afterwards.
    ''' </summary>
    Private Sub FillActive(ByVal iType As Int32)
        With cboActiveI5.Items
            .Clear()
            If iType = 9 Then
                .Add("5 Volts")
                .Add("10 Volts")
            Else
                .Add("0-20 mA")
                .Add("4-20 mA")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Leaves the global records and iChanged unused. Nothing is sent.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
