Option Strict Off
Option Explicit On
Partial Public Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code.... "
#End Region

    Private Sub frmMotionAnalyzer_Load _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
         Handles MyBase.Load
        Dim l As HScrollBar

        ' If S-Curves option is installed, then make the S-Curves Checkbox visible.
        If bSCurves Then ckbSCurves.Visible = True

        ' Clear the data result fields.
        ClearResults()

        ' Set up the form location.
        Me.Left = MA_LEFT  ' MOTION Terminal left border
        Me.Top = MA_TOP    ' MOTION Terminal top border

        ' Fill the Options Menu.
        ' 1. Colorize:

        mnuColorize.Checked = MA_COLOR 'set menu checkbox value.

        ' 2. Separators:

        mnuThousands.Checked = MA_SEPS 'set menu checkbox value.

        ' 3. Stored Settings Control:
        If MA_SS_Ct > 0 Then

            ' A. Check that we have a valid pointer to the current settings:

            If MA_SS_Ptr = 0 Then MA_SS_Ptr = 1

            ' B. Set the label text to show the stored settings pointer and count:

            lblStore.Text = MA_SS_Ptr.ToString & " / " & MA_SS_Ct.ToString

            ' C. Set the scroll bar min, max, and value:

            If MA_SS_Ct > 0 Then          ' Don't let div/0 happen.
                l = hsbStored
                ' Minimum and Maximum are set before Value so that the new value is in range when
                ' it is assigned.
                l.Minimum = 1
                l.Maximum = MA_SS_Ct
                l.Value = MA_SS_Ptr
                l = Nothing
            End If

            ' D. Call the routine to set the form fields from the Stored Settings
            ' array element pointed to by the MA_SS_Ptr:

            bSetting = False

            Fill_Data_Fields(MA_SS_Ptr)

        Else    ' No saved settings available, so build a page from what's available

            bFilling = True

            ' Set the Drive Resolution option and the ENCLINES.

            Select Case MA_DRVTYP
                ' Drive type 1 and any type other than 4 or 6 both get the LMD setup with 1000
                ' lines.
                Case 1           ' No Drive Resolution, so set the LMD resolution.
                    mnuEncLines.Enabled = False   ' Disable the Enc Lines Menu.
                    MA_ENCLINES = 1000
                    mnuLMD.Checked = True         ' Check th Drive Resolution Menu Option.
                Case 4           ' LMM Resolution selected.
                    mnuLMM.Checked = True         ' Set LMM Resolution menu option.
                    MA_ENCLINES = MA_LMMENCLINES  ' Preset the LMM ENCLINES
                    mnuStpAngle.Enabled = True    ' Enable the SA menu option.
                    mnuEncLines.Enabled = True    ' Enable the Enc Lines Menu.
                Case 6           ' CyriRio Resolution selected
                    mnuEncLines.Enabled = False   ' Disable the Enc Lines Menu.
                    MA_ENCLINES = 512
                    mnuCyriRio.Checked = True      ' Check the CyriRio option.
                Case Else        ' LMD Resoultion is the Default
                    mnuEncLines.Enabled = False   ' Disable the Enc Lines Menu.
                    MA_ENCLINES = 1000
                    mnuLMD.Checked = True         ' Check the LMD option.
            End Select

            ' Set the Encoder Lines field.

            txtEncLines.Text = MA_ENCLINES.ToString          ' Text contents
            ' Set Up the Stp Angle and Stps/Rev Combobox:

            txtStpAngle.Text = MA_SA.ToString           ' Set the Stp Angle value.
            Fill_StpsPerRev(MA_SA)                      ' Call Form Function for Steps/Rev.
            ' MA_MS must be 0 to 19, the indices of the twenty entries just filled.
            cboStpsRev.SelectedIndex = MA_MS            ' Set Motor Selection from previous

            ' Set the Units
            Select Case MA_UNITS
                Case 0      ' Counts
                    mnuCts.Checked = True
                Case 1      ' Revolutions
                    mnuRevs.Checked = True
                Case 2      ' RPM
                    mnuRPM.Checked = True
                Case 3      ' Degrees
                    mnuDegs.Checked = True
            End Select

            ' Set the Graph Selection
            Select Case MA_GRAPH
                Case 0      ' Velocity vs. Position
                    mnuVelVsPos.Checked = True
                Case 1      ' Velocity vs. Time
                    mnuVelVsTime.Checked = True
                Case 2      ' Position vs. Time
                    mnuPosVsTime.Checked = True
            End Select
            SetGraph(MA_GRAPH)

            ' Set the Encoder Enabled Value
            If MA_ENCEN Then
                mnuEncEn.Checked = True
            Else
                mnuEncEn.Checked = False
            End If

            ' Motor counts per encoder count, with four counts per encoder line. Example: 51200
            ' steps/rev over 1000 lines gives 51200 / 4000 = 12.8. MA_STPS_REV must already be
            ' current, and Fill_StpsPerRev above refreshes it only while MA_ENCEN is False.
            MA_MTRENC = (MA_STPS_REV) / (MA_ENCLINES * 4)

            bFilling = False

            ' Must follow the MA_MTRENC and MA_STPS_REV assignments, since ConvertToMtrCts reads
            ' both.
            RestoreMtrCts(-1)    ' restore the starting values to counts.

            Display_Units_MSel()     ' Display units on labels with MSel.

            ' Convert the values from previous settings into the starting NUD
            ' values.

            nudVI.Value = CType(MA_VI, Decimal)
            nudVM.Value = CType(MA_VM, Decimal)
            nudVS.Value = CType(MA_VS, Decimal)
            nudA.Value = CType(MA_A, Decimal)
            nudD.Value = CType(MA_D, Decimal)
            nudAT.Value = CType(MA_AT, Decimal)
            nudDT.Value = CType(MA_DT, Decimal)
            nudAJ.Value = CType(MA_AJ, Decimal)
            nudDJ.Value = CType(MA_DJ, Decimal)

            ' Initialize the S-Curve arrays.
            If ckbSCurves.Checked Then
                ' mctsA and mctsD here come from the NUD assignments above.
                Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(MA_AT, Decimal), CType(MA_AJ, Decimal))
                Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(MA_DT, Decimal), CType(MA_DJ, Decimal))
            Else
                Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CDec(1), CDec(0))
                Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CDec(1), CDec(0))
            End If

        End If

        ' Set up the starting values for the accel and decel tweak algorithms.

        MA_ATweak(1) = 0.0        ' Linear
        MA_ATweak(2) = 0.0167     ' S-Curves (linear and non-linear)
        MA_ATweak(3) = 0.0182     ' S-Curves-Simplified.
        MA_ATweak(4) = 0.0        ' S-Curves - 2 = T*J.

        ' nudAT must hold 1 to 4 here, whichever path above ran.
        nudATweak.Value = CType(MA_ATweak(CType(nudAT.Value, Integer)), Decimal)

        MA_DTweak(1) = 0.0
        MA_DTweak(2) = 0.0167
        MA_DTweak(3) = 0.0182
        MA_DTweak(4) = 0.0

        nudDTweak.Value = CType(MA_DTweak(CType(nudDT.Value, Integer)), Decimal)

        ' Finally, set the motion values into the nudDist_Pos NUD.
        nudDist_Pos.Value = CType(MA_S, Decimal)

        ' Fill the Fill_SCurve_AD_Table() arrays and display the results.

        ckbSCurves.CheckState = CheckState.Unchecked     ' Fool the CheckBox Code.
        ckbSCurves.Checked = MA_SC    ' (MA_SC = True to set on; False to set off.)
        ' Called here because bLoaded is still False, so the CheckedChanged handler above did not
        ' graph.
        Graph_Motion()

        ' Set last. Until now every ValueChanged handler raised by the setup above updates its
        ' values but skips Graph_Motion.
        bLoaded = True                ' Set the form for activity.

    End Sub

    ''' <summary>
    ''' Loads the mcts values from the MA_ globals when iRstPtr is negative, otherwise from stored
    ''' setting iRstPtr together with its drive, motor and encoder settings. Conversion uses the
    ''' current MA_UNITS, which this routine does not change.
    ''' </summary>
    Private Sub RestoreMtrCts(ByVal iRstPtr As Integer)

        If iRstPtr < 0 Then
            SetGraph(MA_GRAPH)
            mctsA = ConvertToMtrCts(MA_A)
            mctsD = ConvertToMtrCts(MA_D)
            mctsVM = ConvertToMtrCts(MA_VM)
            mctsVI = ConvertToMtrCts(MA_VI)
            mctsVS = ConvertToMtrCts(MA_VS)
            If MA_UNITS = 2 Then    ' Convert Pos to Cts
                ' ConvertToMtrCts divides by 60 for RPM, so multiplying by 60 first turns a
                ' position in revolutions into counts. Example: 2 revs at 51200 steps/rev gives 2
                ' * 60 * 51200 / 60 = 102400.
                mctsP = ConvertToMtrCts(MA_S * 60.0)
            Else
                mctsP = ConvertToMtrCts(MA_S)
            End If
        Else        ' Restore from the Stored Settings.
            SetGraph(MA_StoredSettings(iRstPtr).GRAPH)
            MA_DRVTYP = MA_StoredSettings(iRstPtr).DRVTYP
            MA_SA = MA_StoredSettings(iRstPtr).SA
            MA_MS = MA_StoredSettings(iRstPtr).MS
            MA_ENCEN = MA_StoredSettings(iRstPtr).ENCEN
            MA_ENCLINES = MA_StoredSettings(iRstPtr).ENCLINES
            ' MA_STPS_REV is recomputed from the restored SA and MS here, so this ratio and
            ' the conversions below use the restored motor settings.
            MA_STPS_REV = MSELS(MA_MS) * (360.0 / MA_SA)
            MA_MTRENC = (MA_STPS_REV) / (MA_ENCLINES * 4)
            mctsA = ConvertToMtrCts(MA_StoredSettings(iRstPtr).A)
            mctsD = ConvertToMtrCts(MA_StoredSettings(iRstPtr).D)
            mctsVM = ConvertToMtrCts(MA_StoredSettings(iRstPtr).VM)
            mctsVI = ConvertToMtrCts(MA_StoredSettings(iRstPtr).VI)
            mctsVS = ConvertToMtrCts(MA_StoredSettings(iRstPtr).VS)
            If MA_UNITS = 2 Then    ' Convert Pos to Cts
                mctsP = ConvertToMtrCts(MA_StoredSettings(iRstPtr).S * 60.0)
            Else
                mctsP = ConvertToMtrCts(MA_StoredSettings(iRstPtr).S)
            End If
        End If

    End Sub
    Private Sub ClearResults()

        ' Clear the data result fields.
        txtTimeAccel.Text = ""
        txtTimeSlew.Text = ""
        txtTimeDecel.Text = ""
        txtTimeTotal.Text = ""
        txtVF.Text = ""
        txtDistAccel.Text = ""
        txtDistSlew.Text = ""
        txtDistDecel.Text = ""
        txtDistTotal.Text = ""

    End Sub

    ''' <summary>
    ''' Resets the MA_ globals, menus and mcts values, then redraws. The NUD values themselves are
    ''' not set here.
    ''' </summary>
    Private Sub SetDefaults()

        ' Initialize the default variable settings for the Menu options.

        mnuVelVsPos.Checked = False             ' Set Menu options to default:
        mnuVelVsTime.Checked = False            '
        mnuPosVsTime.Checked = False            '
        mnuCts.Checked = False
        mnuRevs.Checked = False                 '
        mnuRPM.Checked = False                  '
        mnuDegs.Checked = False                 '

        MA_D_S = New MA_DATA_SETTINGS()         ' Initialize the MA_DATA_SETTINGS struct.

        MA_A = 1000000                          ' Accel
        MA_D = 1000000                          ' Decel
        MA_VI = 1000                            ' Initial Velocity
        MA_VM = 768000                          ' Steady State Velocity (Speed)
        MA_VS = 0                               ' Final Velocity
        MA_S = 51200                            ' Steps (displacement)
        MA_AT = 1                               ' Accel Time S-Curve
        MA_AJ = 0                               ' Accel Jerk S-Curve.
        MA_DT = 1                               ' Decel Time S-Curve.
        MA_DJ = 0                               ' Decel Jerk S-Curve
        MA_SC = False                           ' S-Curve Flag
        MA_SA = 1.8                             ' Step Angle.
        MA_COLOR = False                        ' Option: Motor Color Highlighting.
        mnuColorize.Checked = False             '
        MA_SEPS = False                         ' Option: Thousands Separators.
        mnuLMD.Checked = True                   ' Checkmark for Drive Resolution option.
        mnuThousands.Checked = False            ' (Not Checked)
        mnuEncEn.Checked = False                ' Checkmark for Enable Encoder Feedback.
        MA_ENCEN = False                        ' Set no encoder feedback.
        mnuEncEn.Checked = False                ' uncheck the Encoder Enable menu option.
        MA_ENCLINES = 1000                      ' Encoder Lines.
        mnuVelVsPos.Checked = True              ' set the graph selection.
        MA_GRAPH = 0                            ' Velocity vs. Position
        ' MA_ENCEN is already False, so the list is refilled. MA_STPS_REV computed here still uses
        ' the previous MA_MS, and the second call below recomputes it with index 19.
        Fill_StpsPerRev(MA_SA)                  ' Call Fill_StpsPerRev
        ' Index 19 is the last of the twenty entries.
        cboStpsRev.SelectedIndex = 19           ' Select the stps/revs by default
        MA_MS = 19                              '
        mnuCts.Checked = True                   ' Select Counts as the Default Unit.
        mnuLMM.Checked = False                  ' Select LMD as the default.
        mnuCyriRio.Checked = False               '
        mnuLMD.Checked = True

        ' With MA_UNITS 0 and MA_ENCEN False, RestoreMtrCts below copies the defaults into the
        ' mcts values unchanged, so it does not depend on the MA_STPS_REV refresh that follows it.
        MA_UNITS = 0                            ' Default Unit = counts.

        ' Set all Trapezoid Data Values

        RestoreMtrCts(-1)

        ' Set current steps/rev
        Fill_StpsPerRev(MA_SA)
        MA_MTRENC = MA_STPS_REV / (MA_ENCLINES * 4)

        Display_Units_MSel()            ' Display units on labels with MSel.

        If ckbSCurves.Checked Then
            Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(MA_AT, Decimal), CType(MA_AJ, Decimal))
            Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(MA_DT, Decimal), CType(MA_DJ, Decimal))
        Else
            Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CDec(1), CDec(0))
            Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CDec(1), CDec(0))
        End If

        MA_ATweak(1) = 0.0
        MA_ATweak(2) = 0.0167
        MA_ATweak(3) = 0.018
        MA_ATweak(4) = 0.0

        ' Uses the current nudAT value, which this routine does not reset.
        nudATweak.Value = CType(MA_ATweak(CType(nudAT.Value, Integer)), Decimal)

        MA_DTweak(1) = 0.0
        MA_DTweak(2) = 0.0167
        MA_DTweak(3) = 0.018
        MA_DTweak(4) = 0.0

        nudDTweak.Value = CType(MA_DTweak(CType(nudDT.Value, Integer)), Decimal)

        Graph_Motion()

    End Sub

    ''' <summary>
    ''' Units outside 0 to 3 fall through with dValue unchanged.
    ''' </summary>
    Private Function ConvertToMtrCts(ByVal dValue As Double) As Double

        ' This function converts the passed value dValue into equivalent "motor counts"
        ' for use in calculations, from the current preferred unit type, as shown in MA_UNITS.

        ConvertToMtrCts = dValue

        Select Case MA_UNITS

            Case 0      ' Encoder Counts:
                If MA_ENCEN Then  ' Convert encoder counts to motor counts.
                    ' Example: with 1000 encoder lines and 51200 steps/rev, 4000 encoder counts
                    ' become 4000 * 12.8 = 51200 motor counts. With the encoder off, counts pass
                    ' through unchanged.
                    ConvertToMtrCts = dValue * MA_MTRENC
                Else
                    ConvertToMtrCts = dValue
                End If
            Case 1      ' Convert Revolutions to Counts.
                ConvertToMtrCts = dValue * MA_STPS_REV
            Case 2      ' Convert RPMs to Cts/Sec.
                ' Example: 3000 RPM at 51200 steps/rev is 3000 * 51200 / 60 = 2,560,000 counts/s,
                ' the same figure as the VM, VI and VS limit tested in the handlers.
                ConvertToMtrCts = dValue * MA_STPS_REV / 60.0
            Case 3      ' Convert Degrees to counts.
                ' Example: 90 degrees at 51200 steps/rev is 12800 counts.
                ConvertToMtrCts = dValue * MA_STPS_REV / 360.0
        End Select

    End Function

    ''' <summary>
    ''' When MA_ENCEN is True the whole routine is skipped, and the list, the selection and
    ''' MA_STPS_REV keep their previous values. SA is only read.
    ''' </summary>
    Private Sub Fill_StpsPerRev _
        (ByRef SA As Double)

        Dim ua As Integer
        Dim l As ComboBox.ObjectCollection

        ' This routine loops through the array MSELS() adjusting for Step Angle SA,
        ' and fills the Combobox cboStpsRev with the corrected values.

        ' 1. Populate most probable microstepper resolutions:

        If MA_ENCEN = False Then

            l = cboStpsRev.Items
            l.Clear()

            For ua = 0 To 19
                ' Each entry is steps per revolution followed by the MSELS value, e.g. "51200
                ' (256)" for 256 at 1.8 degrees. MSELS needs at least 20 elements.
                l.Add(Format$(MSELS(ua) * (360.0 / SA), "0.#") & " (" & MSELS(ua).ToString & ")")
            Next ua
            l = Nothing

            ' 2. Set the selected index:

            bFilling = True
            cboStpsRev.SelectedIndex = MA_MS
            bFilling = False

            ' 3. Get corrected steps per revolution for using as factor in 
            ' velocity determinations for cts->revs, revs->rpm, etc.

            MA_STPS_REV = MSELS(MA_MS) * (360.0 / SA)

        End If

        ' 4. Done.

    End Sub

    Private Function bVelocityError _
         (ByVal Vel As Double) As Boolean

        ' This functions returns True if the value Vel is too large. The limit is 10000 times
        ' the selected microstep resolution.

        bVelocityError = False

        ' For a 1.8-degree motor (200 full steps), 10000 * MSELS counts/s is 50 rev/s, or 3000
        ' RPM, at any microstep value. For other step angles the same limit is a different RPM.
        If Vel > 10000 * MSELS(MA_MS) Then bVelocityError = True

    End Function

    Private Sub nudNUD_MouseDown _
         (ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles nudDist_Pos.MouseDown, nudD.MouseDown, nudA.MouseDown, _
                  nudVI.MouseDown, nudVS.MouseDown, nudVM.MouseDown

        ' In this routine we mark the NUD the mouse was clicked on as being the selected NUD.

        SelectedNud = CType(sender, NumericUpDown)

    End Sub

    Private Sub nudVM_ValueChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudVM.ValueChanged

        ' We're doing some checking here, also. We begin by testing the new value entered
        ' by the operator against known limits. If nudVM is higher in value than 2560000,
        ' or not higher than nudVI, we turn the text color to red, and display an appropriate tooltip.

        ' Note: a tooltip is turned off with TT.SetToolTip(nudVI, vbNullChar) rather than
        '       with TT.SetToolTip(nudVI, "").

        If Not bSetting Then

            ' Convert the present value of nudVM to counts, and load the mctsVM value.

            mctsVM = ConvertToMtrCts(nudVM.Value)
            ' mctsVM takes the new value even when it fails these checks, so later calculations
            ' see the rejected value.
            If mctsVM > 2560000 Or mctsVM <= mctsVI Then

                ' Turn the text color to Red, and set the tooltip.

                nudVM.ForeColor = Color.Red
                TT.SetToolTip(nudVM, "VM > 2560000 or VM <= VI")

            ElseIf bVelocityError(mctsVM) Then

                ' Turn the text color to Red, and set the tooltip to alert the user to the error.

                nudVM.ForeColor = Color.Red
                TT.SetToolTip(nudVM, "VM Exceeds 3000 RPM; Lower VM or Raise MS")

            Else

                ' Turn the text color back to black, turn off the tooltip, and if necessary
                ' adjust nudVI also.

                nudVM.ForeColor = Color.Black
                TT.SetToolTip(nudVM, vbNullChar)     ' Turn the tooltip off.

                ' VI's validity depends on VM, so a VM that becomes valid also re-evaluates VI's
                ' colour and tooltip.
                If mctsVI > 2560000 Or mctsVI >= mctsVM Then    ' Correct nudVI if required.
                    nudVI.ForeColor = Color.Red
                    TT.SetToolTip(nudVI, "VI > 2560000 or VI >= VM")
                Else
                    nudVI.ForeColor = Color.Black
                    TT.SetToolTip(nudVI, vbNullChar) ' Make sure nudVI tooltip is off.
                End If

                ' In any case, if nudDist_Pos is not zero, redraw the graph.

                If nudDist_Pos.Value <> 0 Then
                    ' Only a VM that passes every check triggers a redraw.
                    If bLoaded And Not bFilling Then Graph_Motion()
                End If

            End If

        End If

    End Sub

    Private Sub nudVS_ValueChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudVS.ValueChanged

        If Not bSetting Then

            ' Convert the present value of nudVS to counts, and load the mctsVS value.

            mctsVS = ConvertToMtrCts(nudVS.Value)
            ' VS is checked only against the limits, not against VI or VM.
            If mctsVS > 2560000 Then
                nudVS.ForeColor = Color.Red
                TT.SetToolTip(nudVS, "VS > 2560000")

            ElseIf bVelocityError(mctsVS) Then

                ' Turn the text color to Red, and set the tooltip to alert the user to the error.

                nudVS.ForeColor = Color.Red
                TT.SetToolTip(nudVS, "VS Exceeds 3000 RPM; Lower VS or Raise MS")

            Else
                nudVS.ForeColor = Color.Black
                TT.SetToolTip(nudVS, vbNullChar)        ' Turn the tooltip off.
                If bLoaded And Not bFilling Then
                    Graph_Motion()              ' Redraw the graph
                End If
            End If

        End If


    End Sub

    Private Sub nudVI_ValueChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudVI.ValueChanged

        ' As with nudVM.ValueChanged(), we begin by testing the new value entered
        ' by the operator against known limits. If nudVI is higher in value than 2560000,
        ' or not lower than nudVM, we turn the text color to red, and display an appropriate tooltip.

        If Not bSetting Then

            ' Convert the present value of nudVI to counts, and load the mctsVI value.

            mctsVI = ConvertToMtrCts(nudVI.Value)
            If mctsVI > 2560000 Or mctsVI >= mctsVM Then

                ' Turn the text color to Red, and set the tooltip.

                nudVI.ForeColor = Color.Red
                TT.SetToolTip(nudVI, "VI > 2560000 or VI >= VM")

            ElseIf bVelocityError(mctsVI) Then

                ' Turn the text color to Red, and set the tooltip to alert the user to the error.

                nudVI.ForeColor = Color.Red
                TT.SetToolTip(nudVI, "VI Exceeds 3000 RPM; Lower VI or Raise MS")

            Else

                ' Turn the text color back to black, turn off the tooltip, and if necessary
                ' adjust nudVM also.

                nudVI.ForeColor = Color.Black
                TT.SetToolTip(nudVI, vbNullChar)     ' Turn the tooltip off.
                ' Mirrors the VM handler: a valid VI re-evaluates VM's colour and tooltip.
                If mctsVM > 2560000 Or mctsVI >= mctsVM Then
                    nudVM.ForeColor = Color.Red
                    TT.SetToolTip(nudVM, "VM > 2560000 or VM <= VI")
                Else
                    nudVM.ForeColor = Color.Black
                    TT.SetToolTip(nudVM, vbNullChar) ' Make sure nudVM tooltip is off.
                End If

                ' In any case, redraw the graph.

                If bLoaded And Not bFilling Then Graph_Motion()

            End If

        End If

    End Sub

    Private Sub nudDist_Pos_ValueChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudDist_Pos.ValueChanged

        ' Our final safety check before redrawing the graph...
        ' Lets test for possible reverse to zero (or minus) movements...

        If Not bSetting Then
            ' A zero or negative distance turns the field red, leaves mctsP at its previous value
            ' and skips the redraw.
            If nudDist_Pos.Value > 0 Then
                nudDist_Pos.ForeColor = Color.Black
                ' Tests mnuRPM.Checked rather than MA_UNITS, so the two must agree. The factor 60
                ' matches RestoreMtrCts.
                If mnuRPM.Checked Then
                    mctsP = ConvertToMtrCts(CType(nudDist_Pos.Value * 60, Double))
                Else
                    mctsP = ConvertToMtrCts(CType(nudDist_Pos.Value, Double))
                End If
                ' Rebuilt from the current mctsA and mctsD. With S-curves off, time 1 and jerk 0
                ' select the linear entry.
                If Not ckbSCurves.Checked Then
                    Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CDec(1), CDec(0))
                    Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CDec(1), CDec(0))
                Else
                    ' The string returned by Fill_SCurve_AD_Table becomes the tooltip.
                    TT.SetToolTip(nudAT, Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(nudAT.Value, Decimal), CType(nudAJ.Value, Decimal)))
                    TT.SetToolTip(nudDT, Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(nudDT.Value, Decimal), CType(nudDJ.Value, Decimal)))
                End If
                If bLoaded And Not bFilling Then Graph_Motion()
            Else
                nudDist_Pos.ForeColor = Color.Red
            End If
        End If

    End Sub

    Private Sub nudA_D_Changed _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudA.ValueChanged, nudD.ValueChanged

        ' The testing for limits is not required in these cases.

        Dim bAD As Boolean

        If Not bSetting Then
            ' Relies on the control names: the fourth character of "nudA" is "A" and of "nudD" is
            ' "D", so renaming either control breaks this test. The late-bound sender.name and
            ' sender.value need Option Strict Off.
            bAD = (Mid(sender.name, 4, 1) = "A")
            If bAD Then
                mctsA = ConvertToMtrCts(CType(sender.value, Double))
            Else
                mctsD = ConvertToMtrCts(CType(sender.value, Double))
            End If
            ' Both tables are rebuilt even though only one value changed.
            If Not ckbSCurves.Checked Then
                Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CDec(1), CDec(0))
                Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CDec(1), CDec(0))
            Else
                TT.SetToolTip(nudAT, Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(nudAT.Value, Decimal), CType(nudAJ.Value, Decimal)))
                TT.SetToolTip(nudDT, Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(nudDT.Value, Decimal), CType(nudDJ.Value, Decimal)))
            End If
            If bLoaded And Not bFilling Then Graph_Motion()
        End If

    End Sub

    Private Sub nudValueChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles nudAT.ValueChanged, nudDT.ValueChanged, _
                  nudAJ.ValueChanged, nudDJ.ValueChanged

        ' The testing for limits is not required in these cases.

        Dim bAD As Boolean

        If Not bSetting Then

            If ckbSCurves.Checked Then

                ' The test of whether or not the tweaks have been enabled has been
                ' moved to shutting off the NUD altogether.

                bDblTweak = True
                ' Same name test: "nudAT" and "nudAJ" give "A", "nudDT" and "nudDJ" give "D". A
                ' jerk change also resets nudATweak or nudDTweak to the table entry for the
                ' current time value.
                bAD = (Mid(sender.name, 4, 1) = "A")
                If bAD Then
                    ' nudAT.Value must stay within 1 to 4, the filled range of MA_ATweak.
                    nudATweak.Value = CType(MA_ATweak(CType(nudAT.Value, Integer)), Decimal)
                    TT.SetToolTip(nudAT, Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(nudAT.Value, Decimal), CType(nudAJ.Value, Decimal)))
                Else
                    nudDTweak.Value = CType(MA_DTweak(CType(nudDT.Value, Integer)), Decimal)
                    TT.SetToolTip(nudDT, Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(nudDT.Value, Decimal), CType(nudDJ.Value, Decimal)))
                End If
                bDblTweak = False

            End If

            If bLoaded And Not bFilling Then Graph_Motion()

        End If

    End Sub

    Private Sub Show_Hide_Tweaks(ByVal bShow As Boolean)

        txtAFactor.Text = dAFactor.ToString
        txtDFactor.Text = dDFactor.ToString

        txtAFactor.Visible = bShow
        txtDFactor.Visible = bShow
        lblAF.Visible = bShow
        lblDF.Visible = bShow
        nudATweak.Visible = bShow
        nudDTweak.Visible = bShow


    End Sub

    Private Sub ckbSCurves_CheckedChanged _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles ckbSCurves.CheckedChanged

        If ckbSCurves.Checked Then
            lblAT.Visible = True
            lblDT.Visible = True
            lblAJ.Visible = True
            lblDJ.Visible = True
            nudAT.Visible = True
            nudDT.Visible = True
            nudAJ.Visible = True
            nudDJ.Visible = True
            ' The tweak NUDs are shown only when bTweaks is set, but are always hidden on uncheck.
            If bTweaks Then
                nudATweak.Visible = True
                nudDTweak.Visible = True
            End If
            TT.SetToolTip(nudAT, Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CType(nudAT.Value, Decimal), CType(nudAJ.Value, Decimal)))
            TT.SetToolTip(nudDT, Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CType(nudDT.Value, Decimal), CType(nudDJ.Value, Decimal)))
        Else
            lblAT.Visible = False
            lblDT.Visible = False
            lblAJ.Visible = False
            lblDJ.Visible = False
            nudAT.Visible = False
            nudDT.Visible = False
            nudAJ.Visible = False
            nudDJ.Visible = False
            nudATweak.Visible = False
            nudDTweak.Visible = False
            TT.SetToolTip(nudAT, Fill_SCurve_AD_Table(True, CType(mctsA, Decimal), CDec(1), CDec(0)))
            TT.SetToolTip(nudDT, Fill_SCurve_AD_Table(False, CType(mctsD, Decimal), CDec(1), CDec(0)))
        End If

        ' Skipped during Load, which graphs once at its end.
        If bLoaded Then Graph_Motion()

    End Sub

    ''' <summary>
    ''' Only zero is filtered here. A negative distance still reaches Change_Position when this is
    ''' called from handlers other than nudDist_Pos_ValueChanged.
    ''' </summary>
    Private Sub Graph_Motion()

        ' Call Change_Position (make sure we are not doing a reverse at zero)

        If nudDist_Pos.Value <> 0 Then Change_Position()

    End Sub

    Private Sub btnDone_Click _
         (ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles btnDone.Click

        Me.Dispose()

    End Sub

End Class
