''' <summary>
''' A dialog that edits twelve global motion variables (currents, microstep selection, step angle,
''' accel and decel with their types and jerks, start and max velocity) and turns the edits into
''' load commands. Load copies each global into a local working copy and fills the controls from it.
''' Each control's change handler writes the local copy, sets or clears that variable's bit in
''' iValid and iChanged, and colours the control: blue when it differs from the global, black when
''' it matches, red when invalid. Set refuses to act unless all twelve valid bits are on. It then
''' copies the locals back to the globals, issues a MakeLoad_Cmd for each flagged variable and
''' closes the form.
''' </summary>
Public Class frmGlobalMotionVars
    ''' <summary>
    ''' Working copies of the globals; handlers change only these, so the globals stay as they were
    ''' until Set copies the locals back, and Cancel leaves them untouched.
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
    Dim LocalSA As New MOTION_VAR
    Dim iMsel As Integer
    ''' <summary>
    ''' Vertical gaps between label rows, measured in Load and used to pull rows up over the hidden
    ''' step-angle, type and jerk rows.
    ''' </summary>
    Dim iDelta1 As Integer, iDelta2 As Integer, iDelta3 As Integer

    ' Bit Position     MVar
    ' 0                RC
    ' 1                HC
    ' 2                Msel
    ' 3                A
    ' 4                D
    ' 5                Vi
    ' 6                Vm
    ' 7                Aj
    ' 8                At
    ' 9                Dj
    ' 10               Dt
    ' 11               Sa  New for Idc23
    Dim iValid As Integer = 4095
    ''' <summary>
    ''' Uses the same bit layout as iValid. A bit is set while that variable's local value differs
    ''' from its global value, and Set uses the bits to choose which load commands to send. Only
    ''' bits 3, 4, 5, 6 and 11 of iValid are ever cleared, because only the four text fields and the
    ''' step angle can hold bad input.
    ''' </summary>
    Dim iChanged As Integer = 0

    Private Sub frmGlobalMotionVars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load the form controls with the Global Variables
        ' Start with the local memory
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
        Fill_M1_with_M2(LocalSA, GlobalSA)

        ' Load the form comtrols
        ' Current Controls
        nudRunCurrent.Value = LocalRC.MO_Value
        txtRC_Comment.Text = LocalRC.MO_Comment

        nudHoldCurrent.Value = LocalHC.MO_Value
        txtHC_Comment.Text = LocalHC.MO_Comment

        ' Accel Group
        txtAccel.Text = LocalAccel.MO_Value.ToString
        txtAccel_Comment.Text = LocalAccel.MO_Comment

        ' Types are stored from 1 while combo indexes start at 0, so a stored type of 1 selects
        ' the first entry, and the type handler adds 1 back.
        cboAType.SelectedIndex = LocalAType.MO_Value - 1
        txtAType_Comment.Text = LocalAType.MO_Comment

        nudAJerk.Value = LocalAJerk.MO_Value
        txtAJerk_Comment.Text = LocalAJerk.MO_Comment

        ' Decel Grpup
        txtDecel.Text = LocalDecel.MO_Value.ToString
        txtDecel_Comment.Text = LocalDecel.MO_Comment

        cboDType.SelectedIndex = LocalDType.MO_Value - 1
        txtDType_Comment.Text = LocalDType.MO_Comment

        nudDJerk.Value = LocalDJerk.MO_Value
        txtDJerk_Comment.Text = LocalDJerk.MO_Comment

        ' StartVal Group
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVI_Comment.Text = LocalVI.MO_Comment

        ' StopVal Group
        txtVM.Text = LocalVM.MO_Value.ToString
        txtVM_Comment.Text = LocalVM.MO_Comment

        ' MicroSteps
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(LocalMsel.MO_Value)
        txtMSEL_Comment.Text = LocalMsel.MO_Comment

        ' Step Angle - New for Idc23
        txtSA.Text = (LocalSA.MO_Value / 1000.0).ToString
        txtSA_Comment.Text = LocalSA.MO_Comment

        ' Only device 4 or S-curve documents show the type and jerk rows, and only device 4 shows
        ' the step-angle row; every other case compacts the form.
        If Doc_Win(iActiveDoc).Device <> 4 And Doc_Win(iActiveDoc).SCurves = False Then
            ' Delta1 is the difference between microsteps and step angle
            iDelta1 = lblMS.Top - lblSA.Top
            ' Delta2 is the difference between accel and decel labels
            iDelta2 = lblD.Top - lblA.Top
            ' Delta3 is the difference between accel type and Vstart
            iDelta3 = lblVI.Top - lblAT.Top

            ' We need to make room on the form to display all the variables
            ' from Accel through Vmax when we are not working with a
            ' camming or idc23
            lblSA.Visible = False
            txtSA.Visible = False
            txtSA_Comment.Visible = False
            lblAT.Visible = False
            cboAType.Visible = False
            txtAType_Comment.Visible = False
            lblDT.Visible = False
            nudAJerk.Visible = False
            txtAJerk_Comment.Visible = False
            lblAJ.Visible = False
            cboDType.Visible = False
            txtDType_Comment.Visible = False
            lblDJ.Visible = False
            nudDJerk.Visible = False
            txtDJerk_Comment.Visible = False

            ' Move up the MS group
            lblMS.Top -= iDelta1
            cboMicrostepPerRev.Top -= iDelta1
            txtMSEL_Comment.Top -= iDelta1

            lblA.Top -= iDelta1
            txtAccel.Top -= iDelta1
            txtAccel_Comment.Top -= iDelta1

            lblD.Top -= iDelta2
            txtDecel.Top -= iDelta2
            txtDecel_Comment.Top -= iDelta2

            lblVI.Top -= iDelta3
            txtVI.Top -= iDelta3
            txtVI_Comment.Top -= iDelta3

            lblVM.Top -= iDelta3
            txtVM.Top -= iDelta3
            txtVM_Comment.Top -= iDelta3

            ckbSetChangesOnly.Top -= iDelta3
            btnSet.Top -= iDelta3
            btnCancel.Top -= iDelta3

            ' The form shrinks by the same amount as the bottom rows and buttons moved, so no
            ' empty band is left below them.
            Me.Height -= iDelta3
        ElseIf Doc_Win(iActiveDoc).Device <> 4 Then
            ' Hide Idc23 Vars
            lblSA.Visible = False
            txtSA.Visible = False
            txtSA_Comment.Visible = False
        End If
    End Sub

    ' Send the Load Commands and comments
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Set the Global Variables
        ' Do not let more than one change to the Global Variables happen
        ' Through this form
        If CTLe(iActiveDoc).Visible = False Then
            ' The form stays open, so the user can press Set again once the document is shown.
            MDMsgBox("Document not visible", MsgBoxStyle.Information, "Set Global Motion Variables", False, "")
            Exit Sub
        End If

        ' Check for valid values in all cells
        If iValid = 4095 Then
            ' All values entered are valid
            ' Copy the Local values into the Global memory
            Fill_M1_with_M2(GlobalAccel, LocalAccel)
            ' Together with the accel copy above, this copies every local into its global whether
            ' or not its change bit is set; unchanged values are simply copied over themselves.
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

            Fill_M1_with_M2(GlobalSA, LocalSA)

            ' With the box cleared, every bit is forced on so every command below is generated,
            ' except type and jerk, which stay gated on device and S-curves.
            If ckbSetChangesOnly.Checked = False Then
                iChanged = 4095
            End If

            ' Create the commands to be downloaded
            ' If the bit is high then send load command
            If (iChanged And 1) <> 0 Then
                ' Commands are produced in a fixed order: Rc, Hc, Sa, Ms, A, At, Aj, D, Dt, Dj,
                ' Vi, Vm. Each one carries the variable's comment alongside it.
                MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, LocalRC.MO_Comment, True, False)
            End If
            If (iChanged And 2) <> 0 Then
                MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, LocalHC.MO_Comment, True, False)
            End If
            ' The stored thousandths are turned back to degrees with at most two decimals, so 1800
            ' is written as "Sa = 1.8" and 900 as "Sa = 0.9".
            If (iChanged And 2048) <> 0 Then ' ste angle
                MakeLoad_Cmd("Sa = " & Format(LocalSA.MO_Value / 1000.0, "0.##"), LocalSA.MO_Comment, True, False)
            End If

            If (iChanged And 4) <> 0 Then
                MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, LocalMsel.MO_Comment, True, False)
            End If

            If (iChanged And 8) <> 0 Then
                MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, LocalAccel.MO_Comment, True, False)
            End If
            ' Type and jerk commands are written only where those fields are shown: device 4 or S-curves.
            If Doc_Win(iActiveDoc).Device = 4 Or Doc_Win(iActiveDoc).SCurves = True Then
                If (iChanged And 256) <> 0 Then
                    MakeLoad_Cmd("At = " & LocalAType.MO_Value.ToString, LocalAType.MO_Comment, True, False)
                End If
                If (iChanged And 128) <> 0 Then
                    MakeLoad_Cmd("Aj = " & LocalAJerk.MO_Value.ToString, LocalAJerk.MO_Comment, True, False)
                End If
            End If

            If (iChanged And 16) <> 0 Then
                MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, LocalDecel.MO_Comment, True, False)
            End If
            If Doc_Win(iActiveDoc).Device = 4 Or Doc_Win(iActiveDoc).SCurves = True Then
                If (iChanged And 1024) <> 0 Then
                    MakeLoad_Cmd("Dt = " & LocalDType.MO_Value.ToString, LocalDType.MO_Comment, True, False)
                End If
                If (iChanged And 512) <> 0 Then
                    MakeLoad_Cmd("Dj = " & LocalDJerk.MO_Value.ToString, LocalDJerk.MO_Comment, True, False)
                End If
            End If

            If (iChanged And 32) <> 0 Then
                MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, LocalVI.MO_Comment, True, False)
            End If
            If (iChanged And 64) <> 0 Then
                MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, LocalVM.MO_Comment, True, False)
            End If
            ' The form closes only after the globals are updated and the commands are made.
            Dispose()
        Else ' Invalid data still present on the form
            ' The form stays open so the red fields can be corrected.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global Motion Variables", False, "")

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' For example, with GlobalRC at 50, moving to 60 sets bit 0 and turns the control blue, and
    ''' moving back to 50 clears the bit and turns it black again.
    ''' </summary>
    Private Sub nudRunCurrent_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudRunCurrent.ValueChanged
        ' nudRunCurrent Control functions and events
        ' Set the change indicator and load the new value as needed
        LocalRC.MO_Value = nudRunCurrent.Value
        If LocalRC.MO_Value <> GlobalRC.MO_Value Then
            iChanged = iChanged Or 1
            nudRunCurrent.ForeColor = Color.Blue
        Else
            ' 4094 is all twelve bits except bit 0, so only the run-current flag is cleared.
            iChanged = iChanged And 4094
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        ' nudHoldCurrent Control functions and events
        ' Set the change indicator and load the new value as needed
        LocalHC.MO_Value = nudHoldCurrent.Value
        If LocalHC.MO_Value <> GlobalHC.MO_Value Then
            iChanged = iChanged Or 2
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            ' 4093 clears bit 1 only.
            iChanged = iChanged And 4093
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        ' Get the value in parentheses
        Dim iLoc = InStr(1, cboMicrostepPerRev.SelectedItem.ToString, "(")
        ' Items without "(" are ignored. Otherwise the text between "(" and the first ")" becomes
        ' the value: for an item "X (256)", "(" is at position 3 and ")" at 7, so Mid takes 3
        ' characters from position 4, giving "256". An item with "(" must also contain ")", or the
        ' length passed to Mid is negative.
        If iLoc > 0 Then
            ' We found the "(", so get the MS value in parentheses
            LocalMsel.MO_Value = Mid(cboMicrostepPerRev.SelectedItem.ToString, iLoc + 1, InStr(1, cboMicrostepPerRev.SelectedItem.ToString, ")") - (iLoc + 1))

            ' Check for changes between local and global values
            If LocalMsel.MO_Value <> GlobalMsel.MO_Value Then
                iChanged = iChanged Or 4
                cboMicrostepPerRev.ForeColor = Color.Blue
            Else
                ' 4091 clears bit 2 only.
                iChanged = iChanged And 4091
                cboMicrostepPerRev.ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub txtRC_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRC_Comment.TextChanged
        ' Comment handlers never touch iChanged, so editing only a comment sends nothing while
        ' Set-changes-only is checked.
        LocalRC.MO_Comment = txtRC_Comment.Text
    End Sub

    Private Sub txtHC_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHC_Comment.TextChanged
        LocalHC.MO_Comment = txtHC_Comment.Text
    End Sub

    Private Sub txtMsel_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMSEL_Comment.TextChanged
        LocalMsel.MO_Comment = txtMSEL_Comment.Text
    End Sub

    Private Sub txtAccel_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAccel_Comment.TextChanged
        LocalAccel.MO_Comment = txtAccel_Comment.Text
    End Sub

    Private Sub txtDecel_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDecel_Comment.TextChanged
        LocalDecel.MO_Comment = txtDecel_Comment.Text
    End Sub

    Private Sub txtVI_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVI_Comment.TextChanged
        LocalVI.MO_Comment = txtVI_Comment.Text
    End Sub

    Private Sub txtVM_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVM_Comment.TextChanged
        LocalVM.MO_Comment = txtVM_Comment.Text
    End Sub

    ' Idc23
    Private Sub txtSA_Comment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSA_Comment.TextChanged
        LocalSA.MO_Comment = txtSA_Comment.Text
    End Sub

    ' Variables with Numeric Values
    Private Sub txtAccel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAccel.TextChanged
        ' Text must be numeric and lTextToLong must give a value above zero. Failing text clears
        ' bit 3 of iValid and turns red, while LocalAccel keeps its last good value and the change
        ' bit is left as it was; Set stays blocked until the text is fixed.
        With txtAccel
            If IsNumeric(.Text) Then
                ' the Numeric values must be positive integers
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 8
                    LocalAccel.MO_Value = .Text
                    If LocalAccel.MO_Value <> GlobalAccel.MO_Value Then
                        iChanged = iChanged Or 8
                        .ForeColor = Color.Blue
                    Else
                        ' 4087 clears bit 3 only.
                        iChanged = iChanged And 4087
                        .ForeColor = Color.Black
                    End If
                Else
                    iValid = iValid And 4087
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 4087
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub cboAType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAType.SelectedIndexChanged
        ' Converts the 0-based list position back to the 1-based stored type.
        LocalAType.MO_Value = cboAType.SelectedIndex + 1L
        ' Check for changes between local and global values
        If LocalAType.MO_Value <> GlobalAType.MO_Value Then
            iChanged = iChanged Or 256
            cboAType.ForeColor = Color.Blue
        Else
            ' 3839 clears bit 8 only.
            iChanged = iChanged And 3839
            cboAType.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudAJerk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAJerk.ValueChanged
        ' The jerk control cannot hold malformed text, so this handler has no validity bit to
        ' maintain.
        LocalAJerk.MO_Value = nudAJerk.Value
        If LocalAJerk.MO_Value <> GlobalAJerk.MO_Value Then
            iChanged = iChanged Or 128
            nudAJerk.ForeColor = Color.Blue
        Else
            ' 3967 clears bit 7 only.
            iChanged = iChanged And 3967
            nudAJerk.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtDecel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDecel.TextChanged
        ' Same checks as accel, using bit 4 (16) for both validity and change; 4079 clears just
        ' that bit.
        With txtDecel
            If IsNumeric(.Text) Then
                ' the Numeric values must be positive integers
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 16
                    LocalDecel.MO_Value = .Text
                    If LocalDecel.MO_Value <> GlobalDecel.MO_Value Then
                        iChanged = iChanged Or 16
                        .ForeColor = Color.Blue
                    Else
                        iChanged = iChanged And 4079
                        .ForeColor = Color.Black
                    End If
                Else
                    iValid = iValid And 4079
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 4079
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the accel-type handler, using bit 10 (1024); 3071 clears it.
    ''' </summary>
    Private Sub cboDType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDType.SelectedIndexChanged
        LocalDType.MO_Value = cboDType.SelectedIndex + 1L
        ' Check for changes between local and global values
        If LocalDType.MO_Value <> GlobalDType.MO_Value Then
            iChanged = iChanged Or 1024
            cboDType.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 3071
            cboDType.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the accel-jerk handler, using bit 9 (512); 3583 clears it.
    ''' </summary>
    Private Sub nudDJerk_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDJerk.ValueChanged
        LocalDJerk.MO_Value = nudDJerk.Value
        If LocalDJerk.MO_Value <> GlobalDJerk.MO_Value Then
            iChanged = iChanged Or 512
            nudDJerk.ForeColor = Color.Blue
        Else
            iChanged = iChanged And 3583
            nudDJerk.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtVI_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVI.TextChanged
        ' Same checks as accel, using bit 5 (32); 4063 clears it.
        With txtVI
            If IsNumeric(.Text) Then
                ' the Numeric values must be positive integers
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 32
                    LocalVI.MO_Value = .Text
                    If LocalVI.MO_Value <> GlobalVI.MO_Value Then
                        iChanged = iChanged Or 32
                        .ForeColor = Color.Blue
                    Else
                        iChanged = iChanged And 4063
                        .ForeColor = Color.Black
                    End If
                Else
                    iValid = iValid And 4063
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 4063
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub txtVM_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVM.TextChanged
        ' Same checks as accel, using bit 6 (64); 4031 clears it.
        With txtVM
            If IsNumeric(.Text) Then
                ' the Numeric values must be positive integers
                If lTextToLong(.Text) > 0 Then
                    iValid = iValid Or 64
                    LocalVM.MO_Value = .Text
                    If LocalVM.MO_Value <> GlobalVM.MO_Value Then
                        iChanged = iChanged Or 64
                        .ForeColor = Color.Blue
                    Else
                        iChanged = iChanged And 4031
                        .ForeColor = Color.Black
                    End If
                Else
                    iValid = iValid And 4031
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 4031
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    ' TExtChanged event for the step angle for Idc23
    Private Sub txtSA_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSA.TextChanged
        With txtSA
            If IsNumeric(.Text) Then
                ' the Numeric values must be positive
                If .Text > 0 And .Text <= 90 Then ' between 0 and 90
                    iValid = iValid Or 2048 ' Bit for Sa
                    ' The value must be multiplied by 1000
                    LocalSA.MO_Value = .Text * 1000
                    If LocalSA.MO_Value <> GlobalSA.MO_Value Then
                        iChanged = iChanged Or 2048
                        .ForeColor = Color.Blue
                    Else
                        ' 2047 clears bit 11, the highest of the twelve bits, and keeps all the
                        ' others.
                        iChanged = iChanged And 2047
                        .ForeColor = Color.Black
                    End If
                Else
                    iValid = iValid And 2047
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 2047
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Closing without Set discards the local copies; no global is changed and no command is
        ' made.
        Dispose()
    End Sub


End Class
