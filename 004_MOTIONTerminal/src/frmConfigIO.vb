''' <summary>
''' Lets the user edit the settings of one drive IO line at a time and send them as a command.
''' Choosing a line in cboIO turns the list position into a line number and copies that line's
''' shared GlobalIO structure into the private LocalIO buffer. It also converts the stored type code
''' into a cboType position. Each combo box and text box handler writes its value back into LocalIO
''' and turns blue when it differs from the shared copy. btnSet runs only while iValid equals 7; it
''' copies LocalIO back and passes an S command, plus an optional Lb label command, to MakeLoad_Cmd.
''' The drive type decides which lines and type entries exist, so the code mappings in
''' cboIO_SelectedIndexChanged, FillType and cboType_SelectedIndexChanged must change together.
''' </summary>
Public Class frmConfigIO
    ''' <summary>
    ''' Working copy of the selected line. Edits land here and reach the shared GlobalIO structure
    ''' only in btnSet_Click, so closing with Cancel leaves the shared values untouched.
    ''' </summary>
    Private LocalIO As New IO_PORT
    ''' <summary>
    ''' Bit mask that btnSet_Click requires to equal 7. Load sets it to 7 and line selection ORs in
    ''' 4. Among the shown handlers, only txtLabel_TextChanged clears a bit: bit 2, for a rejected
    ''' label.
    ''' </summary>
    Private iValid As Integer
    ''' <summary>
    ''' Hardware line number (1 to 4 or 7 to 13), not the cboIO list position. Every Select Case in
    ''' the form keys on this value.
    ''' </summary>
    Private iLine As Integer
    ''' <summary>
    ''' Holds the name and comment that btnSet_Click sends as an Lb command when txtLabel is not
    ''' empty.
    ''' </summary>
    Private PgmUV As New USER_VAR
    Private iDrv As Integer
    Private lValid As Long
    Private lChanged As Long
    Private bLoaded As Boolean = False

    Private Sub frmConfigIO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            ' Centers the dialog over the main window. For example, a main window at Left 100 with
            ' Width 800 and a dialog Width of 400 gives 100 + (800 - 400) / 2 = 300.
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        iDrv = AssistantTypes.DrvTyp
        With cboIO.Items
            .Clear()
            .Add("IO 1")
            .Add("IO 2")
            .Add("IO 3")
            .Add("IO 4")
            ' With type 6 the list has 11 entries instead of 9. cboIO_SelectedIndexChanged relies
            ' on this count when it turns a position back into a line number.
            If iDrv = 6 Then
                .Add("IO 7")
                .Add("IO 8")
            End If
            .Add("IO 9")
            .Add("IO 10")
            .Add("IO 11")
            .Add("IO 12")
            .Add("IO 13")
        End With

        cboIO.SelectedIndex = 0
        iValid = 7
        ' WinTyp 1 while bPgmming is set for the active document enables the label and program
        ' comment boxes. WinTyp 2 disables the IO comment and program comment boxes. Any other
        ' case disables the label and program comment boxes.
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            If AssistantTypes.WinTyp = 2 Then
                txtComment.Enabled = False
                txtPgmComment.Enabled = False
            Else
                txtLabel.Enabled = False
                txtPgmComment.Enabled = False
            End If
        End If

    End Sub
    Private Sub FillType(ByVal iLine As Integer)
        With cboType.Items
            .Clear()
            Select Case iLine
                Case 1 To 4, 9 To 12
                    .Add("USER Input")
                    .Add("HOME")
                    .Add("LIMIT Plus")
                    .Add("LIMIT Minus")
                    .Add("GO")
                    .Add("STOP")
                    .Add("PAUSE")
                    .Add("JOG Plus")
                    .Add("JOG Minus")
                    .Add("RESET")
                    .Add("User Output")
                    .Add("Moving")
                    .Add("Error")
                    .Add("Stall")
                    .Add("Vchg")
                    ' On drive type 5 this entry takes position 15, which pushes MvgPos to
                    ' position 16.
                    If iDrv = 5 Then .Add("LR")
                    .Add("MvgPos")
                    If iDrv = 5 Then
                        .Add("ASActive")
                        .Add("MUActive")
                    End If

                Case 7, 8
                    .Add("Step/Dir Inp")
                    .Add("Quad. Inp")
                    .Add("StpUp/StpDn Inp")
                    .Add("Step/Dir Out")
                    .Add("Quad. Out")
                    .Add("StpUp/StpDn Out")

                Case 13
                    .Add("Capture In")
                    .Add("Trip Out")
            End Select
        End With
    End Sub

    Private Sub cboIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIO.SelectedIndexChanged
        iLine = cboIO.SelectedIndex + 1
        If iLine > 4 Then
            If iDrv = 6 Then
                iLine += 2
            Else
                iLine += 4
            End If
        End If
        iValid = iValid Or 4
        cboIO.ForeColor = Color.Black

        ' The type list must be rebuilt for the new line before cboType.SelectedIndex is set
        ' below. Otherwise the position would index the previous line's list.
        FillType(iLine)
        'Move corresponding global IO_PORT into LocalIO
        Select Case iLine
            Case 1
                ' Fill_P1_with_P2 fills its first argument from its second. btnSet_Click uses the
                ' same call with the arguments swapped to store the edits.
                Fill_P1_with_P2(LocalIO, GlobalIO1)
            Case 2
                Fill_P1_with_P2(LocalIO, GlobalIO2)
            Case 3
                Fill_P1_with_P2(LocalIO, GlobalIO3)
            Case 4
                Fill_P1_with_P2(LocalIO, GlobalIO4)
            Case 7
                Fill_P1_with_P2(LocalIO, GlobalIO7)
            Case 8
                Fill_P1_with_P2(LocalIO, GlobalIO8)
            Case 9
                Fill_P1_with_P2(LocalIO, GlobalIO9)
            Case 10
                Fill_P1_with_P2(LocalIO, GlobalIO10)
            Case 11
                Fill_P1_with_P2(LocalIO, GlobalIO11)
            Case 12
                Fill_P1_with_P2(LocalIO, GlobalIO12)
            Case 13
                Fill_P1_with_P2(LocalIO, GlobalIO13)

        End Select
        cboSrcSnk.Visible = True
        Label17.Visible = True
        Select Case iLine
            Case 1 To 4, 9 To 12
                ' Reverse of the mapping in cboType_SelectedIndexChanged: type 11 shows as index
                ' 9, 16 as 10 and 23 as 16 on drive type 5 (15 on other drives). FillType has
                ' just cleared the list, so any other code leaves no type selected.
                Select Case LocalIO.IO_Type
                    Case 0 To 8
                        cboType.SelectedIndex = LocalIO.IO_Type
                    Case 11
                        cboType.SelectedIndex = LocalIO.IO_Type - 2
                    Case 16 To 21
                        cboType.SelectedIndex = LocalIO.IO_Type - 6
                    Case 23 To 25
                        If iDrv = 5 Then
                            cboType.SelectedIndex = LocalIO.IO_Type - 7
                        Else
                            cboType.SelectedIndex = LocalIO.IO_Type - 8
                        End If
                End Select
            Case 7, 8
                ' Codes 33 to 35 map to positions 0 to 2, and codes 49 to 51 to positions 3 to 5.
                ' For example, code 50 gives 50 - 33 = 17, which falls in 16 to 18 and selects 50
                ' - 46 = 4 (Quad. Out).
                Select Case LocalIO.IO_Type - 33
                    Case 0 To 2
                        cboType.SelectedIndex = LocalIO.IO_Type - 33
                    Case 16 To 18
                        cboType.SelectedIndex = LocalIO.IO_Type - 46
                End Select

            Case 13
                cboType.SelectedIndex = LocalIO.IO_Type - 60
                cboSrcSnk.Visible = False
                Label17.Visible = False
        End Select
        ' Setting these controls raises their change handlers, which write the same values back
        ' into LocalIO and set each control's color. The colors start black because LocalIO was
        ' just copied from the shared structure.
        cboActive.SelectedIndex = LocalIO.IO_Active
        cboSrcSnk.SelectedIndex = LocalIO.IO_SrcSnk
        txtComment.Text = LocalIO.IO_Comment

        cboType.Refresh()
        cboActive.Refresh()
        cboSrcSnk.Refresh()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Disposing without copying LocalIO back discards every edit, including the label.
        Me.Dispose()
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        ' Once a label is rejected, bit 2 stays clear until the label text is accepted or emptied,
        ' so the form refuses to store anything.
        If iValid = 7 Then
            If txtLabel.Text.Length > 0 Then
                ' The label command is passed before the IO command, using the name and comment
                ' gathered in PgmUV by the text handlers.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            Select Case iLine
                Case 1
                    Fill_P1_with_P2(GlobalIO1, LocalIO)
                Case 2
                    Fill_P1_with_P2(GlobalIO2, LocalIO)
                Case 3
                    Fill_P1_with_P2(GlobalIO3, LocalIO)
                Case 4
                    Fill_P1_with_P2(GlobalIO4, LocalIO)
                Case 7
                    Fill_P1_with_P2(GlobalIO7, LocalIO)
                Case 8
                    Fill_P1_with_P2(GlobalIO8, LocalIO)
                Case 9
                    Fill_P1_with_P2(GlobalIO9, LocalIO)
                Case 10
                    Fill_P1_with_P2(GlobalIO10, LocalIO)
                Case 11
                    Fill_P1_with_P2(GlobalIO11, LocalIO)
                Case 12
                    Fill_P1_with_P2(GlobalIO12, LocalIO)
                Case 13
                    Fill_P1_with_P2(GlobalIO13, LocalIO)
            End Select
            If iLine < 13 Then
                MakeLoad_Cmd("S" & iLine.ToString & " = " & LocalIO.IO_Type.ToString & ", " & LocalIO.IO_Active.ToString & ", " & LocalIO.IO_SrcSnk.ToString, LocalIO.IO_Comment, True, False)
            Else
                MakeLoad_Cmd("S" & iLine.ToString & " = " & LocalIO.IO_Type.ToString & ", " & LocalIO.IO_Active.ToString, LocalIO.IO_Comment, True, False)
            End If
            cboType.ForeColor = Color.Black
            cboActive.ForeColor = Color.Black
            cboSrcSnk.ForeColor = Color.Black
            Me.Dispose()
        Else
            ' Shown when iValid is not 7. The dialog stays open so the user can correct the label.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")

        End If
    End Sub

    ''' <summary>
    ''' Turns the type list position back into the drive's type code, the reverse of the table in
    ''' cboIO_SelectedIndexChanged. It then compares the result with the shared value for the
    ''' current line.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        With cboType
            Select Case iLine
                Case 1 To 4, 9 To 12
                    ' Positions 0 to 8 map directly to codes. RESET at position 9 becomes 11, and
                    ' positions 10 to 12 become 16 to 18. For example, User Output at position 10
                    ' gives 16.
                    Select Case .SelectedIndex
                        Case 0 To 8
                            LocalIO.IO_Type = .SelectedIndex
                        Case 9
                            LocalIO.IO_Type = .SelectedIndex + 2
                        Case 10 To 12
                            LocalIO.IO_Type = .SelectedIndex + 6
                        Case 13, 14
                            ' On every drive, indexes 13 and 14 give 19 and 20.
                            If iDrv = 5 Then
                                LocalIO.IO_Type = .SelectedIndex + 6
                            Else
                                LocalIO.IO_Type = .SelectedIndex + 6
                            End If
                        ' On drive type 5, position 15 is LR and gives 21. On other drives it is
                        ' MvgPos and gives 23, the same code that drive 5 reaches from position
                        ' 16.
                        Case 15
                            If iDrv = 5 Then
                                LocalIO.IO_Type = .SelectedIndex + 6
                            Else
                                LocalIO.IO_Type = .SelectedIndex + 8
                            End If
                        ' Only the drive type 5 list reaches these positions: MvgPos, ASActive and
                        ' MUActive give 23, 24 and 25.
                        Case 16 To 18
                            LocalIO.IO_Type = .SelectedIndex + 7
                    End Select
                Case 7, 8
                    ' Indexes 0 to 2 give 33 to 35, and indexes 3 to 5 give 49 to 51.
                    Select Case .SelectedIndex
                        Case 0 To 2
                            LocalIO.IO_Type = .SelectedIndex + 33
                        Case 3 To 5
                            LocalIO.IO_Type = .SelectedIndex + 46
                    End Select

                Case 13
                    ' Position 0 gives 60 and position 1 gives 61, matching the subtraction of 60
                    ' in cboIO_SelectedIndexChanged.
                    LocalIO.IO_Type = .SelectedIndex + 60
            End Select
            ' Blue marks a type that differs from the line's shared value, meaning an unsaved
            ' edit. Black means it matches.
            Select Case iLine
                Case 1
                    If LocalIO.IO_Type <> GlobalIO1.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 2
                    If LocalIO.IO_Type <> GlobalIO2.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 3
                    If LocalIO.IO_Type <> GlobalIO3.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 4
                    If LocalIO.IO_Type <> GlobalIO4.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 7
                    If LocalIO.IO_Type <> GlobalIO7.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 8
                    If LocalIO.IO_Type <> GlobalIO8.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 9
                    If LocalIO.IO_Type <> GlobalIO9.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 10
                    If LocalIO.IO_Type <> GlobalIO10.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 11
                    If LocalIO.IO_Type <> GlobalIO11.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 12
                    If LocalIO.IO_Type <> GlobalIO12.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 13
                    If LocalIO.IO_Type <> GlobalIO13.IO_Type Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
            End Select
        End With
    End Sub

    Private Sub cboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActive.SelectedIndexChanged
        With cboActive
            ' The active level is stored as the list position itself, with no offset.
            ' cboIO_SelectedIndexChanged sets the position straight from IO_Active.
            LocalIO.IO_Active = .SelectedIndex
            ' Same blue/black rule as the type list, comparing against the shared structure of the
            ' current line.
            Select Case iLine
                Case 1
                    If LocalIO.IO_Active <> GlobalIO1.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 2
                    If LocalIO.IO_Active <> GlobalIO2.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 3
                    If LocalIO.IO_Active <> GlobalIO3.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 4
                    If LocalIO.IO_Active <> GlobalIO4.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 7
                    If LocalIO.IO_Active <> GlobalIO7.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 8
                    If LocalIO.IO_Active <> GlobalIO8.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 9
                    If LocalIO.IO_Active <> GlobalIO9.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 10
                    If LocalIO.IO_Active <> GlobalIO10.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If

                Case 11
                    If LocalIO.IO_Active <> GlobalIO11.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If

                Case 12
                    If LocalIO.IO_Active <> GlobalIO12.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 13
                    If LocalIO.IO_Active <> GlobalIO13.IO_Active Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
            End Select

        End With
    End Sub

    Private Sub cboSrcSnk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSrcSnk.SelectedIndexChanged
        With cboSrcSnk
            LocalIO.IO_SrcSnk = .SelectedIndex
            ' Blue when the value differs from the current line's shared setting, black when it
            ' matches.
            Select Case iLine
                Case 1
                    If LocalIO.IO_SrcSnk <> GlobalIO1.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 2
                    If LocalIO.IO_SrcSnk <> GlobalIO2.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 3
                    If LocalIO.IO_SrcSnk <> GlobalIO3.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 4
                    If LocalIO.IO_SrcSnk <> GlobalIO4.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 7
                    If LocalIO.IO_SrcSnk <> GlobalIO7.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 8
                    If LocalIO.IO_SrcSnk <> GlobalIO8.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 9
                    If LocalIO.IO_SrcSnk <> GlobalIO9.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 10
                    If LocalIO.IO_SrcSnk <> GlobalIO10.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If

                Case 11
                    If LocalIO.IO_SrcSnk <> GlobalIO11.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If

                Case 12
                    If LocalIO.IO_SrcSnk <> GlobalIO12.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
                Case 13
                    If LocalIO.IO_SrcSnk <> GlobalIO13.IO_SrcSnk Then
                        .ForeColor = Color.Blue
                    Else
                        .ForeColor = Color.Black
                    End If
            End Select

        End With

    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            ' Selects the whole text on entry, so typing replaces the label instead of appending
            ' to it.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Changing the text to its upper-case form raises txtLabel_TextChanged again, so the name
        ' stored in PgmUV ends up upper case.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' The label is rejected when bTestLabel returns False for the upper-cased text, or
            ' when wFindLabel returns a result whose Table is above zero. Either case clears bit 2
            ' and turns the text red.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And Not 2
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                txtLabel.ForeColor = Color.Blue
                ' Stores the text as typed. The upper-case form arrives only after the box loses
                ' focus and this handler runs again.
                PgmUV.UV_Name = txtLabel.Text
                ' Each accepted edit takes the comment from the program comment box and resets
                ' the value.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
            End If
        Else
            ' An empty label counts as valid, so Set can proceed, and btnSet_Click then sends no
            ' Lb command.
            iValid = iValid Or 2
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        ' Selects all existing text on entry so it can be overwritten.
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the label comment current even when the label text is edited first. The label
        ' handler also copies this box on each accepted edit.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            ' Selects all existing text on entry so it can be overwritten.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        ' Writes the comment into LocalIO, which btnSet_Click passes along with the S command.
        ' Loading a line also sets this text, which runs this handler with the value just copied.
        LocalIO.IO_Comment = txtComment.Text
    End Sub

End Class
