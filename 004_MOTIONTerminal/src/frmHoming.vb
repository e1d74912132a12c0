''' <summary>
''' Builds a homing command for the active document, optionally preceded by a label and by
''' motion-parameter assignments. On load each Local MOTION_VAR is seeded from its Global
''' counterpart and shown in the controls. Each control's change handler writes its value back to
''' the local and keeps two bit masks: iValid for fields that parse, and iChanged for fields that
''' differ from the global (shown blue); invalid fields are shown red. btnSet_Click proceeds only
''' when every iValid bit is set. It then copies locals to globals, emits one command per changed
''' field through MakeLoad_Cmd, and finally emits the HM or HI homing command before disposing the
''' form. With Use Current Settings checked the parameter inputs are disabled, and only the label
''' and homing commands are emitted.
''' </summary>
Public Class frmHoming
    ' Local Variables Which Equal Global Variables unless User Does Not
    ' Want to Use Current Settings.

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
    ''' Holds the name and comment for the optional "Lb" command; it is filled by
    ''' txtLabel_TextChanged and txtPgmComment_TextChanged.
    ''' </summary>
    Dim PgmUV As USER_VAR

    Dim iMsel As Integer
    Dim strData As String = ""
    Dim DObj As Object
    ''' <summary>
    ''' Distance the controls below the type and jerk rows move up, and the amount the form shrinks,
    ''' when those rows are hidden.
    ''' </summary>
    Dim iDelta As Integer = 86
    ''' <summary>
    ''' One bit per field: 8191 is &amp;H1FFF, bits 1 through 4096, so every field starts valid. The
    ''' label (1), accel (16), decel (32), VI (64) and VM (128) handlers clear their bit on bad
    ''' input, and btnSet_Click requires the full 8191.
    ''' </summary>
    Dim iValid As Integer = 8191
    ''' <summary>
    ''' Bits: 1 label, 2 run current, 4 hold current, 8 microstep, 16 accel, 32 decel, 64 VI, 128
    ''' VM, 256 accel type, 512 accel jerk, 1024 decel type, 2048 decel jerk. Each set bit produces
    ''' one command in btnSet_Click.
    ''' </summary>
    Dim iChanged As Integer = 0

    ''' <summary>
    ''' Switches every motion-parameter input together; the label, comment and homing controls are
    ''' left alone so they stay usable under Use Current Settings.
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
    Private Sub frmHoming_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Seeding the locals first means the change handlers' local-versus-global comparisons
        ' start out equal.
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


        ' Assigning control values here may fire their change handlers; because each local still
        ' equals its global, those handlers leave the controls black and their iChanged bits
        ' clear.
        nudRunCurrent.Value = LocalRC.MO_Value
        nudHoldCurrent.Value = LocalHC.MO_Value
        txtAccel.Text = LocalAccel.MO_Value.ToString
        ' Type values are 1-based while combo indexes are 0-based. A stored type of 2 selects
        ' index 1, and cboAType_SelectedIndexChanged adds the 1 back.
        cboAType.SelectedIndex = CInt(LocalAType.MO_Value - 1)
        nudAJerk.Value = LocalAJerk.MO_Value
        txtDecel.Text = LocalDecel.MO_Value.ToString
        cboDType.SelectedIndex = CInt(LocalDType.MO_Value - 1)
        nudDJerk.Value = LocalDJerk.MO_Value
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        ' The index comes from the numeric value through iGetMselIndex; the reverse path in
        ' cboMicrostepPerRev_SelectedIndexChanged parses the number back out of the item text.
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(CInt(LocalMsel.MO_Value))

        ' Index 0 is the default, which btnSet_Click turns into "HM 1".
        cboHoming.SelectedIndex = 0

        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

        ' The label and program-comment boxes can be edited only when bPgmming is true for the
        ' active document; otherwise no label can be typed, so no "Lb" command can be produced.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' For any device other than 4, the type and jerk rows are hidden and the rows below are
        ' shifted up by iDelta. btnSet_Click likewise skips the At, Aj, Dt and Dj commands for
        ' such devices.
        If Doc_Win(iActiveDoc).Device <> 4 Then

            Me.Label15.Visible = False
            Me.cboAType.Visible = False
            Me.Label17.Visible = False
            Me.cboDType.Visible = False


            Me.Label14.Visible = False
            Me.nudAJerk.Visible = False
            Me.Label16.Visible = False
            Me.nudDJerk.Visible = False

            With Me
                .Label3.Top -= iDelta
                .cboMicrostepPerRev.Top -= iDelta
                .Label6.Top -= iDelta
                .txtVI.Top -= iDelta
                .Label7.Top -= iDelta
                .txtVM.Top -= iDelta
                .Label10.Top -= iDelta
                .txtComment.Top -= iDelta
                .ckbSetChangesOnly.Top -= iDelta
                .btnSet.Top -= iDelta
                .btnCancel.Top -= iDelta

                ' Shrinking the form by the same iDelta removes the empty band left by the hidden
                ' rows.
                .Height -= iDelta

            End With

        End If

    End Sub
    ''' <summary>
    ''' While checked, the parameter inputs are locked; the separate CheckedChanged handler near the
    ''' end of the class handles ckbSetChangesOnly.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckStateChanged

        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then

            EnableControls(False)


        Else

            EnableControls(True)

        End If

    End Sub

    ''' <summary>
    ''' All value handlers follow the same pattern: store the control value in the local, compare it
    ''' with the global, then set or clear the field's own iChanged bit. The control turns blue when
    ''' the values differ and black when they match.
    ''' </summary>
    Private Sub nudRunCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRunCurrent.ValueChanged

        LocalRC.MO_Value = nudRunCurrent.Value
        ' For example, moving run current from a global 50 to 60 sets bit 2; moving it back to 50
        ' clears the bit again, so only real differences are sent.
        If LocalRC.MO_Value <> GlobalRC.MO_Value Then
            iChanged = iChanged Or 2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 2
            nudRunCurrent.ForeColor = Color.Black
        End If

    End Sub

    Private Sub nudholdCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = nudHoldCurrent.Value
        If LocalHC.MO_Value <> GlobalHC.MO_Value Then
            iChanged = iChanged Or 4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 4
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged

        Dim i As Integer
        ' The value is the text between the parentheses. For "Foo (256)", "(" is at position 5 and
        ' ")" at 9, so Mid starts at 6 with length 9 - 6 = 3, giving "256".
        i = InStr(1, cboMicrostepPerRev.Text, "(")
        ' Item text without "(" leaves LocalMsel at its previous value, so the comparison below
        ' uses that value.
        If i > 0 Then
            LocalMsel.MO_Value = Mid$(cboMicrostepPerRev.Text, i + 1, InStr(1, cboMicrostepPerRev.Text, ")") - (i + 1))
        End If

        If LocalMsel.MO_Value <> GlobalMsel.MO_Value Then
            iChanged = iChanged Or 8
            cboMicrostepPerRev.ForeColor = Color.Blue

        Else
            iChanged = iChanged And Not &H8
            cboMicrostepPerRev.ForeColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Text is accepted only when IsNumeric passes and lTextToLong gives more than zero, so "0" or
    ''' "-5" is rejected even though numeric.
    ''' </summary>
    Private Sub txtAccel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccel.TextChanged
        With txtAccel

            If IsNumeric(.Text) Then

                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 16
                    ' Only accepted text reaches the local. On rejected text the local keeps its
                    ' last accepted value, but the cleared iValid bit stops btnSet_Click from
                    ' using it.
                    LocalAccel.MO_Value = .Text

                    If LocalAccel.MO_Value <> GlobalAccel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 16

                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And Not 16

                    End If
                Else

                    ' A rejected entry clears both its valid bit and its changed bit and turns
                    ' red, so it can neither pass validation nor be sent.
                    iValid = iValid And Not 16
                    .ForeColor = Color.Red
                    iChanged = iChanged And Not 16

                End If
            Else

                iValid = iValid And Not 16
                .ForeColor = Color.Red
                iChanged = iChanged And Not 16

            End If

        End With

    End Sub


    Private Sub cboAType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAType.SelectedIndexChanged
        ' Adding 1 turns the 0-based combo index back into the 1-based type value written at load.
        LocalAType.MO_Value = cboAType.SelectedIndex + 1
        If LocalAType.MO_Value <> GlobalAType.MO_Value Then
            iChanged = iChanged Or 256
            cboAType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 256
            cboAType.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudAJerk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAJerk.ValueChanged
        LocalAJerk.MO_Value = nudAJerk.Value
        If LocalAJerk.MO_Value <> GlobalAJerk.MO_Value Then
            iChanged = iChanged Or 512
            nudAJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 512
            nudAJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same acceptance rules as txtAccel_TextChanged, using bit 32 for deceleration.
    ''' </summary>
    Private Sub txtDecel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecel.TextChanged
        With txtDecel
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 32
                    LocalDecel.MO_Value = .Text
                    If LocalDecel.MO_Value <> GlobalDecel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 32
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And Not 32
                    End If
                Else
                    iValid = iValid And Not 32
                    .ForeColor = Color.Red
                    iChanged = iChanged And Not 32
                End If
            Else
                iValid = iValid And Not 32
                .ForeColor = Color.Red
                iChanged = iChanged And Not 32
            End If
        End With
    End Sub

    Private Sub cboDType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDType.SelectedIndexChanged
        LocalDType.MO_Value = cboDType.SelectedIndex + 1
        If LocalDType.MO_Value <> GlobalDType.MO_Value Then
            iChanged = iChanged Or 1024
            cboDType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 1024
            cboDType.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudDJerk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDJerk.ValueChanged
        LocalDJerk.MO_Value = nudDJerk.Value
        If LocalDJerk.MO_Value <> GlobalDJerk.MO_Value Then
            iChanged = iChanged Or 2048
            nudDJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And Not 2048
            nudDJerk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same acceptance rules as txtAccel_TextChanged, using bit 64.
    ''' </summary>
    Private Sub txtVI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI.TextChanged
        With txtVI
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 64
                    LocalVI.MO_Value = .Text
                    If LocalVI.MO_Value <> GlobalVI.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 64
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And Not 64
                    End If
                Else
                    iValid = iValid And Not 64
                    .ForeColor = Color.Red
                    iChanged = iChanged And Not 64
                End If
            Else
                iValid = iValid And Not 64
                .ForeColor = Color.Red
                iChanged = iChanged And Not 64
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same acceptance rules as txtAccel_TextChanged, using bit 128.
    ''' </summary>
    Private Sub txtVM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM.TextChanged

        With txtVM
            If IsNumeric(.Text) Then
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 128
                    LocalVM.MO_Value = .Text
                    If LocalVM.MO_Value <> GlobalVM.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 128
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And Not 128
                    End If
                Else
                    iValid = iValid And Not 128
                    .ForeColor = Color.Red
                    iChanged = iChanged And Not 128
                End If
            Else
                iValid = iValid And Not 128
                .ForeColor = Color.Red
                iChanged = iChanged And Not 128
            End If
        End With

    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        Dim strBuffer As String

        If Not ckbUseCurrentSettings.Checked Then
            ' Every one of the 13 valid bits must be set; a single red field stops the whole
            ' operation.
            If iValid = 8191 Then
                ' Locals are committed to the globals only after validation passes, so the next
                ' dialog opens with these values.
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

                If Not ckbUseCurrentSettings.Checked Then
                    ' Unless Set Changes Only is checked, bits 2 through 4096 (&H1FFE) are forced
                    ' on so every parameter is re-sent. The label bit 1 is excluded because "Lb"
                    ' is sent only when a valid label was entered.
                    If Not ckbSetChangesOnly.Checked Then
                        iChanged = iChanged Or &H1FFE
                    End If

                    ' Commands are emitted in a fixed order: label, Rc, Hc, Ms, A, then At/Aj, D,
                    ' then Dt/Dj, Vi, Vm, and the homing command last.
                    If ((iChanged And &H1) <> 0) Then
                        MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                    End If
                    If ((iChanged And &H2) <> 0) Then
                        MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)
                    End If
                    If ((iChanged And &H4) <> 0) Then
                        MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)
                    End If
                    If ((iChanged And &H8) <> 0) Then
                        MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)
                    End If
                    If ((iChanged And &H10) <> 0) Then
                        MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)
                    End If

                    ' Type and jerk bits may be set by &H1FFE for any device, but their commands
                    ' are emitted only for device 4.
                    If Doc_Win(iActiveDoc).Device = 4 Then

                        If ((iChanged And &H100) <> 0) Then
                            MakeLoad_Cmd("At = " & LocalAType.MO_Value.ToString, LocalAType.MO_Comment, True, False)
                        End If
                        If ((iChanged And &H200) <> 0) Then
                            MakeLoad_Cmd("Aj = " & LocalAJerk.MO_Value.ToString, LocalAJerk.MO_Comment, True, False)
                        End If
                    End If


                    If ((iChanged And &H20) <> 0) Then
                        MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)
                    End If

                    If Doc_Win(iActiveDoc).Device = 4 Then
                        If ((iChanged And &H400) <> 0) Then
                            MakeLoad_Cmd("Dt = " & LocalDType.MO_Value.ToString, LocalDType.MO_Comment, True, False)
                        End If
                        If ((iChanged And &H800) <> 0) Then
                            MakeLoad_Cmd("Dj = " & LocalDJerk.MO_Value.ToString, LocalDJerk.MO_Comment, True, False)
                        End If
                    End If

                    If ((iChanged And &H40) <> 0) Then
                        MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    End If
                    If ((iChanged And &H80) <> 0) Then
                        MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)
                    End If
                End If
            Else
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If
        Else
            ' Parameter values are neither sent nor copied to the globals in this branch. iValid
            ' must still be complete, though, so a bad value typed before checking the box blocks
            ' Set.
            If iValid = 8191 Then
                If ((iChanged And &H1) <> 0) Then
                    MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                End If
            Else
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
                Exit Sub
            End If

        End If

        ' Indexes 0 to 3 give "HM 1" to "HM 4". Index 4 and above give "HI" with index minus 3, so
        ' index 5 gives "HI 2".
        If cboHoming.SelectedIndex < 4 Then
            strBuffer = "HM " & Format(cboHoming.SelectedIndex + 1, "")
        Else
            strBuffer = "HI " & Format(cboHoming.SelectedIndex - 4 + 1, "")
        End If

        ' The homing command carries the txtComment text. The invalid-input paths exit before this
        ' point, so the form stays open for correction.
        MakeLoad_Cmd(strBuffer, txtComment.Text, True, False)
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Selecting all of the text on focus lets typing replace the whole label.
    ''' </summary>
    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus

        ' Uppercasing fires txtLabel_TextChanged again, which stores the uppercase name in PgmUV.
        txtLabel.Text = txtLabel.Text.ToUpper

    End Sub
    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' A non-empty label is rejected when bTestLabel fails, or when wFindLabel reports a
            ' Table above zero for the uppercase name.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or (wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0) Then

                iValid = iValid And Not 1
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And Not 1
            Else
                ' The label value is fixed at "0". The comment captured here is kept current
                ' afterwards by txtPgmComment_TextChanged.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label counts as valid but clears bit 1, so no "Lb" command is emitted.
            iValid = iValid Or 1
            iChanged = iChanged And Not 1
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged

        ' Keeps the label comment in step whether it is typed before or after the label.
        PgmUV.UV_Comment = txtPgmComment.Text

    End Sub


    ''' <summary>
    ''' Set Changes Only matters only when parameters are sent, so it is disabled while Use Current
    ''' Settings is checked.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If Not ckbUseCurrentSettings.Checked Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here skips both the copy from locals to globals and every command, so the
        ' globals keep their previous values.
        Me.Dispose()
    End Sub
End Class
