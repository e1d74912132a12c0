''' <summary>
''' Dialog that edits a motion profile and then emits a slew command, "Sl" followed by the typed
''' velocity, through MakeLoad_Cmd. On load each Local MOTION_VAR is filled from its Global
''' counterpart and shown in the controls. Each edit handler writes back into the Local copy,
''' colours the control, and sets or clears one bit in iValid (input acceptable) and iChanged
''' (differs from Global). When current settings are not kept, btnSet requires all thirteen iValid
''' bits, passes the Locals back to the Globals, and emits setting commands chosen by iChanged. It
''' then emits an optional label and the slew command, and disposes the form. A context menu applies
''' cut, copy, paste and select-all to whichever control DObj last recorded, and its number and
''' variable pickers feed txtSlewVel.
''' </summary>
Public Class frmSlewAt

    ''' <summary>
    ''' Working copies of the motion settings. Handlers change only these, and the Global values
    ''' stay untouched until btnSet, so Cancel discards every edit. Each handler compares its Local
    ''' against the Global to decide its changed bit.
    ''' </summary>
    Dim LocalAccel As New MOTION_VAR
    Dim LocalAType As New MOTION_VAR
    Dim LocalAJerk As New MOTION_VAR
    Dim LocalDecel As New MOTION_VAR
    Dim LocalDType As New MOTION_VAR
    Dim LocalDJerk As New MOTION_VAR
    Dim LocalVI As New MOTION_VAR
    Dim LocalVM As New MOTION_VAR
    Dim LocalMsel As New MOTION_VAR
    Dim LocalRC As New MOTION_VAR
    Dim LocalHC As New MOTION_VAR

    ''' <summary>
    ''' Holds the label name and program comment that btnSet sends as the "Lb" command when iChanged
    ''' bit &amp;H1 is set.
    ''' </summary>
    Dim PgmUV As New USER_VAR

    Dim iMsel As Integer

    Dim strData As String = ""

    ''' <summary>
    ''' Last text box or numeric box that gained focus or was clicked, set by GotFocus_GF and
    ''' MouseDown_MD. The context-menu items read and write its Text, SelectionStart and
    ''' SelectionLength through late binding.
    ''' </summary>
    Dim DObj As Object
    Dim iDelta As Integer = 86     'amount to move in height if ST/MT
    ''' <summary>
    ''' Bit mask of acceptable inputs: &amp;H1 label, &amp;H2 run current, &amp;H4 hold current,
    ''' &amp;H8 microstep, &amp;H10 accel, &amp;H20 decel, &amp;H40 VI, &amp;H80 VM, &amp;H100 accel
    ''' type, &amp;H200 accel jerk, &amp;H400 decel type, &amp;H800 decel jerk, &amp;H1000 slew
    ''' velocity. It starts at 8191 (&amp;H1FFF, all 13 bits), and btnSet proceeds only while it
    ''' still equals that. Only the label, accel, decel, VI, VM and slew handlers ever clear a bit.
    ''' </summary>
    Dim iValid As Integer = 8191
    ''' <summary>
    ''' Same bit layout as iValid, but marks fields whose Local value differs from the Global one;
    ''' bit &amp;H1 marks an accepted label. Each clear uses a 13-bit mask with one bit off, e.g.
    ''' &amp;H1FFD drops &amp;H2. btnSet reads it to pick which commands to send.
    ''' </summary>
    Dim iChanged As Integer = 0


    ''' <summary>
    ''' Locks or unlocks every motion-setting input; the label, comments and slew velocity stay
    ''' editable either way.
    ''' </summary>
    Private Sub EnableControls(ByVal bEnable As Boolean)

        nudRunCurrent.Enabled = bEnable
        nudHoldCurrent.Enabled = bEnable

        cboMicrostepPerRev.Enabled = bEnable

        txtAccel.Enabled = bEnable
        cboAType.Enabled = bEnable
        nudAJerk.Enabled = bEnable
        txtDecel.Enabled = bEnable
        cboDType.Enabled = bEnable
        nudDJerk.Enabled = bEnable
        txtVI.Enabled = bEnable
        txtVM.Enabled = bEnable

    End Sub

    Private Sub frmSlewAt_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The Locals are seeded before any control is filled, so the change handlers triggered by
        ' filling compare equal values.
        Fill_M1_with_M2(LocalAccel, GlobalAccel)
        Fill_M1_with_M2(LocalAType, GlobalAType)
        Fill_M1_with_M2(LocalAJerk, GlobalAJerk)
        Fill_M1_with_M2(LocalDecel, GlobalDecel)
        Fill_M1_with_M2(LocalDType, GlobalDType)
        Fill_M1_with_M2(LocalDJerk, GlobalDJerk)
        Fill_M1_with_M2(LocalVI, GlobalVI)
        Fill_M1_with_M2(LocalVM, GlobalVM)

        Fill_M1_with_M2(LocalMsel, GlobalMsel)
        Fill_M1_with_M2(LocalRC, GlobalRC)
        Fill_M1_with_M2(LocalHC, GlobalHC)

        ' Each assignment that alters a control fires its change handler. That handler rewrites
        ' the Local value from the control and, since it matches the Global, leaves its iChanged
        ' bit clear and its colour black.
        nudRunCurrent.Value = LocalRC.MO_Value

        nudHoldCurrent.Value = LocalHC.MO_Value

        txtAccel.Text = LocalAccel.MO_Value.ToString
        ' Type values are numbered from 1 while list indexes start at 0, so a stored type of 1
        ' selects the first entry; the SelectedIndexChanged handlers add the 1 back.
        cboAType.SelectedIndex = LocalAType.MO_Value - 1
        nudAJerk.Value = LocalAJerk.MO_Value

        txtDecel.Text = LocalDecel.MO_Value.ToString
        cboDType.SelectedIndex = LocalDType.MO_Value - 1
        nudDJerk.Value = LocalDJerk.MO_Value

        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString

        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(LocalMsel.MO_Value)

        ' Starts the slew velocity at a numeric value, so the &H1000 bit of iValid stays set until
        ' unacceptable text is typed.
        txtSlewVel.Text = "0"

        '**************************************************************************
        'Depending on whether a file is open or not, the Variable choice box has
        'to be filled with one of 2 different sets of variables (compiler not availabe, or
        'one is tied to the total number of variables in the file
        '**************************************************************************

        If AssistantTypes.WinTyp = 2 Then
            FillVarsT(tscboVariable, ANSI_Win(iActiveCom).Device)
        Else
            FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        End If
        ' Both picker lists must be filled before a slew velocity is typed, because
        ' txtSlewVel_TextChanged accepts a name only if it is found in one of them.
        FillUserVarsT(tscboUserVar)

        ' Applies the checkbox's initial state here, because CheckedChanged fires only when the
        ' state changes after load.
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

        ' Label and program comment are editable only while bPgmming is True for the active
        ' document.
        If bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' For device 1 the type and jerk rows are hidden, and every control below them is raised
        ' by iDelta with the form shrunk by the same amount, so no gap is left. Those hidden
        ' fields keep their Global values, and btnSet sends their commands only for device 4.
        If Doc_Win(iActiveDoc).Device = 1 Then
            Label15.Visible = False
            cboAType.Visible = False
            Label17.Visible = False
            cboDType.Visible = False
            Label14.Visible = False
            nudAJerk.Visible = False
            Label16.Visible = False
            nudDJerk.Visible = False

            Label3.Top = Label3.Top - iDelta
            cboMicrostepPerRev.Top = cboMicrostepPerRev.Top - iDelta
            Label6.Top = Label6.Top - iDelta
            txtVI.Top = txtVI.Top - iDelta
            Label7.Top = Label7.Top - iDelta
            txtVM.Top = txtVM.Top - iDelta
            Label10.Top = Label10.Top - iDelta
            txtComment.Top = txtComment.Top - iDelta
            ckbSetChangesOnly.Top = ckbSetChangesOnly.Top - iDelta
            btnSet.Top = btnSet.Top - iDelta
            btnCancel.Top = btnCancel.Top - iDelta

            Me.Height = Me.Height - iDelta
        End If


    End Sub

    ''' <summary>
    ''' One of two handlers for this checkbox: this one toggles the motion inputs, and
    ''' ckbUseCurrentSettings_CheckedChanged toggles ckbSetChangesOnly.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckStateChanged(sender As Object, e As EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

    End Sub

    Private Sub nudRunCurrent_ValueChanged(sender As Object, e As EventArgs) Handles nudRunCurrent.ValueChanged
        ' A numeric box holds only values inside its range, so this field never clears its iValid
        ' bit; only changed bit &H2 follows the comparison with GlobalRC.
        LocalRC.MO_Value = nudRunCurrent.Value
        If LocalRC.MO_Value <> GlobalRC.MO_Value Then
            iChanged = iChanged Or &H2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1FFD
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(sender As Object, e As EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = nudHoldCurrent.Value
        If LocalHC.MO_Value <> GlobalHC.MO_Value Then
            iChanged = iChanged Or &H4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1FFB
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        Dim i As Integer

        ' Takes the text between the first "(" and the first ")" as the microstep value. For
        ' example, "abc (12)" has "(" at 5 and ")" at 8, so Mid starts at 6 for 8 - 6 = 2
        ' characters and yields "12". Without "(" the previous LocalMsel stays and only the
        ' comparison runs.
        i = InStr(1, cboMicrostepPerRev.Text, "(")
        If i > 0 Then
            LocalMsel.MO_Value = Mid(cboMicrostepPerRev.Text, i + 1, InStr(1, cboMicrostepPerRev.Text, ")") - (i + 1))
        End If
        If LocalMsel.MO_Value <> GlobalMsel.MO_Value Then
            iChanged = iChanged Or &H8
            cboMicrostepPerRev.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1FF7
            cboMicrostepPerRev.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtAccel_TextChanged(sender As Object, e As EventArgs) Handles txtAccel.TextChanged
        With txtAccel

            If IsNumeric(.Text) Then
                ' CType rounds a fractional string to the nearest Long, so "0.4" becomes 0 and is
                ' rejected. A number beyond the Long range counts as 0 and is rejected.
                If lTextToLong(.Text) > 0 Then
                    ' Bit &H10 is set only for a positive whole number. Rejected text keeps the
                    ' last accepted LocalAccel but clears both its iValid and iChanged bits, so
                    ' btnSet refuses until the text is corrected.
                    iValid = iValid Or &H10
                    LocalAccel.MO_Value = CType(.Text, Long)
                    If LocalAccel.MO_Value <> GlobalAccel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H10
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &H1FEF
                    End If
                Else
                    iValid = iValid And &H1FEF
                    .ForeColor = Color.Red
                    iChanged = iChanged And &H1FEF
                End If

            Else
                ' Non-numeric text, including an empty box, has the same effect as a non-positive
                ' number.
                iValid = iValid And &H1FEF
                .ForeColor = Color.Red
                iChanged = iChanged And &H1FEF
            End If
        End With

    End Sub

    Private Sub cboAType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAType.SelectedIndexChanged
        ' No selection gives index -1, so 0 is stored.
        LocalAType.MO_Value = cboAType.SelectedIndex + 1
        If LocalAType.MO_Value <> GlobalAType.MO_Value Then
            iChanged = iChanged Or &H100
            cboAType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1EFF
            cboAType.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudAJerk_ValueChanged(sender As Object, e As EventArgs) Handles nudAJerk.ValueChanged
        ' Only changed bit &H200 is tracked; the jerk value is sent with its MO_Comment, and only
        ' for device 4.
        LocalAJerk.MO_Value = nudAJerk.Value
        If LocalAJerk.MO_Value <> GlobalAJerk.MO_Value Then
            iChanged = iChanged Or &H200
            nudAJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1DFF
            nudAJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same rules as txtAccel_TextChanged, using bit &amp;H20 for deceleration.
    ''' </summary>
    Private Sub txtDecel_TextChanged(sender As Object, e As EventArgs) Handles txtDecel.TextChanged
        With txtDecel

            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or &H20
                    LocalDecel.MO_Value = CType(.Text, Long)
                    If LocalDecel.MO_Value <> GlobalDecel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H20
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &H1FDF
                    End If
                Else
                    iValid = iValid And &H1FDF
                    .ForeColor = Color.Red
                    iChanged = iChanged And &H1FDF
                End If

            Else
                iValid = iValid And &H1FDF
                .ForeColor = Color.Red
                iChanged = iChanged And &H1FDF
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors cboAType with bit &amp;H400.
    ''' </summary>
    Private Sub cboDType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDType.SelectedIndexChanged
        LocalDType.MO_Value = cboDType.SelectedIndex + 1
        If LocalDType.MO_Value <> GlobalDType.MO_Value Then
            iChanged = iChanged Or &H400
            cboDType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H1BFF
            cboDType.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Mirrors nudAJerk with bit &amp;H800; &amp;H17FF clears it.
    ''' </summary>
    Private Sub nudDJerk_ValueChanged(sender As Object, e As EventArgs) Handles nudDJerk.ValueChanged
        LocalDJerk.MO_Value = nudDJerk.Value
        If LocalDJerk.MO_Value <> GlobalDJerk.MO_Value Then
            iChanged = iChanged Or &H800
            nudDJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &H17FF
            nudDJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same validation as acceleration, using bit &amp;H40 for VI.
    ''' </summary>
    Private Sub txtVI_TextChanged(sender As Object, e As EventArgs) Handles txtVI.TextChanged

        With txtVI

            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or &H40
                    LocalVI.MO_Value = CType(.Text, Long)
                    If LocalVI.MO_Value <> GlobalVI.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H40
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &H1FBF
                    End If
                Else
                    iValid = iValid And &H1FBF
                    .ForeColor = Color.Red
                    iChanged = iChanged And &H1FBF
                End If

            Else
                iValid = iValid And &H1FBF
                .ForeColor = Color.Red
                iChanged = iChanged And &H1FBF
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same validation again, with bit &amp;H80 for VM.
    ''' </summary>
    Private Sub txtVM_TextChanged(sender As Object, e As EventArgs) Handles txtVM.TextChanged

        With txtVM

            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or &H80
                    LocalVM.MO_Value = CType(.Text, Long)
                    If LocalVM.MO_Value <> GlobalVM.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H80
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &H1F7F
                    End If
                Else
                    iValid = iValid And &H1F7F
                    .ForeColor = Color.Red
                    iChanged = iChanged And &H1F7F
                End If

            Else
                iValid = iValid And &H1F7F
                .ForeColor = Color.Red
                iChanged = iChanged And &H1F7F
            End If
        End With
    End Sub

    Private Sub txtSlewVel_TextChanged(sender As Object, e As EventArgs) Handles txtSlewVel.TextChanged
        With txtSlewVel
            ' Only text that IsNumeric accepts, or a name listed in the variable choices, sets
            ' &H1000. Any other text clears it, and btnSet then refuses.
            If IsNumeric(.Text) OrElse tscboVariable.FindStringExact(.Text) >= 0 _
              OrElse tscboUserVar.FindStringExact(.Text) >= 0 Then
                iValid = iValid Or &H1000
                .ForeColor = Color.Blue
            Else
                ' &HFFF keeps the lower 12 bits and drops only &H1000.
                iValid = iValid And &HFFF
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click

        Dim strCmd As String

        ' When current settings are kept, no motion setting is sent; only the label may precede
        ' the slew command.
        If Not (ckbUseCurrentSettings.Checked) Then
            ' 2 ^ 13 - 1 is 8191, every bit of iValid set.
            If iValid = (2 ^ 13 - 1) Then            'everything valid, so change any motion settings

                ' Arguments are reversed from Load, so the Globals take the edited values and the
                ' next dialog opens with them.
                Fill_M1_with_M2(GlobalAccel, LocalAccel)
                Fill_M1_with_M2(GlobalDecel, LocalDecel)

                Fill_M1_with_M2(GlobalVI, LocalVI)
                Fill_M1_with_M2(GlobalVM, LocalVM)
                Fill_M1_with_M2(GlobalMsel, LocalMsel)
                Fill_M1_with_M2(GlobalRC, LocalRC)
                Fill_M1_with_M2(GlobalHC, LocalHC)

                Fill_M1_with_M2(GlobalAType, LocalAType)
                Fill_M1_with_M2(GlobalAJerk, LocalAJerk)

                Fill_M1_with_M2(GlobalDType, LocalDType)
                Fill_M1_with_M2(GlobalDJerk, LocalDJerk)

                If Not (ckbUseCurrentSettings.Checked) Then
                    ' Unless only changes are wanted, every setting bit from &H2 through &H800 is
                    ' forced on so all settings are re-sent. &H1FFE leaves the label bit alone, so
                    ' Lb is still sent only for an accepted label.
                    If Not (ckbSetChangesOnly.Checked) Then iChanged = iChanged Or &H1FFE
                    ' Commands are emitted in a fixed order: label, run and hold current,
                    ' microstep, acceleration with its type and jerk, deceleration with its type
                    ' and jerk, VI, VM, and finally the slew command.
                    If (iChanged And &H1) <> 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                    If (iChanged And &H2) <> 0 Then MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)
                    If (iChanged And &H4) <> 0 Then MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)
                    If (iChanged And &H8) <> 0 Then MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)
                    If (iChanged And &H10) <> 0 Then MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)
                    ' Type and jerk commands are emitted only for device 4; for other devices
                    ' their bits may be set but are ignored.
                    If Doc_Win(iActiveDoc).Device = 4 Then
                        If (iChanged And &H100) <> 0 Then MakeLoad_Cmd("At = " & LocalAType.MO_Value.ToString, LocalAType.MO_Comment, True, False)
                        If (iChanged And &H200) <> 0 Then MakeLoad_Cmd("Aj = " & LocalAJerk.MO_Value.ToString, LocalAJerk.MO_Comment, True, False)
                    End If
                    If (iChanged And &H20) <> 0 Then MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)
                    If Doc_Win(iActiveDoc).Device = 4 Then
                        If (iChanged And &H400) <> 0 Then MakeLoad_Cmd("Dt = " & LocalDType.MO_Value.ToString, LocalDType.MO_Comment, True, False)
                        If (iChanged And &H800) <> 0 Then MakeLoad_Cmd("Dj = " & LocalDJerk.MO_Value.ToString, LocalDJerk.MO_Comment, True, False)
                    End If
                    If (iChanged And &H40) <> 0 Then MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    If (iChanged And &H80) <> 0 Then MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)

                End If

            Else
                ' The dialog stays open with the Globals unchanged, so the red fields can be
                ' corrected.
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If
        Else
            ' The full 13-bit test still applies here, so a setting left invalid before the box
            ' was checked also blocks this path.
            If iValid = 8191 Then

                If (iChanged And &H1) <> 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)

            Else
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If
        End If

        ' The slew text is sent as typed, e.g. "Sl 5000". Zero or negative values pass, because
        ' no range is checked.
        strCmd = "Sl " & txtSlewVel.Text
        ' The slew command carries the free comment from txtComment.
        MakeLoad_Cmd(strCmd, txtComment.Text, True, False)

        ' Disposing closes the form after the commands have been handed to MakeLoad_Cmd.
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Selects the whole label on entry so typing replaces it; GotFocus_GF also runs for this
    ''' event.
    ''' </summary>
    Private Sub txtLabel_GotFocus(sender As Object, e As EventArgs) Handles txtLabel.GotFocus
        With txtLabel

            .SelectionStart = 0
            .SelectionLength = .Text.Length

        End With
    End Sub

    Private Sub txtLabel_LostFocus(sender As Object, e As EventArgs) Handles txtLabel.LostFocus

        ' Upper-casing changes the text and so re-runs txtLabel_TextChanged, which stores the
        ' upper-case name.
        txtLabel.Text = txtLabel.Text.ToUpper

    End Sub

    ''' <summary>
    ''' Records the control the context menu should act on. MouseDown_MD does the same for clicks,
    ''' so a control that is clicked without taking focus is still the target.
    ''' </summary>
    Private Sub GotFocus_GF(sender As Object, e As System.EventArgs) _
          Handles txtAccel.GotFocus, txtDecel.GotFocus, txtVI.GotFocus, _
          txtVM.GotFocus, nudHoldCurrent.GotFocus, nudRunCurrent.GotFocus, _
          txtComment.GotFocus, txtPgmComment.GotFocus, txtLabel.GotFocus, _
          nudDJerk.GotFocus, nudAJerk.GotFocus, txtSlewVel.GotFocus

        DObj = sender

    End Sub

    Private Sub MouseDown_MD(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
            Handles txtAccel.MouseDown, txtDecel.MouseDown, txtVI.MouseDown, _
            txtVM.MouseDown, nudHoldCurrent.MouseDown, nudRunCurrent.MouseDown, _
            txtComment.MouseDown, txtPgmComment.MouseDown, txtLabel.MouseDown, _
            nudDJerk.MouseDown, nudAJerk.MouseDown, txtSlewVel.MouseDown

        DObj = sender

    End Sub

    Private Sub txtLabel_TextChanged(sender As Object, e As EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' A non-empty label is rejected when bTestLabel fails or wFindLabel reports a Table
            ' above 0. Because Or does not short-circuit as OrElse would, wFindLabel runs even
            ' after bTestLabel fails.
            If bTestLabel(txtLabel.Text.ToUpper) = False _
              Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And &H1FFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &H1FFE
            Else
                ' The name is stored as typed. LostFocus upper-cases the text, which fires this
                ' handler again and stores the upper-case form. Each accepted edit also reloads
                ' UV_Comment from the program comment box, so it goes with the Lb command.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label is acceptable and sends no Lb; its colour is left as it was.
            iValid = iValid Or &H1
            iChanged = iChanged And &H1FFE
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(sender As Object, e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment

            .SelectionStart = 0
            .SelectionLength = .Text.Length

        End With
    End Sub
    Private Sub txtComment_GotFocus(sender As Object, e As EventArgs) Handles txtComment.GotFocus

        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    '************************************************************************************
    'If there is some sort of a comment, change the program variable to reflect it for
    'outside functions to access it.
    '************************************************************************************
    Private Sub txtPgmComment_TextChanged(sender As Object, e As System.EventArgs) Handles txtPgmComment.TextChanged

        ' Keeps PgmUV's comment current even when the comment is edited after the label.
        PgmUV.UV_Comment = txtPgmComment.Text

    End Sub
    ''' <summary>
    ''' Second handler on the same event; Set-changes-only matters only while the motion settings
    ''' are being sent.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckedChanged(sender As Object, e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If Not (ckbUseCurrentSettings.Checked) Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False
        End If
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        ' Disposing without touching the Globals discards every Local edit.
        Me.Dispose()

    End Sub


    Private Sub tstxtNumber_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp

        ' Enter copies the number into txtSlewVel, whose own handler then validates it, and closes
        ' the menu.
        If e.KeyCode = Keys.Enter Then
            txtSlewVel.Text = tstxtNumber.Text
            mnuChoices.Hide()
        End If
    End Sub
    Private Sub tstxtNumber_TextChanged(sender As Object, e As EventArgs) Handles tstxtNumber.TextChanged

        With tstxtNumber
            ' Only colours the entry; validation happens once the text reaches txtSlewVel.
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With

    End Sub

    Private Sub tscboUserVar_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp

        If e.KeyCode = Keys.Enter Then
            ' The user-variable name goes to txtSlewVel, which accepts it only if it exactly
            ' matches an entry of either list.
            txtSlewVel.Text = tscboUserVar.Text
            mnuChoices.Hide()
        End If
    End Sub
    Private Sub tscboVariable_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Same hand-off for the device variable list.
            txtSlewVel.Text = tscboVariable.Text
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tsmiCut_Click(sender As Object, e As EventArgs) Handles tsmiCut.Click
        'Copy Text to Clipboard then clear it out
        If DObj.text.length > 0 Then
            ' Cut puts the whole text, not just the selection, on the clipboard and then empties
            ' the control. An empty control is left alone, so the clipboard keeps its content.
            Clipboard.Clear()
            Clipboard.SetText(DObj.text)
            DObj.text = ""
        End If
    End Sub

    Private Sub tsmiCopy_Click(sender As Object, e As EventArgs) Handles tsmiCopy.Click
        'Copy Text to ClipBoard 
        If DObj.text.length > 0 Then
            ' Copies the whole text regardless of selection.
            Clipboard.Clear()
            Clipboard.SetText(DObj.text)
        End If
    End Sub

    Private Sub tsmiPaste_Click(sender As Object, e As EventArgs) Handles tsmiPaste.Click
        'Paste Text from Clipboard into Text area
        If Clipboard.ContainsText Then
            ' Paste replaces the entire text rather than inserting at the caret; a text box's
            ' change handler then revalidates it.
            DObj.text = Clipboard.GetText
        End If
    End Sub

    Private Sub tsmiSelectAll_Click(sender As Object, e As EventArgs) Handles tsmiSelectAll.Click
        Dim iTag As Object

        ' Returns without selecting when the control's Tag is 4, 5, 8 or 9; the comparisons are
        ' late bound on an Object.
        iTag = DObj.tag
        If (iTag = 4) OrElse (iTag = 5) OrElse (iTag = 8) OrElse (iTag = 9) Then
            Exit Sub
        End If

        DObj.selectionstart = 0                  'Next Select All Text
        DObj.selectionlength = DObj.text.length

    End Sub
End Class
