''' <summary>
''' Dialog that reads a group of drive settings from the active document's controller object, shows
''' them for editing, and sends back only the commands that are needed. On load, each setting is
''' read once with strReadSet_Var into a field that keeps its original value, and the controls are
''' then filled from those fields. Each change handler compares its control with that field, sets or
''' clears one bit of iChanges, and colours the control blue when it differs. iValid holds two
''' validity bits, and btnSet_Click sends commands through MakeLoad_Cmd only while both are set,
''' then disposes the form.
''' </summary>
Public Class frmHMT

    Dim iHMTMode As Integer
    Dim iCtlBnds As Integer
    Dim bClearLF As Boolean
    Dim iLeadLim As Integer
    Dim iLagLim As Integer
    Dim iLR_Timeout As Integer
    Dim iMakeupFreq As Integer
    Dim iMU_Mode As Integer
    Dim bTorqueDir As Boolean
    Dim iTorque As Integer
    Dim iTorqueSpd As Integer
    Dim iVM As Integer
    ''' <summary>
    ''' Bit mask of edited items: 1 label, 2 mode, 4 control bands, 8 clear box, 16 lead, 32 lag, 64
    ''' timeout, 128 makeup frequency, 256 makeup mode, 512 torque direction, 1024 torque, 2048
    ''' torque speed. Each And mask such as 4094 (4095 - 1) clears exactly one of these twelve bits.
    ''' </summary>
    Dim iChanges As Integer = 0
    ''' <summary>
    ''' Bit 0 means the label is acceptable and bit 1 means the makeup frequency is acceptable. It
    ''' starts at 3 so that an untouched form can be sent.
    ''' </summary>
    Dim iValid As Integer = 3
    ''' <summary>
    ''' Carries the new label's name and comment from txtLabel_TextChanged to the Lb command in
    ''' btnSet_Click.
    ''' </summary>
    Dim PgmUV As New USER_VAR

#Region "Form Level Routines"

    Private Sub frmHMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres the dialog over the terminal window: with the terminal at Left 100 and Width
        ' 800, a 400-wide dialog gets Left 100 + (800 - 400) / 2 = 300.
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        With CTLe(iActiveDoc)
            ' All reads happen before any control is filled, so the change events raised by
            ' filling the controls find equal values and leave iChanges at zero.
            iHMTMode = .strReadSet_Var(True, "as", "", True, "", "")
            iCtlBnds = .strReadSet_Var(True, "cb", "", True, "", "")
            iLeadLim = .strReadSet_Var(True, "ld", "", True, "", "")
            iLagLim = .strReadSet_Var(True, "lg", "", True, "", "")
            iLR_Timeout = .strReadSet_Var(True, "lt", "", True, "", "")
            iMakeupFreq = .strReadSet_Var(True, "mf", "", True, "", "")
            iMU_Mode = .strReadSet_Var(True, "mu", "", True, "", "")
            If AssistantTypes.DrvTyp = DriveType.AC200 Or _
                    AssistantTypes.DrvTyp = DriveType.DC200 Or _
                    AssistantTypes.DrvTyp = DriveType.LMD200 Then
                ' Only these drive types read the direction; on any other drive bTorqueDir stays
                ' False, so rbtnPlus starts unchecked.
                bTorqueDir = .strReadSet_Var(True, "td", "", True, "", "")
            End If
            iTorque = .strReadSet_Var(True, "tq", "", True, "", "")
            iTorqueSpd = .strReadSet_Var(True, "ts", "", True, "", "")
            iVM = .strReadSet_Var(True, "vm", "", True, "", "")
        End With

        ' These drive types get no label, comment or direction controls.
        If AssistantTypes.DrvTyp = DriveType.STX104 Or _
                AssistantTypes.DrvTyp = DriveType.AddaxOne Then
            Label2.Visible = False
            txtLabel.Visible = False
            Label5.Visible = False
            txtPgmComment.Visible = False
            Label6.Visible = False
            txtComment.Visible = False
            Label11.Visible = False
            rbtnPlus.Visible = False
            rbtnMinus.Visible = False
        End If

        cboHMTMode.SelectedIndex = iHMTMode
        cboControlBnds.SelectedIndex = iCtlBnds
        nudLeadLim.Value = iLeadLim
        nudLagLim.Value = iLagLim
        nudLR_TimeOut.Value = iLR_Timeout
        ' iVM is already loaded at this point, which matters because setting this text runs the
        ' makeup frequency range check against iVM.
        txtMakeupFreq.Text = iMakeupFreq.ToString
        cboMakeupMode.SelectedIndex = iMU_Mode
        rbtnPlus.Checked = bTorqueDir
        nudTorque.Value = iTorque
        ' The combo list starts at torque speed 2, so a stored value of 5 selects index 3;
        ' btnSet_Click adds the 2 back.
        cboTorqueSpd.SelectedIndex = iTorqueSpd - 2

        'Enable editing in programming only if the window is enabled and the module is editable
        If AssistantTypes.WinTyp = WindowType.Edit And _
                bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = WindowType.Flash Then
            txtLabel.Enabled = False
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

    End Sub

#End Region

#Region "Small Control Event Handlers"

    Private Sub txtLabel_GotFocus(sender As Object, e As EventArgs) Handles txtLabel.GotFocus
        ' Selecting the whole text on focus lets typing replace the old label.
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(sender As Object, e As EventArgs) Handles txtLabel.LostFocus
        ' Uppercasing raises TextChanged again, but validation already works on the uppercase
        ' form, so the result does not change.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub


    Private Sub txtLabel_TextChanged(sender As Object, e As EventArgs) Handles txtLabel.TextChanged
        'Validate the contents
        ' Label must start with a letter and may not be
        ' the same as an existing non-blank label

        If txtLabel.Text.Length > 0 Then
            ' A name that fails bTestLabel, or that wFindLabel finds with a Table above 0, is
            ' rejected; the And 2 clears only the label bit and keeps the frequency result.
            If bTestLabel(txtLabel.Text.ToUpper) = False Or _
                    wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                'Invalid or duplicate label, so show error
                iValid = iValid And 2
                txtLabel.ForeColor = Color.Red
                iChanges = iChanges And 4094
            Else
                'Valid label, so enable AddUserLabel procedure
                PgmUV.UV_Name = txtLabel.Text
                ' The name is stored as typed, and the comment is copied now, so later edits to
                ' txtPgmComment reach PgmUV only when the label text changes again.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0" 'Unknowable value
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanges = iChanges Or 1
            End If
        Else
            'Empty label is OK, set no AddUserLabel
            iValid = iValid Or 1
            ' Clearing bit 1 means no Lb command is sent.
            iChanges = iChanges And 4094
        End If

    End Sub

    Private Sub txtPgmComment_GotFocus(sender As Object, e As EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub cboHMTMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHMTMode.SelectedIndexChanged
        With cboHMTMode
            ' Going back to the loaded index clears the bit, so a setting that is edited and then
            ' restored is sent only when all settings are sent.
            If .SelectedIndex <> iHMTMode Then
                iChanges = iChanges Or 2
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4093
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub cboControlBnds_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboControlBnds.SelectedIndexChanged
        With cboControlBnds
            If .SelectedIndex <> iCtlBnds Then
                iChanges = iChanges Or 4
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4091
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub ckbClearLR_CheckedChanged(sender As Object, e As EventArgs) Handles ckbClearLR.CheckedChanged
        With ckbClearLR
            ' This bit follows the box itself rather than a stored value, and btnSet_Click sends
            ' CF only when the bit is set, even when all settings are sent.
            If .Checked Then
                iChanges = iChanges Or 8
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4087
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub nudLeadLim_ValueChanged(sender As Object, e As EventArgs) Handles nudLeadLim.ValueChanged
        With nudLeadLim
            ' The Decimal Value is compared with the Integer that was loaded, using the same
            ' set-or-clear pattern as the combos.
            If .Value <> iLeadLim Then
                iChanges = iChanges Or 16
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4079
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub nudLagLim_ValueChanged(sender As Object, e As EventArgs) Handles nudLagLim.ValueChanged
        With nudLagLim
            If .Value <> iLagLim Then
                iChanges = iChanges Or 32
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4063
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub nudLR_TimeOut_ValueChanged(sender As Object, e As EventArgs) Handles nudLR_TimeOut.ValueChanged
        With nudLR_TimeOut
            If .Value <> iLR_Timeout Then
                iChanges = iChanges Or 64
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 4031
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub txtMakeupFreq_TextChanged(sender As Object, e As EventArgs) Handles txtMakeupFreq.TextChanged
        With txtMakeupFreq
            ' The accepted range is 92 to iVM inclusive; with iVM at 3000, for example, "91" or
            ' "abc" fails and the text turns red.
            If IsNumeric(.Text) And _
                Val(.Text) >= 92 And _
                Val(.Text) <= iVM Then
                iValid = iValid Or 2
                If Val(.Text) <> iMakeupFreq Then
                    iChanges = iChanges Or 128
                    .ForeColor = Color.Blue
                Else
                    iChanges = iChanges And 3967
                    .ForeColor = Color.Black
                End If
            Else
                ' Only the label bit is kept, so btnSet_Click sends nothing until the frequency is
                ' back in range; bit 128 stays as it was.
                iValid = iValid And 1
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub cboMakeupMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMakeupMode.SelectedIndexChanged
        With cboMakeupMode
            If .SelectedIndex <> iMU_Mode Then
                iChanges = iChanges Or 256
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 3839
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub rbtnPlus_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPlus.CheckedChanged
        With rbtnPlus
            ' Only rbtnPlus is handled, because checking rbtnMinus unchecks rbtnPlus and raises
            ' this event.
            If .Checked <> bTorqueDir Then
                iChanges = iChanges Or 512
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 3583
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub nudTorque_ValueChanged(sender As Object, e As EventArgs) Handles nudTorque.ValueChanged
        With nudTorque
            If .Value <> iTorque Then
                iChanges = iChanges Or 1024
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 3071
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub cboTorqueSpd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTorqueSpd.SelectedIndexChanged
        With cboTorqueSpd
            ' The same offset of 2 as in the load step is used here, so the comparison is against
            ' the original stored speed.
            If .SelectedIndex <> iTorqueSpd - 2 Then
                iChanges = iChanges Or 2048
                .ForeColor = Color.Blue
            Else
                iChanges = iChanges And 2047
                .ForeColor = Color.Black
            End If
        End With
    End Sub

#End Region

#Region "Main Button Event Handlers"

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes the form and discards all edits without sending any command.
        Me.Dispose()
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        'Gen and send command strings based on iChanges
        'Ignore changes if iValid<>3
        'Note that this is the only place that the Add User Label procedure is started
        Dim bNeedAll As Boolean = Not ckbSetChangesOnly.Checked
        ' The user's comment goes with the first command sent and is then cleared, so it appears
        ' only once.
        Dim sRem As String = txtComment.Text
        Dim miscI As Integer

        'Write the current comment and label at the same time as the special reg
        'to prevent a user having to write the special reg
        'Add the command, but allow the user to change the comment
        If iValid = 3 Then
            If (iChanges And 1) > 0 Then 'Add the label
                ' The label carries its own comment, which leaves sRem for the next command.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If

            If (iChanges And 2) > 0 Or bNeedAll Then 'New HMT mode
                MakeLoad_Cmd("As = " & cboHMTMode.SelectedIndex.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 4) > 0 Or bNeedAll Then 'New control bnds
                MakeLoad_Cmd("Cb = " & cboControlBnds.SelectedIndex.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 8) > 0 Then 'New clear LR flt
                MakeLoad_Cmd("CF", sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 16) > 0 Or bNeedAll Then 'New lead lim
                MakeLoad_Cmd("Ld = " & nudLeadLim.Value.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 32) > 0 Or bNeedAll Then 'New lag lim
                MakeLoad_Cmd("Lg = " & nudLagLim.Value.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 64) > 0 Or bNeedAll Then 'New LR timeout
                MakeLoad_Cmd("Lt = " & nudLR_TimeOut.Value.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 128) > 0 Or bNeedAll Then 'New makeup freq
                MakeLoad_Cmd("Mf = " & txtMakeupFreq.Text, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 256) > 0 Or bNeedAll Then 'New makeup mode
                MakeLoad_Cmd("Mu = " & cboMakeupMode.SelectedIndex.ToString, sRem, True, False)
                sRem = ""
            End If

            ' The direction is sent for every drive type except the two that hide its buttons.
            If AssistantTypes.DrvTyp <> DriveType.STX104 And _
                    AssistantTypes.DrvTyp <> DriveType.AddaxOne Then
                If (iChanges And 512) > 0 Or bNeedAll Then 'New TorqueDir
                    If rbtnPlus.Checked Then
                        ' Plus is sent as 1 and minus as 0.
                        miscI = 1
                    Else
                        miscI = 0
                    End If
                    MakeLoad_Cmd("Td = " & miscI.ToString, sRem, True, False)
                    sRem = ""
                End If
            End If

            If (iChanges And 1024) > 0 Or bNeedAll Then 'New torque
                MakeLoad_Cmd("Tq = " & nudTorque.Value.ToString, sRem, True, False)
                sRem = ""
            End If

            If (iChanges And 2048) > 0 Or bNeedAll Then 'New torque spd
                ' Converts the list index back to the stored value, so index 3 sends Ts = 5.
                MakeLoad_Cmd("Ts = " & (cboTorqueSpd.SelectedIndex + 2).ToString, sRem, True, False)
                sRem = ""
            End If

            ' The form closes only after a send; when iValid is not 3 the click does nothing and
            ' the form stays open for correction.
            Me.Dispose()
        End If

    End Sub

#End Region

End Class
