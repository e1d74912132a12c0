' Builds a move command for a motion device. The user enters a target position or distance and,
' unless current settings are kept, run and hold current, microstep resolution, acceleration,
' deceleration and velocities, each held in a local copy of a global motion variable. On load the
' locals are filled from the globals and shown in the controls. Each change handler writes its
' local copy, compares it with the global, and sets or clears one bit in iChanged; the text fields
' also set or clear a bit in iValid. The Set button requires every iValid bit, writes the locals
' back to the globals, and passes one MakeLoad_Cmd call per changed setting, then the Ma or Mr
' move.
Imports System.IO.Ports
Imports System.Math
Public Class frmMoveTo

    ''' <summary>
    ''' Working copies of the global motion settings. Edits go here and reach the globals only when
    ''' Set succeeds with current settings unchecked.
    ''' </summary>
    Private LocalAccel As New MOTION_VAR
    Private LocalAType As New MOTION_VAR
    Private LocalAJerk As New MOTION_VAR
    Private LocalDecel As New MOTION_VAR
    Private LocalDType As New MOTION_VAR
    Private LocalDJerk As New MOTION_VAR
    Private LocalVI As New MOTION_VAR
    Private LocalVM As New MOTION_VAR
    Private LocalMsel As New MOTION_VAR
    Private LocalRC As New MOTION_VAR
    Private LocalHC As New MOTION_VAR
    ''' <summary>
    ''' Holds the label name and program comment that are sent with the Lb command when a label is
    ''' entered.
    ''' </summary>
    Private PgmUV As New USER_VAR

    Private iMsel As Integer
    Private strData As String = ""
    ''' <summary>
    ''' The last text or numeric control that got focus or a mouse press. The Edit menu handlers act
    ''' on it through late binding, so it needs Text and selection members.
    ''' </summary>
    Private DObj As Object
    ''' <summary>
    ''' Pixels that each lower control moves up, and that the form shrinks, when the type and jerk
    ''' rows are hidden for devices 1 and 2.
    ''' </summary>
    Private iDelta As Integer = 86
    ''' <summary>
    ''' Validity bitmask with one bit per input: 1 label, 16 accel, 32 decel, 64 initial velocity,
    ''' 128 maximum velocity, 4096 position. 8191 is all thirteen bits set, so every input starts
    ''' valid and Set demands exactly this value.
    ''' </summary>
    Private iValid As Integer = 8191
    ''' <summary>
    ''' Changed bitmask that uses the iValid positions plus 2 run current, 4 hold current, 8
    ''' microstep, 256 and 512 accel type and jerk, 1024 and 2048 decel type and jerk. Each set bit
    ''' produces one command in btnSet_Click.
    ''' </summary>
    Private iChanged As Integer = 0

    ''' <summary>
    ''' Switches only the motion-setting inputs, so the position, label and comments stay usable and
    ''' a move can still be built with current settings.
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

    Private Sub frmMoveTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Locals start as copies of the globals, so every field opens with the present values and
        ' nothing is marked changed.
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
        ' Writing the controls fires their change handlers. For these values each handler compares
        ' a local with an equal global, so the changed bits stay clear and the text stays black.
        nudRunCurrent.Value = CDec(LocalRC.MO_Value)
        nudHoldCurrent.Value = CDec(LocalHC.MO_Value)
        txtAccel.Text = LocalAccel.MO_Value.ToString
        ' Type values count from 1 while the combo index counts from 0, so value 1 selects the
        ' first entry; cboAType_SelectedIndexChanged adds the 1 back.
        cboAType.SelectedIndex = CInt(LocalAType.MO_Value - 1)
        nudAJerk.Value = CDec(LocalAJerk.MO_Value)
        txtDecel.Text = LocalDecel.MO_Value.ToString
        cboDType.SelectedIndex = CInt(LocalDType.MO_Value - 1)
        nudDJerk.Value = CDec(LocalDJerk.MO_Value)
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(CInt(LocalMsel.MO_Value))
        ' Setting "0" runs txtPos_Dist_TextChanged, which marks the position valid and blue.
        txtPos_Dist.Text = "0"

        ' The variable list comes from the terminal window's device when WinTyp is 2, and
        ' otherwise from the active document's device. Names in this list are also accepted as a
        ' position.
        If AssistantTypes.WinTyp = 2 Then
            FillVarsT(tscboVariable, ANSI_Win(iActiveCom).Device)
        Else
            FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        End If
        FillUserVarsT(tscboUserVar)

        ' Applies the checkbox state present at load; later toggles go through
        ' ckbUseCurrentSettings_CheckStateChanged.
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

        ' The label and program comment boxes follow bPgmming for the active document.
        If bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' For devices 1 and 2 the type and jerk rows are hidden and everything below them moves up
        ' by iDelta. With iDelta 86, a control at Top 300 ends at 214.
        If Doc_Win(iActiveDoc).Device = 1 Or Doc_Win(iActiveDoc).Device = 2 Then
            Label15.Visible = False
            cboAType.Visible = False
            Label17.Visible = False
            cboDType.Visible = False
            Label14.Visible = False
            nudAJerk.Visible = False
            Label16.Visible = False
            nudDJerk.Visible = False
            Label3.Top -= iDelta
            cboMicrostepPerRev.Top -= iDelta
            Label6.Top -= iDelta
            txtVI.Top -= iDelta
            Label7.Top -= iDelta
            txtVM.Top -= iDelta
            Label10.Top -= iDelta
            txtComment.Top -= iDelta
            ckbSetChangesOnly.Top -= iDelta
            btnSet.Top -= iDelta
            btnCancel.Top -= iDelta
            Me.Height -= iDelta
        End If
    End Sub

    ''' <summary>
    ''' Disables the setting inputs while current settings are used. Their values stay in the locals
    ''' but are neither sent nor copied to the globals.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckStateChanged(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckStateChanged

        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

    End Sub

    ''' <summary>
    ''' Only the caption changes here; btnSet_Click reads rbtnAbsolute.Checked to choose Ma or Mr.
    ''' </summary>
    Private Sub rbtnAbsolute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnAbsolute.Click
        Label1.Text = "Move To:"
    End Sub

    Private Sub rbtnRelative_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnRelative.Click
        Label1.Text = "Move:"

    End Sub

    ''' <summary>
    ''' Mask 8189 is 8191 without bit 2, so an equal value clears only the run current changed bit.
    ''' Blue marks a value that differs from the global.
    ''' </summary>
    Private Sub nudRunCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRunCurrent.ValueChanged
        LocalRC.MO_Value = CLng(nudRunCurrent.Value)
        If LocalRC.MO_Value <> GlobalRC.MO_Value Then
            iChanged = iChanged Or 2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 8189
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Follows the run current pattern on bit 4; 8187 is 8191 minus 4.
    ''' </summary>
    Private Sub nudholdCurrent_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = CLng(nudHoldCurrent.Value)
        If LocalHC.MO_Value <> GlobalHC.MO_Value Then
            iChanged = iChanged Or 4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 8187
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Reads the microstep count from between the parentheses in the item text. For example, "A
    ''' (256)" has "(" at 3 and ")" at 7, so Mid takes 3 characters from position 4, giving 256.
    ''' </summary>
    Private Sub cboMicrostepPerRev_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged

        Dim i As Integer = InStr(1, cboMicrostepPerRev.Text, "(")

        ' Text without "(" leaves LocalMsel unchanged, and the comparison below then uses its
        ' previous value.
        If i > 0 Then
            LocalMsel.MO_Value = CLng(Mid(cboMicrostepPerRev.Text, i + 1, InStr(1, cboMicrostepPerRev.Text, ")") - (i + 1)))
        End If

        If LocalMsel.MO_Value <> GlobalMsel.MO_Value Then
            iChanged = iChanged Or 8
            cboMicrostepPerRev.ForeColor = Color.Blue
        Else
            ' 8183 is 8191 without bit 8.
            iChanged = iChanged And 8183
            cboMicrostepPerRev.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Bit 16 tracks both validity and change for acceleration, and 8175 clears it. A value must
    ''' pass IsNumeric and give lTextToLong greater than zero.
    ''' </summary>
    Private Sub txtAccel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccel.TextChanged
        With txtAccel
            If IsNumeric(.Text) Then
                ' CLng rounds, so "0.4" becomes 0 and is rejected, as is a number beyond the Long
                ' range. A rejected value also clears its changed bit, so it is never sent.
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 16
                    LocalAccel.MO_Value = CLng(.Text)
                    If LocalAccel.MO_Value <> GlobalAccel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 16
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And 8175
                    End If
                Else
                    iValid = iValid And 8175
                    .ForeColor = Color.Red
                    iChanged = iChanged And 8175
                End If
            Else
                iValid = iValid And 8175
                .ForeColor = Color.Red
                iChanged = iChanged And 8175
            End If
        End With
    End Sub

    ''' <summary>
    ''' Combo index 0 maps to type value 1. Bit 256 marks a change, and 7935 clears it.
    ''' </summary>
    Private Sub cboAType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAType.SelectedIndexChanged
        LocalAType.MO_Value = cboAType.SelectedIndex + 1
        If LocalAType.MO_Value <> GlobalAType.MO_Value Then
            iChanged = iChanged Or 256
            cboAType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 7935
            cboAType.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Accel jerk uses bit 512; 7679 is 8191 minus 512.
    ''' </summary>
    Private Sub nudAJerk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAJerk.ValueChanged
        LocalAJerk.MO_Value = CLng(nudAJerk.Value)
        If LocalAJerk.MO_Value <> GlobalAJerk.MO_Value Then
            iChanged = iChanged Or 512
            nudAJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 7679
            nudAJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Uses the same checks as acceleration on bit 32, cleared with 8159. Both "abc" and "0" turn
    ''' red, invalid and unchanged.
    ''' </summary>
    Private Sub txtDecel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDecel.TextChanged
        With txtDecel
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 32
                    LocalDecel.MO_Value = CLng(.Text)
                    If LocalDecel.MO_Value <> GlobalDecel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 32
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And 8159
                    End If
                Else
                    iValid = iValid And 8159
                    .ForeColor = Color.Red
                    iChanged = iChanged And 8159
                End If
            Else
                iValid = iValid And 8159
                .ForeColor = Color.Red
                iChanged = iChanged And 8159
            End If
        End With
    End Sub

    ''' <summary>
    ''' Decel type uses bit 1024, cleared with 7167, and the same index-plus-one mapping as
    ''' cboAType.
    ''' </summary>
    Private Sub cboDType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDType.SelectedIndexChanged
        LocalDType.MO_Value = cboDType.SelectedIndex + 1
        If LocalDType.MO_Value <> GlobalDType.MO_Value Then
            iChanged = iChanged Or 1024
            cboDType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 7167
            cboDType.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Decel jerk uses bit 2048, cleared with 6143.
    ''' </summary>
    Private Sub nudDJerk_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDJerk.ValueChanged
        LocalDJerk.MO_Value = CLng(nudDJerk.Value)
        If LocalDJerk.MO_Value <> GlobalDJerk.MO_Value Then
            iChanged = iChanged Or 2048
            nudDJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 6143
            nudDJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Initial velocity uses bit 64 (clear mask 8127) and is validated like acceleration.
    ''' </summary>
    Private Sub txtVI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVI.TextChanged
        With txtVI
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 64
                    LocalVI.MO_Value = CLng(.Text)
                    If LocalVI.MO_Value <> GlobalVI.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 64
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And 8127
                    End If
                Else
                    iValid = iValid And 8127
                    .ForeColor = Color.Red
                    iChanged = iChanged And 8127
                End If
            Else
                iValid = iValid And 8127
                .ForeColor = Color.Red
                iChanged = iChanged And 8127
            End If
        End With
    End Sub

    ''' <summary>
    ''' Maximum velocity uses bit 128 (clear mask 8063) and is validated like acceleration.
    ''' </summary>
    Private Sub txtVM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVM.TextChanged
        With txtVM
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 128
                    LocalVM.MO_Value = CLng(.Text)
                    If LocalVM.MO_Value <> GlobalVM.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 128
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And 8063
                    End If
                Else
                    iValid = iValid And 8063
                    .ForeColor = Color.Red
                    iChanged = iChanged And 8063
                End If
            Else
                iValid = iValid And 8063
                .ForeColor = Color.Red
                iChanged = iChanged And 8063
            End If
        End With
    End Sub

    ''' <summary>
    ''' Touches only bit 4096 of iValid. The position never sets a changed bit because the move
    ''' command goes out on every successful Set.
    ''' </summary>
    Private Sub txtPos_Dist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPos_Dist.TextChanged
        With txtPos_Dist
            ' Any numeric text passes, including zero and negative values, and so does a name
            ' listed in the variable choices. The text is sent exactly as typed.
            If IsNumeric(.Text) OrElse tscboVariable.FindStringExact(.Text) >= 0 _
              OrElse tscboUserVar.FindStringExact(.Text) >= 0 Then
                iValid = iValid Or 4096
                .ForeColor = Color.Blue
            Else
                ' 4095 keeps the twelve lower bits and drops 4096.
                iValid = iValid And 4095
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Output order is an optional Lb, then Rc, Hc, Ms, A, At, Aj, D, Dt, Dj, Vi, Vm, then the Ma
    ''' or Mr move, each through MakeLoad_Cmd. A failed validity check shows a message and leaves
    ''' the form open.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim strTemp As String

        If ckbUseCurrentSettings.Checked = False Then 'if false then set all current motion values
            ' All thirteen bits must be set, so one red field blocks the whole group of commands,
            ' including the move.
            If iValid = 8191 Then
                ' Globals are updated before the commands are built. iChanged was already computed
                ' against the old globals, so this copy does not change which commands go out.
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

                If ckbUseCurrentSettings.Checked = False Then
                    ' Without changes-only, 8190 sets every setting bit but leaves bit 1, so all
                    ' settings are sent while Lb still depends on a label. For example, an
                    ' iChanged of 16 becomes 8190, which sends Rc through Vm.
                    If ckbSetChangesOnly.Checked = False Then
                        iChanged = iChanged Or 8190
                    End If
                    If (iChanged And 1) <> 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                    If (iChanged And 2) <> 0 Then MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)
                    If (iChanged And 4) <> 0 Then MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)
                    If (iChanged And 8) <> 0 Then MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)
                    If (iChanged And 16) <> 0 Then MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)
                    ' Type and jerk commands go out only for device 4, even when their bits are
                    ' set.
                    If Doc_Win(iActiveDoc).Device = 4 Then 'can set Accel Type and Jerk
                        If (iChanged And 256) <> 0 Then MakeLoad_Cmd("At = " & LocalAType.MO_Value.ToString, LocalAType.MO_Comment, True, False)
                        If (iChanged And 512) <> 0 Then MakeLoad_Cmd("Aj = " & LocalAJerk.MO_Value.ToString, LocalAJerk.MO_Comment, True, False)
                    End If
                    If (iChanged And 32) <> 0 Then MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)
                    If Doc_Win(iActiveDoc).Device = 4 Then 'can set Decel Type and Jerk
                        If (iChanged And 1024) <> 0 Then MakeLoad_Cmd("Dt = " & LocalDType.MO_Value.ToString, LocalDType.MO_Comment, True, False)
                        If (iChanged And 2048) <> 0 Then MakeLoad_Cmd("Dj = " & LocalDJerk.MO_Value.ToString, LocalDJerk.MO_Comment, True, False)
                    End If
                    If (iChanged And 64) <> 0 Then MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    If (iChanged And 128) <> 0 Then MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)
                End If
            Else
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If
        Else
            ' No settings are sent or copied to the globals in this branch, but the same full
            ' iValid check applies before the label and move.
            If iValid = 8191 Then
                If (iChanged And 1) <> 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            Else
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If
        End If

        ' The position text is appended as typed, so choosing a variable name gives "Ma " followed
        ' by that name. txtComment travels with the move.
        If rbtnAbsolute.Checked = True Then
            strTemp = "Ma "
        Else
            strTemp = "Mr "
        End If

        strTemp &= txtPos_Dist.Text
        MakeLoad_Cmd(strTemp, txtComment.Text, True, False)
        ' Disposing closes the dialog; Cancel does the same without sending anything.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Selects the whole label so that typing replaces it.
    ''' </summary>
    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    ''' <summary>
    ''' Uppercasing raises TextChanged again when the case changed, so the label is rechecked and
    ''' PgmUV.UV_Name is stored in upper case.
    ''' </summary>
    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    'used by menu
    Private Sub GotFocus_GF(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus, txtPgmComment.GotFocus, txtComment.GotFocus, txtVI.GotFocus, txtVM.GotFocus, txtAccel.GotFocus, txtDecel.GotFocus, txtPos_Dist.GotFocus, nudRunCurrent.GotFocus, nudHoldCurrent.GotFocus, nudAJerk.GotFocus, nudDJerk.GotFocus
        ' Remembers the target for the Edit menu. For txtLabel this runs alongside
        ' txtLabel_GotFocus.
        DObj = sender
    End Sub
    Private Sub MouseDown_MD(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLabel.MouseDown, txtPgmComment.MouseDown, txtComment.MouseDown, txtVI.MouseDown, txtVM.MouseDown, txtAccel.MouseDown, txtDecel.MouseDown, txtPos_Dist.MouseDown, nudRunCurrent.MouseDown, nudHoldCurrent.MouseDown, nudAJerk.MouseDown, nudDJerk.MouseDown
        ' A mouse press on any of the same controls updates the target as well.
        DObj = sender
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        With txtLabel
            Dim strLabel As String

            If .Text.Length > 0 Then 'see if there is a label name or number
                'see if you can make a label name from string entered
                'can't have spaces in it or start with leading numbers else considered line #
                strLabel = .Text.ToUpper
                ' The label is rejected when it fails bTestLabel or when wFindLabel reports it in
                ' a table (Table > 0), so an existing label cannot be reused.
                If bTestLabel(.Text.ToUpper) = False Or wFindLabel(strLabel, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                    iValid = iValid And 8190

                    .ForeColor = Color.Red
                    iChanged = iChanged And 8190
                Else
                    PgmUV.UV_Name = .Text
                    ' Takes the program comment from its box, so it goes with the Lb command.
                    PgmUV.UV_Comment = txtPgmComment.Text
                    PgmUV.UV_Value = "0"
                    iValid = iValid Or 1
                    .ForeColor = Color.Blue
                    iChanged = iChanged Or 1
                End If
            Else
                ' An empty label counts as valid and clears bit 1, so no Lb command is sent.
                iValid = iValid Or 1
                iChanged = iChanged And 8190
            End If
        End With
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

    ''' <summary>
    ''' Keeps the Lb comment current when the comment is edited after the label.
    ''' </summary>
    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    ''' <summary>
    ''' Changes-only has no effect when no settings are sent, so it is disabled while current
    ''' settings are used.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If ckbUseCurrentSettings.Checked = False Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enter copies the picker text into the position box, whose TextChanged handler then validates
    ''' it, and closes the menu.
    ''' </summary>
    Private Sub tstxtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtPos_Dist.Text = tstxtNumber.Text
            mnuChoices.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Only colors the entry. A non-numeric value can still be passed on with Enter and is then
    ''' judged by txtPos_Dist_TextChanged.
    ''' </summary>
    Private Sub tstxtNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstxtNumber.TextChanged

        With tstxtNumber
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' A user variable name passes the position check when it matches an item in this list exactly.
    ''' </summary>
    Private Sub tscboUserVar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtPos_Dist.Text = tscboUserVar.Text
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtPos_Dist.Text = tscboVariable.Text
            mnuChoices.Hide()
        End If
    End Sub

    'edit
    Private Sub tsmiCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCut.Click
        ' Cut copies the text to the clipboard, then empties the control, which raises that
        ' control's own TextChanged validation.
        If DObj.text.length > 0 Then
            Clipboard.Clear()
            Clipboard.SetText(DObj.text)
            DObj.text = ""

        End If
    End Sub
    Private Sub tsmiCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCopy.Click
        If DObj.text.length > 0 Then
            Clipboard.Clear()
            Clipboard.SetText(DObj.text)
        End If
    End Sub

    ''' <summary>
    ''' Paste replaces the whole text rather than inserting at the caret, and the target's
    ''' TextChanged handler then validates it.
    ''' </summary>
    Private Sub tsmiPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiPaste.Click
        If Clipboard.ContainsText = True Then
            DObj.text = Clipboard.GetText
        End If
    End Sub

    Private Sub tsmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSelectAll.Click
        ' Controls tagged 4, 5, 8 or 9 return without changing the selection.
        Select Case DObj.tag
            Case 4, 5, 8, 9 'nud with up/down
                Exit Sub
        End Select

        DObj.selectionstart = 0
        DObj.selectionlength = DObj.text.length
    End Sub
End Class
