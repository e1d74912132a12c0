' Event handlers for the motion analyzer form, covering stored settings, display units, steps per
' revolution, graph type, accel/decel tweaks, clipboard, step angle and encoder-line entry, and
' drive-type menus. Distances, speeds and accelerations are held in motor counts (mctsA, mctsVM,
' mctsP and so on) and converted for display only. Display_Units_MSel is the shared refresh that
' turns those counts into the chosen units and reprograms the numeric controls. Any handler that
' changes MA_UNITS, MA_STPS_REV or MA_MTRENC calls it first and Graph_Motion afterwards. bLoaded
' and bFilling keep these refreshes from running before the form is loaded or while it is being
' filled.
Imports System.Math

Partial Public Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the stored-settings list: pointer and count go to zero, the scroll bar range
    ''' collapses to 0..0, and the label reads "0 / 0".
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        MA_SS_Ptr = 0
        MA_SS_Ct = 0

        hsbStored.Minimum = 0
        hsbStored.Maximum = 0
        hsbStored.Value = 0
        lblStore.Text = MA_SS_Ptr.ToString & " / " & MA_SS_Ct.ToString
        ' ReDim without Preserve drops every earlier entry, and a bound of MA_SS_Ct = 0 leaves
        ' exactly one slot, which the next line fills with a fresh MTN_ANALYZER.
        ReDim MA_StoredSettings(MA_SS_Ct)
        MA_StoredSettings(MA_SS_Ct) = New MTN_ANALYZER
    End Sub

    ''' <summary>
    ''' Sets the chart's units title and every unit label, then derives UnitsScl (counts to display
    ''' units). Each NumericUpDown's step, decimals and limits are rebuilt from Dflt_MA_D_S, and its
    ''' value is loaded from the matching count variable. The count variables are only read here, so
    ''' switching units never changes the stored motion.
    ''' </summary>
    Private Sub Display_Units_MSel()
        Dim sUnits As String = ""
        Dim sUnits1 As String = ""
        Dim UnitsScl As Double = 1.0
        ' Display units and set chart units title
        Select Case MA_UNITS
            Case 0
                sUnits = "CTS"
            Case 1
                sUnits = "REVs (second)"
            Case 2
                sUnits = "REVs (minute)"
            Case 3
                sUnits = "DEGs"
        End Select
        chrtMotion.Titles("Title2").Text = sUnits

        'Set Data Entry Units
        Select Case MA_UNITS
            Case 0
                sUnits1 = "Cts"
            ' Both rev modes show distances in revolutions; they differ only in the velocity and
            ' acceleration labels below.
            Case 1, 2
                sUnits1 = "Revs"
            Case 3
                sUnits1 = "Degs"
        End Select
        lblSAUnits.Text = sUnits1
        lblSSUnits.Text = sUnits1
        lblSDUnits.Text = sUnits1
        lblTSUnits.Text = sUnits1

        If MA_UNITS = 2 Then
            lblVFUnits.Text = "Revs/Min"
        Else
            lblVFUnits.Text = sUnits1 & "/Sec"
        End If
        lblVMUnits.Text = lblVFUnits.Text
        lblVSUnits.Text = lblVFUnits.Text
        lblVIUnits.Text = lblVFUnits.Text


        If MA_UNITS = 2 Then
            lblAUnits.Text = "Revs/Min^2"
        Else
            lblAUnits.Text = sUnits1 & "/Sec^2"
        End If
        lblDUnits.Text = lblAUnits.Text
        lblDistUnits.Text = sUnits1

        'Set Data Entry Control Parameters
        Select Case MA_UNITS
            Case 0
                ' Count mode replaces MA_D_S with a new MA_DATA_SETTINGS instead of scaling the
                ' defaults, so its limits and steps are whatever a fresh object holds.
                MA_D_S = New MA_DATA_SETTINGS
                ' With the encoder enabled, counts are shown in encoder counts. For example, with
                ' MA_MTRENC = 51200 / (1000 * 4) = 12.8, a value of 12800 motor counts shows as
                ' 1000.
                If MA_ENCEN Then UnitsScl = 1 / MA_MTRENC Else UnitsScl = 1.0
            Case 1
                UnitsScl = 1 / MA_STPS_REV
                MA_D_S.ADInc = 0.001
                MA_D_S.ADDec = 3
                MA_D_S.ADMax = Dflt_MA_D_S.ADMax * UnitsScl
                MA_D_S.ADMin = Dflt_MA_D_S.ADMin * UnitsScl
                MA_D_S.VMInc = 0.001
                MA_D_S.VMDec = 3
                MA_D_S.VMMax = Dflt_MA_D_S.VMMax * UnitsScl
                MA_D_S.VMMin = Dflt_MA_D_S.VMMin * UnitsScl
                MA_D_S.VIInc = 0.001
                MA_D_S.VIDec = 3
                MA_D_S.VIMax = Dflt_MA_D_S.VIMax * UnitsScl
                MA_D_S.VIMin = Dflt_MA_D_S.VIMin * UnitsScl
                MA_D_S.VSInc = 0.001
                MA_D_S.VSDec = 3
                MA_D_S.VSMax = Dflt_MA_D_S.VSMax * UnitsScl
                MA_D_S.VSMin = Dflt_MA_D_S.VSMin * UnitsScl
                MA_D_S.PInc = 0.001
                MA_D_S.PDec = 3
                MA_D_S.PMax = Dflt_MA_D_S.PMax * UnitsScl
                MA_D_S.PMin = Dflt_MA_D_S.PMin * UnitsScl
            Case 2
                UnitsScl = (1 / MA_STPS_REV) * 60.0
                MA_D_S.ADInc = 0.001
                MA_D_S.ADDec = 3
                MA_D_S.ADMax = Dflt_MA_D_S.ADMax * UnitsScl
                MA_D_S.ADMin = Dflt_MA_D_S.ADMin * UnitsScl
                MA_D_S.VMInc = 0.001
                MA_D_S.VMDec = 3
                MA_D_S.VMMax = Dflt_MA_D_S.VMMax * UnitsScl
                MA_D_S.VMMin = Dflt_MA_D_S.VMMin * UnitsScl
                MA_D_S.VIInc = 0.001
                MA_D_S.VIDec = 3
                MA_D_S.VIMax = Dflt_MA_D_S.VIMax * UnitsScl
                MA_D_S.VIMin = Dflt_MA_D_S.VIMin * UnitsScl
                MA_D_S.VSInc = 0.001
                MA_D_S.VSDec = 3
                MA_D_S.VSMax = Dflt_MA_D_S.VSMax * UnitsScl
                MA_D_S.VSMin = Dflt_MA_D_S.VSMin * UnitsScl
                MA_D_S.PInc = 0.001
                MA_D_S.PDec = 3
                ' Position limits in RPM mode use plain revolutions, without the factor of 60, so
                ' positions stay in revs while speeds are per minute; the position value below
                ' follows the same rule.
                MA_D_S.PMax = Dflt_MA_D_S.PMax * (1 / MA_STPS_REV)
                MA_D_S.PMin = Dflt_MA_D_S.PMin * (1 / MA_STPS_REV)
            Case 3
                UnitsScl = (1 / MA_STPS_REV) * 360.0
                MA_D_S.ADInc = 0.001
                MA_D_S.ADDec = 3
                MA_D_S.ADMax = Dflt_MA_D_S.ADMax * UnitsScl
                MA_D_S.ADMin = Dflt_MA_D_S.ADMin * UnitsScl
                MA_D_S.VMInc = 0.001
                MA_D_S.VMDec = 3
                MA_D_S.VMMax = Dflt_MA_D_S.VMMax * UnitsScl
                MA_D_S.VMMin = Dflt_MA_D_S.VMMin * UnitsScl
                MA_D_S.VIInc = 0.001
                MA_D_S.VIDec = 3
                MA_D_S.VIMax = Dflt_MA_D_S.VIMax * UnitsScl
                MA_D_S.VIMin = Dflt_MA_D_S.VIMin * UnitsScl
                MA_D_S.VSInc = 0.001
                MA_D_S.VSDec = 3
                MA_D_S.VSMax = Dflt_MA_D_S.VSMax * UnitsScl
                MA_D_S.VSMin = Dflt_MA_D_S.VSMin * UnitsScl
                MA_D_S.PInc = 0.001
                MA_D_S.PDec = 3
                MA_D_S.PMax = Dflt_MA_D_S.PMax * UnitsScl
                MA_D_S.PMin = Dflt_MA_D_S.PMin * UnitsScl
        End Select

        ' bSetting stays True for the whole reprogramming, including the DoEvents at the end, so
        ' events raised by these assignments see it set.
        bSetting = True
        ' Increment, decimals and the range are set before Value because a NumericUpDown throws
        ' when Value falls outside Minimum..Maximum; the scaled count must also fit the new range.
        With nudA
            .Increment = CDec(MA_D_S.ADInc)
            .DecimalPlaces = MA_D_S.ADDec
            .Minimum = CDec(MA_D_S.ADMin)
            .Maximum = CDec(MA_D_S.ADMax)
            .Value = CDec(mctsA * UnitsScl)
        End With

        With nudD
            .Increment = CDec(MA_D_S.ADInc)
            .DecimalPlaces = MA_D_S.ADDec
            .Minimum = CDec(MA_D_S.ADMin)
            .Maximum = CDec(MA_D_S.ADMax)
            .Value = CDec(mctsD * UnitsScl)
        End With

        With nudVM
            .Increment = CDec(MA_D_S.VMInc)
            .DecimalPlaces = MA_D_S.VMDec
            .Minimum = CDec(MA_D_S.VMMin)
            .Maximum = CDec(MA_D_S.VMMax)
            .Value = CDec(mctsVM * UnitsScl)
            ' The velocity check is given the raw count value, not the scaled one, so the warning
            ' does not depend on the chosen display units.
            If bVelocityError(mctsVM) Then
                .ForeColor = Color.Red
                TT.SetToolTip(nudVM, "VM Exceeds 3000 RPM; Lower VM or Raise MS")
            Else
                .ForeColor = Color.Black
                TT.SetToolTip(nudVM, "")
            End If
        End With


        With nudVI
            .Increment = CDec(MA_D_S.VIInc)
            .DecimalPlaces = MA_D_S.VIDec
            .Minimum = CDec(MA_D_S.VIMin)
            .Maximum = CDec(MA_D_S.VIMax)
            .Value = CDec(mctsVI * UnitsScl)

            If bVelocityError(mctsVI) Then
                .ForeColor = Color.Red
                TT.SetToolTip(nudVI, "VI Exceeds 3000 RPM; Lower VI or Raise MS")
            Else
                .ForeColor = Color.Black
                TT.SetToolTip(nudVI, "")
            End If
        End With


        With nudVS
            .Increment = CDec(MA_D_S.VSInc)
            .DecimalPlaces = MA_D_S.VSDec
            .Minimum = CDec(MA_D_S.VSMin)
            .Maximum = CDec(MA_D_S.VSMax)
            .Value = CDec(mctsVS * UnitsScl)

            If bVelocityError(mctsVS) Then
                .ForeColor = Color.Red
                TT.SetToolTip(nudVS, "Vs Exceeds 3000 RPM; Lower VS or Raise MS")
            Else
                .ForeColor = Color.Black
                TT.SetToolTip(nudVS, "")
            End If
        End With


        With nudDist_Pos
            .Increment = CDec(MA_D_S.PInc)
            .DecimalPlaces = MA_D_S.PDec
            .Minimum = CDec(MA_D_S.PMin)
            .Maximum = CDec(MA_D_S.PMax)
            ' In RPM mode position uses only 1/MA_STPS_REV, matching the PMin/PMax set for case 2.
            If MA_UNITS = 2 Then
                .Value = CDec(mctsP * (1 / MA_STPS_REV))
            Else
                .Value = CDec(mctsP * UnitsScl)
            End If
        End With


        ' Pending window messages are processed here while bSetting is still True, before the flag
        ' is cleared.
        Application.DoEvents()
        bSetting = False
    End Sub

    ''' <summary>
    ''' The selected index becomes MA_MS and the text is parsed with Val, which reads the leading
    ''' number ("51200" gives 51200). The refresh runs only after load and outside a fill, so
    ''' populating the list does not redraw.
    ''' </summary>
    Private Sub cboStpsRev_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStpsRev.SelectedIndexChanged
        MA_MS = cboStpsRev.SelectedIndex
        MA_STPS_REV = Val(cboStpsRev.Text)

        If bLoaded And Not bFilling Then
            Debug.Print("cboStpsRev")
            Display_Units_MSel()
            Graph_Motion()
        End If
    End Sub

    ''' <summary>
    ''' Radio-style menu: all three items are unchecked, then the sender is checked. Checked and Tag
    ''' are reached late-bound, and Tag carries the graph index 0 to 2 that SetGraph expects.
    ''' </summary>
    Private Sub mnuGraphType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVelVsPos.Click, mnuVelVsTime.Click, mnuPosVsTime.Click

        mnuVelVsPos.Checked = False
        mnuVelVsTime.Checked = False
        mnuPosVsTime.Checked = False
        sender.checked = True
        MA_GRAPH = sender.tag
        SetGraph(MA_GRAPH)

        If bLoaded And Not bFilling Then Graph_Motion()
    End Sub
    ''' <summary>
    ''' Only the chart's main title changes; an index outside 0..2 leaves it empty.
    ''' </summary>
    Private Sub SetGraph(ByVal iGType As Integer)
        Dim sTitle As String = ""
        Select Case iGType
            Case 0
                sTitle = "Velocity vs Position"
            Case 1
                sTitle = "Velocity vs Time"
            Case 2
                sTitle = "Position vs Time"
        End Select

        ' Set Chart Titles
        chrtMotion.Titles("Title1").Text = sTitle

    End Sub
    ''' <summary>
    ''' Bound to MouseUp rather than Click. The sender's Tag becomes MA_UNITS. The labels and
    ''' controls are refreshed unconditionally, but the graph is redrawn only once the form is
    ''' loaded and not filling.
    ''' </summary>
    Private Sub mnuSetUnits(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCts.MouseUp, mnuRevs.MouseUp, mnuDegs.MouseUp, mnuRPM.MouseUp

        mnuCts.Checked = False
        mnuRevs.Checked = False
        mnuRPM.Checked = False
        mnuDegs.Checked = False
        sender.checked = True
        MA_UNITS = sender.tag

        Display_Units_MSel()
        If bLoaded And Not bFilling Then Graph_Motion()

    End Sub

    ''' <summary>
    ''' Stores the accel tweak at index nudAT.Value. When the accel and decel times are equal, the
    ''' same tweak is copied into the decel table and control, and both S-curve tables are rebuilt.
    ''' Example: with both times at 5, entering 3 sets MA_ATweak(5) and MA_DTweak(5) to 3.
    ''' </summary>
    Private Sub nudATweak_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudATweak.ValueChanged
        If bLoaded Then
            If Not bDblTweak Then
                MA_ATweak(nudAT.Value) = nudATweak.Value
                If nudAT.Value = nudDT.Value Then
                    bDblTweak = True
                    MA_DTweak(nudDT.Value) = nudATweak.Value
                    ' Writing nudDTweak raises its ValueChanged; bDblTweak is True at that moment,
                    ' so that handler skips its body and the two handlers do not call each other
                    ' endlessly.
                    nudDTweak.Value = nudATweak.Value
                    Fill_SCurve_AD_Table(False, CDec(mctsD), nudDT.Value, nudDJ.Value)
                    bDblTweak = False
                End If
                Fill_SCurve_AD_Table(True, CDec(mctsA), nudAT.Value, nudAJ.Value)
                If bLoaded And Not bFilling Then Graph_Motion()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the accel tweak handler with the roles swapped, guarded by the same bDblTweak
    ''' flag.
    ''' </summary>
    Private Sub nudDTweak_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDTweak.ValueChanged
        If bLoaded Then
            If Not bDblTweak Then
                MA_DTweak(nudDT.Value) = nudDTweak.Value
                If nudDT.Value = nudAT.Value Then
                    bDblTweak = True
                    MA_ATweak(nudAT.Value) = nudDTweak.Value
                    nudATweak.Value = nudDTweak.Value
                    Fill_SCurve_AD_Table(True, CDec(mctsA), nudAT.Value, nudAJ.Value)
                    bDblTweak = False
                End If
                Fill_SCurve_AD_Table(False, CDec(mctsD), nudDT.Value, nudDJ.Value)
                If bLoaded And Not bFilling Then Graph_Motion()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies MA_SEPS to the six entry controls. The Click handler sets MA_SEPS before changing
    ''' Checked, so the flag is already current when this fires; it fires only when the check state
    ''' actually changes.
    ''' </summary>
    Private Sub mnuThousands_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThousands.CheckStateChanged
        nudA.ThousandsSeparator = MA_SEPS
        nudD.ThousandsSeparator = MA_SEPS
        nudDist_Pos.ThousandsSeparator = MA_SEPS
        nudVI.ThousandsSeparator = MA_SEPS
        nudVM.ThousandsSeparator = MA_SEPS
        nudVS.ThousandsSeparator = MA_SEPS
    End Sub

    Private Sub mnuThousands_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuThousands.Click
        ' The new setting is the opposite of nudA's current separator state, not of the menu's
        ' check mark.
        If nudA.ThousandsSeparator Then MA_SEPS = False Else MA_SEPS = True
        mnuThousands.Checked = MA_SEPS
    End Sub

    Private Sub mnuColorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuColorize.Click
        ' Toggles colouring and redraws at once, with no bLoaded or bFilling check.
        If MA_COLOR Then MA_COLOR = False Else MA_COLOR = True
        mnuColorize.Checked = MA_COLOR
        Graph_Motion()
    End Sub

    Private Sub mnuCopy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuCopy.MouseUp
        ' Copies the numeric value of the last clicked result box: Val reads its leading number
        ' ("12.5 s" gives 12.5, non-numeric text gives 0), and the number is converted back to
        ' text for the clipboard.
        Clipboard.SetText(Val(SelectedText.Text))
    End Sub

    ''' <summary>
    ''' Example: pasting "-2500" into a control ranged 0..1000 gives Abs 2500, then Max(0, 2500) =
    ''' 2500, then Min(1000, 2500) = 1000. Non-numeric text gives Val 0 and so lands on the
    ''' control's Minimum.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        ' Abs drops the sign. A value outside the target control's range is limited to that
        ' range.
        If Clipboard.ContainsText Then SelectedNud.Value = CDec(Min(CDbl(SelectedNud.Maximum), Max(CDbl(SelectedNud.Minimum), Abs(Val(Clipboard.GetText)))))
    End Sub

    ''' <summary>
    ''' Records which read-out box was pressed last, so the copy menu knows its source.
    ''' </summary>
    Private Sub txtText_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDistTotal.MouseDown, txtTimeTotal.MouseDown, txtDistDecel.MouseDown, txtDistSlew.MouseDown, txtDistAccel.MouseDown, txtTimeDecel.MouseDown, txtTimeSlew.MouseDown, txtTimeAccel.MouseDown, txtVF.MouseDown
        SelectedText = sender
    End Sub


    ''' <summary>
    ''' Classifies each key before KeyPress sees it. Top-row and keypad digits, the keypad decimal,
    ''' the period and Backspace are accepted, and anything else sets bNotaNumber. Holding Shift
    ''' alone also rejects the key, so Shift+8 cannot enter "*".
    ''' </summary>
    Private Sub txtStpAngle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStpAngle.KeyDown
        bNotaNumber = False
        If e.KeyCode <> Keys.Decimal And _
            e.KeyCode <> Keys.OemPeriod Then
            If e.KeyCode < Keys.D0 Or e.KeyCode > Keys.D9 Then
                If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                    If e.KeyCode <> Keys.Back Then
                        bNotaNumber = True
                    End If
                End If
            End If
        End If
        If Control.ModifierKeys = Keys.Shift Then
            bNotaNumber = True
        End If
    End Sub


    ''' <summary>
    ''' Enter commits a non-empty numeric step angle. The steps-per-rev list is refilled, the saved
    ''' index is reselected, and MA_STPS_REV is recomputed from MSELs(MA_MS) rather than from the
    ''' combo text. MA_MTRENC is then derived from it, which is why the order matters. Example: 1.8
    ''' degrees gives 200 full steps, so an MSELs entry of 256 gives 51200 and a ratio of 51200 /
    ''' 4000 = 12.8.
    ''' </summary>
    Private Sub txtStpAngle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStpAngle.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtStpAngle.Text.Length > 0 And IsNumeric(txtStpAngle.Text) Then
                MA_SA = CDbl(txtStpAngle.Text)
                Fill_StpsPerRev(MA_SA)
                cboStpsRev.SelectedIndex = MA_MS
                MA_STPS_REV = (MSELs(MA_MS) * (360.0 / MA_SA))
                MA_MTRENC = MA_STPS_REV / (MA_ENCLINES * 4)
                Display_Units_MSel()
                Graph_Motion()
            End If
        Else
            ' Any other key flagged in KeyDown is consumed so it never reaches the text.
            If bNotaNumber Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Warns, by red text and a tooltip, when the typed angle is above 90 without blocking entry;
    ''' the value is only applied on Enter.
    ''' </summary>
    Private Sub txtStpAngle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStpAngle.KeyUp
        Dim stepangle As Double
        If txtStpAngle.Text.Length > 0 And IsNumeric(txtStpAngle.Text) Then
            stepangle = CDbl(txtStpAngle.Text)
            If stepangle > 90 Then
                txtStpAngle.ForeColor = Color.Red
                txtStpAngle.ToolTipText = "Step Angle Too Large"
            Else
                txtStpAngle.ForeColor = Color.Black
                txtStpAngle.ToolTipText = ""
            End If
        End If

    End Sub

    Private Sub txtStpAngle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtStpAngle.MouseDown
        txtStpAngle.SelectAll()
    End Sub

    ''' <summary>
    ''' Only in stand-alone mode: the current visibility of lblAF decides whether the tweak controls
    ''' are hidden or shown.
    ''' </summary>
    Private Sub lblAT_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAT.MouseDoubleClick
        If bStandAlone Then
            If lblAF.Visible Then bTweaks = False Else bTweaks = True
            Show_Hide_Tweaks(bTweaks)
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as the step angle box, except that the main-keyboard period is not in the
    ''' accepted set.
    ''' </summary>
    Private Sub txtEncLines_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEncLines.KeyDown
        bNotaNumber = False
        If e.KeyCode <> Keys.Decimal Then
            If e.KeyCode < Keys.D0 Or e.KeyCode > Keys.D9 Then
                If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                    If e.KeyCode <> Keys.Back Then
                        bNotaNumber = True
                    End If
                End If
            End If
        End If
        If Control.ModifierKeys = Keys.Shift Then
            bNotaNumber = True
        End If
    End Sub


    ''' <summary>
    ''' Enter converts the text with CInt, updates the motor-to-encoder ratio from the current
    ''' MA_STPS_REV, copies the lines to MA_ENCLINES and refreshes. Example: 51200 / (1000 * 4) =
    ''' 12.8. Handled is set so the Enter character itself is not inserted.
    ''' </summary>
    Private Sub txtEncLines_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEncLines.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtEncLines.Text.Length > 0 Then
                MA_LMMENCLINES = CInt(txtEncLines.Text)
                MA_MTRENC = MA_STPS_REV / (MA_LMMENCLINES * 4) '4x for detent counts
                MA_ENCLINES = MA_LMMENCLINES
                Fill_StpsPerRev(MA_SA)

                Display_Units_MSel()
            End If
            e.Handled = True
        Else
            If bNotaNumber Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Live check of the ratio the entry would give. Example: with MA_STPS_REV = 51200, 8000 lines
    ''' gives 51200 / 32000 = 1.6, below 2, so the box turns red; 1000 lines gives 12.8 and stays
    ''' black.
    ''' </summary>
    Private Sub txtEncLines_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEncLines.KeyUp
        Dim EncLines As Integer
        If txtEncLines.Text.Length > 0 And IsNumeric(txtEncLines.Text) Then
            EncLines = CInt(txtEncLines.Text)
            If MA_STPS_REV / (EncLines * 4) < 2.0 Then
                txtEncLines.ForeColor = Color.Red
                txtEncLines.ToolTipText = "Illegal Motor Count to Encoder Count Ratio; Increase MS or Decrease Encoder Lines"
            Else
                txtEncLines.ForeColor = Color.Black
                txtEncLines.ToolTipText = ""
            End If
        End If
    End Sub

    Private Sub txtenclines_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEncLines.MouseDown
        txtEncLines.SelectAll()
    End Sub

    ''' <summary>
    ''' Recomputes the ratio and copies the menu state into MA_ENCEN, refreshing only outside a
    ''' fill. The Click handler below toggles Checked, which raises this event first, so the graph
    ''' is redrawn after the units are updated.
    ''' </summary>
    Private Sub mnuEncEn_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEncEn.CheckStateChanged
        MA_MTRENC = MA_STPS_REV / (MA_ENCLINES * 4)
        MA_ENCEN = mnuEncEn.Checked
        If Not bFilling Then
            Fill_StpsPerRev(MA_SA)
            Display_Units_MSel()
        End If

    End Sub

    Private Sub mnuEncEn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEncEn.Click
        If Not mnuEncEn.Checked Then mnuEncEn.Checked = True Else mnuEncEn.Checked = False
        Graph_Motion()
    End Sub

    ''' <summary>
    ''' Acts only when MA_DRVTYP is 1, so the other drive menus being unchecked here raise their own
    ''' handlers without effect. Fixed encoder lines and step angle are loaded and the entry menus
    ''' disabled. Fill_StpsPerRev runs with MA_ENCEN forced False and the saved state is restored
    ''' afterwards. Example: an MSELs entry of 256 gives 256 * 200 / 4000 = 12.8.
    ''' </summary>
    Private Sub mnuLMD_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLMD.CheckStateChanged
        If MA_DRVTYP = 1 And Not bFilling Then
            mnuCyriRio.Checked = False
            mnuLMM.Checked = False
            mnuStpAngle.Enabled = False
            mnuEncLines.Enabled = False
            MA_ENCLINES = 1000      'Lmd 1000 Encoder Lines
            MA_SA = 1.8             'LMD 1.8 Stp Angle
            Dim Lstate As Boolean = MA_ENCEN
            MA_ENCEN = False
            Fill_StpsPerRev(MA_SA)
            MA_ENCEN = Lstate
            MA_MTRENC = MSELs(MA_MS) * (360.0 / MA_SA) / (MA_ENCLINES * 4)
            Display_Units_MSel()
        End If
    End Sub

    ''' <summary>
    ''' MA_DRVTYP must be set before Checked, because the CheckStateChanged handler tests it.
    ''' Checking an already checked item raises no event, so reselecting the same drive only
    ''' redraws.
    ''' </summary>
    Private Sub mnuLMD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLMD.Click
        MA_DRVTYP = 1
        mnuLMD.Checked = True
        Graph_Motion()
    End Sub

    ''' <summary>
    ''' Drive type 4 re-enables step angle and encoder entry, takes the lines from MA_LMMENCLINES
    ''' and the angle from the text box, then follows the same fill-and-ratio sequence as the other
    ''' drive types.
    ''' </summary>
    Private Sub mnuLMM_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLMM.CheckStateChanged
        If MA_DRVTYP = 4 And Not bFilling Then
            mnuLMD.Checked = False
            mnuCyriRio.Checked = False
            mnuStpAngle.Enabled = True
            mnuEncLines.Enabled = True
            txtEncLines.Text = MA_LMMENCLINES.ToString
            MA_ENCLINES = MA_LMMENCLINES
            MA_SA = CDbl(txtStpAngle.Text)
            Dim Lstate As Boolean = MA_ENCEN
            MA_ENCEN = False
            Fill_StpsPerRev(MA_SA)
            MA_ENCEN = Lstate
            MA_MTRENC = MSELs(MA_MS) * (360.0 / MA_SA) / (MA_ENCLINES * 4)
            Display_Units_MSel()
        End If
    End Sub

    Private Sub mnuLMM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLMM.Click
        MA_DRVTYP = 4
        mnuLMM.Checked = True
        Graph_Motion()
    End Sub

    ''' <summary>
    ''' Drive type 6 uses 512 lines at 1.8 degrees. Example: an MSELs entry of 256 gives 51200 /
    ''' (512 * 4) = 25 motor counts per encoder count.
    ''' </summary>
    Private Sub mnuCyriRio_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCyriRio.CheckStateChanged
        If MA_DRVTYP = 6 And Not bFilling Then
            mnuLMM.Checked = False
            mnuLMD.Checked = False
            mnuStpAngle.Enabled = False
            mnuEncLines.Enabled = False
            MA_ENCLINES = 512       'ML Resolver 512
            MA_SA = 1.8
            Dim Lstate As Boolean = MA_ENCEN
            MA_ENCEN = False
            Fill_StpsPerRev(MA_SA)
            MA_ENCEN = Lstate
            MA_MTRENC = MSELs(MA_MS) * (360.0 / MA_SA) / (MA_ENCLINES * 4)
            Display_Units_MSel()
        End If
    End Sub

    Private Sub mnuCyriRio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCyriRio.Click
        MA_DRVTYP = 6
        mnuCyriRio.Checked = True
        Graph_Motion()
    End Sub

    ''' <summary>
    ''' Renders the chart to PNG in a memory stream and builds a Bitmap from it for the clipboard.
    ''' The stream is left open, which a Bitmap loaded from a stream requires.
    ''' </summary>
    Private Sub mnuCopyChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyChart.Click
        Dim bm As Bitmap
        Dim ms As IO.MemoryStream = New IO.MemoryStream()
        chrtMotion.SaveImage(ms, Drawing.Imaging.ImageFormat.Png)
        bm = New Bitmap(ms)
        Clipboard.SetDataObject(bm)
    End Sub
End Class
