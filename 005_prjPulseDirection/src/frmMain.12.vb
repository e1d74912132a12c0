' Each handler keeps a pending "new" field for one device setting next to its stored value and
' colors the setting's display by comparing the two: blue while they differ, black once they
' match, red when typed input is rejected. The stored values, range constants, lookup arrays and
' BuildAttnOut belong to the rest of the class; these handlers only read them and write the
' pending fields. Up-down controls push their value into a text box and a pending field. Several
' text boxes push valid typed values back into their up-down, so the two controls keep each other
' in step. Radio groups and check boxes turn the current selection into a numeric code.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also bound to Click, so clicking the control refreshes the text and color even when the
    ''' value does not change.
    ''' </summary>
    Private Sub nupdnCT_ValueChanged(sender As Object, e As EventArgs) Handles nupdnCT.ValueChanged, nupdnCT.Click
        txtCT.Text = Format(nupdnCT.Value)
        ' The blue is set after the text because writing txtCT.Text runs txtCT_TextChanged, which
        ' also turns the text blue; with this order the match test below has the last word on the
        ' color.
        txtCT.ForeColor = Color.Blue
        u16CTnew = nupdnCT.Value
        If u16CTnew = u16CT Then txtCT.ForeColor = Color.Black
    End Sub

    Private Sub nupdnCB_ValueChanged(sender As Object, e As EventArgs) Handles nupdnCB.ValueChanged, nupdnCB.Click
        ' The up-down value is used directly as an index into strCBarray, so the control's Minimum
        ' and Maximum must stay inside that array's bounds.
        txtCB.Text = strCBarray(nupdnCB.Value)
        txtCB.ForeColor = Color.Blue
        iCBnew = nupdnCB.Value
        If iCBnew = iCB Then txtCB.ForeColor = Color.Black
    End Sub

    Private Sub nupdnLD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnLD.ValueChanged, nupdnLD.Click
        txtLD.Text = Format(nupdnLD.Value)
        txtLD.ForeColor = Color.Blue
        intLDnew = nupdnLD.Value
        If intLDnew = intLD Then txtLD.ForeColor = Color.Black
    End Sub

    Private Sub nupdnLG_ValueChanged(sender As Object, e As EventArgs) Handles nupdnLG.ValueChanged, nupdnLG.Click
        txtLG.Text = Format(nupdnLG.Value)
        txtLG.ForeColor = Color.Blue
        intLGnew = nupdnLG.Value
        If intLGnew = intLG Then txtLG.ForeColor = Color.Black
    End Sub

    Private Sub nupdnMF_ValueChanged(sender As Object, e As EventArgs) Handles nupdnMF.ValueChanged, nupdnMF.Click
        txtMF.Text = Format(nupdnMF.Value)
        txtMF.ForeColor = Color.Blue
        intMFnew = nupdnMF.Value
        If intMFnew = intMF Then txtMF.ForeColor = Color.Black
    End Sub

    Private Sub nupdnLT_ValueChanged(sender As Object, e As EventArgs) Handles nupdnLT.ValueChanged, nupdnLT.Click
        txtLT.Text = Format(nupdnLT.Value)
        txtLT.ForeColor = Color.Blue
        u16LTnew = nupdnLT.Value
        If u16LTnew = u16LT Then txtLT.ForeColor = Color.Black
    End Sub

    Private Sub nupdnMU_ValueChanged(sender As Object, e As EventArgs) Handles nupdnMU.ValueChanged, nupdnMU.Click
        txtMU.Text = strMUarray(nupdnMU.Value)
        txtMU.ForeColor = Color.Blue
        chkMU.Enabled = True
        ' Val of a Boolean gives -1 for True and 0 for False, so multiplying by -1 encodes the
        ' check box as 1 or 0; for example, index 3 with the box checked gives "3,1". The stored
        ' strMU must use the same "index,flag" form for the match test to turn the text black.
        strMUnew = Format(nupdnMU.Value) + "," + Format(Val(chkMU.Checked) * -1)
        If strMUnew = strMU Then txtMU.ForeColor = Color.Black
    End Sub

    Private Sub chkMU_CheckedChanged(sender As Object, e As EventArgs) Handles chkMU.CheckedChanged
        ' Only the pending string is rebuilt here; txtMU keeps its color until the next nupdnMU
        ' event runs the comparison.
        strMUnew = Format(nupdnMU.Value) + "," + Format(Val(chkMU.Checked) * -1)
    End Sub

    Private Sub nupdnSS_ValueChanged(sender As Object, e As EventArgs) Handles nupdnSS.ValueChanged, nupdnSS.Click
        ' Formatting with "0" shows the value with no decimal places.
        txtSS.Text = nupdnSS.Value.ToString("0")
        txtSS.ForeColor = Color.Blue
        intSSnew = nupdnSS.Value
        If Not blnMDT Then
            ' The tooltip converts the step setting into a maximum frequency: the step is
            ' value*50+100 ns, and the code takes the reciprocal, divides by 1000 for kHz and
            ' halves it, so value 0 gives 100 ns and 5000.000 kHz, and value 2 gives 200 ns and
            ' 2500.000 kHz. blnMDT chooses only the heading text, not the formula.
            tooltip1.SetToolTip(txtSS, "               System Speed" + vbCrLf + " 'Maximum system reaction time'." + vbCrLf + "            <Clock step width>" + vbCrLf + "                " + Format(1 / ((nupdnSS.Value * 50 + 100) * 0.000000001) / 1000 / 2, "0.000") + "kHz" + vbCrLf + "              <Max. freq.>" + vbCrLf + "<double click for time/freq. display toggle>")
        Else
            tooltip1.SetToolTip(txtSS, "               Torque Speed" + vbCrLf + " 'Maximum system reaction time'." + vbCrLf + "            <Clock step width>" + vbCrLf + "                " + Format(1 / ((nupdnSS.Value * 50 + 100) * 0.000000001) / 1000 / 2, "0.000") + "kHz" + vbCrLf + "              <Max. freq.>" + vbCrLf + "<double click for time/freq. display toggle>")
        End If
        If intSSnew = intSS Then txtSS.ForeColor = Color.Black
    End Sub

    Private Sub nupdnTQ_ValueChanged(sender As Object, e As EventArgs) Handles nupdnTQ.ValueChanged, nupdnTQ.Click
        txtTQ.Text = Format(nupdnTQ.Value) + " %"
        txtTQ.ForeColor = Color.Blue
        iTQnew = nupdnTQ.Value
        If iTQnew = iTQ Then txtTQ.ForeColor = Color.Black
    End Sub

    Private Sub nupdnBD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnBD.ValueChanged, nupdnBD.Click
        txtBD.Text = strBDarray(nupdnBD.Value)
        txtBD.ForeColor = Color.Blue
        ' The pending value is the first two characters of the chosen entry, not the up-down
        ' index, so intBD must be stored in the same form for the match test to work.
        intBDnew = Strings.Left(strBDarray(nupdnBD.Value), 2)
        If intBDnew = intBD Then txtBD.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Both radios raise this handler when the selection switches, once for the button being
    ''' cleared and once for the button being set; the result depends only on radPYenb.Checked, so
    ''' both calls compute the same code.
    ''' </summary>
    Private Sub radPYdis_CheckedChanged(sender As Object, e As EventArgs) Handles radPYdis.CheckedChanged, radPYenb.CheckedChanged
        fraPY.ForeColor = Color.Blue
        If radPYenb.Checked Then
            iPYnew = 1
        Else
            iPYnew = 0
        End If
        If iPYnew = iPY Then fraPY.ForeColor = Color.Black
    End Sub

    Private Sub radQDenb_CheckedChanged(sender As Object, e As EventArgs) Handles radQDenb.CheckedChanged, radQDdis.CheckedChanged
        fraQD.ForeColor = Color.Blue
        If radQDenb.Checked Then
            iQDnew = 1
        Else
            iQDnew = 0
        End If
        If iQDnew = iQD Then fraQD.ForeColor = Color.Black
    End Sub

    Private Sub radDGenb_CheckedChanged(sender As Object, e As EventArgs) Handles radDGenb.CheckedChanged, radDGdis.CheckedChanged
        fraDG.ForeColor = Color.Blue
        ' This group is inverted compared with the other enable/disable groups: the enabled button
        ' maps to 0 and the disabled one to 1.
        If radDGenb.Checked Then
            iDGnew = 0
        Else
            iDGnew = 1
        End If
        If iDGnew = iDG Then fraDG.ForeColor = Color.Black
    End Sub

    Private Sub nupdnEM_ValueChanged(sender As Object, e As EventArgs) Handles nupdnEM.ValueChanged, nupdnEM.Click
        txtEM.Text = strEMarray(nupdnEM.Value)
        txtEM.ForeColor = Color.Blue
        ' CInt of the first character requires every strEMarray entry to start with a digit,
        ' otherwise the conversion throws.
        iEMnew = CInt(Strings.Left(strEMarray(nupdnEM.Value), 1))
        If iEMnew = iEM Then txtEM.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Also bound to KeyPress, which is raised before the typed character reaches the text box, so
    ''' on that path the check sees the text as it was before the keystroke. Empty text skips all
    ''' checks and leaves the color blue.
    ''' </summary>
    Private Sub txtDN_TextChanged(sender As Object, e As EventArgs) Handles txtDN.TextChanged, txtDN.KeyPress
        txtDN.ForeColor = Color.Blue
        If Not txtDN.Text = "" Then
            ' The outer test rejects a first character outside codes 48 to 122, except "!" (33).
            ' Characters inside that span that are neither digits nor letters, such as "_" (95) or
            ' ":" (58), pass this test but land in the final Else below and are marked red.
            If (Asc(Mid(txtDN.Text, 1, 1)) < 48 Or Asc(Mid(txtDN.Text, 1, 1)) > 122) And Not (Asc(txtDN.Text) = 33) Then
                txtDN.ForeColor = Color.Red
            Else
                If Asc(Mid(txtDN.Text, 1, 1)) > 47 And Asc(Mid(txtDN.Text, 1, 1)) < 58 Then 'char. 0-9
                    strDNnew = txtDN.Text
                ElseIf Asc(Mid(txtDN.Text, 1, 1)) > 64 And Asc(Mid(txtDN.Text, 1, 1)) < 91 Then 'char. A-Z
                    strDNnew = txtDN.Text
                ElseIf Asc(Mid(txtDN.Text, 1, 1)) > 96 And Asc(Mid(txtDN.Text, 1, 1)) < 123 Then 'char. a-z
                    strDNnew = txtDN.Text
                ElseIf Asc(Mid(txtDN.Text, 1, 1)) = 33 Then ' ! char
                    ' A leading "!" is accepted and shown black, but strDNnew is not updated, so
                    ' the previous pending value stays in place.
                    txtDN.ForeColor = Color.Black
                Else
                    txtDN.ForeColor = Color.Red
                End If
            End If
            ' Red takes priority: text is only turned black when it matches the stored value and
            ' was not rejected above.
            If strDNnew = strDN AndAlso txtDN.ForeColor <> Color.Red Then txtDN.ForeColor = Color.Black
        End If
    End Sub

    Private Sub radCntCenb_CheckedChanged(sender As Object, e As EventArgs) Handles radCntCenb.CheckedChanged, radCntCdis.CheckedChanged, radCntCaddy.CheckedChanged
        fraContC.ForeColor = Color.Blue
        ' Select Case True picks the first radio that is checked. Case Else falls back to 0 for
        ' the moment during a switch when no button in the group is checked yet.
        Select Case True
            Case radCntCdis.Checked : iCEnew = 0
            Case radCntCenb.Checked : iCEnew = 1
            Case radCntCaddy.Checked : iCEnew = 2
            Case Else : iCEnew = 0
        End Select
        If iCEnew = iCE Then fraContC.ForeColor = Color.Black
    End Sub

    Private Sub radCKoff_CheckedChanged(sender As Object, e As EventArgs) Handles radCKoff.CheckedChanged, radCK1.CheckedChanged, radCK2.CheckedChanged
        fraCheckSum.ForeColor = Color.Blue
        Select Case True
            Case radCKoff.Checked : iCKnew = 0
            Case radCK1.Checked : iCKnew = 1
            Case radCK2.Checked : iCKnew = 2
            Case Else : iCKnew = 0
        End Select
        If iCKnew = iCK Then fraCheckSum.ForeColor = Color.Black
    End Sub

    Private Sub radES0_CheckedChanged(sender As Object, e As EventArgs) Handles radES0.CheckedChanged, radES1.CheckedChanged, radES2.CheckedChanged, radES3.CheckedChanged
        fraES.ForeColor = Color.Blue
        ' There is no Case Else, so if no button is checked, iESnew keeps its previous value.
        Select Case True
            Case radES0.Checked : iESnew = 0
            Case radES1.Checked : iESnew = 1
            Case radES2.Checked : iESnew = 2
            Case radES3.Checked : iESnew = 3
        End Select
        If iESnew = iES Then fraES.ForeColor = Color.Black
    End Sub

    Private Sub nupdnSP_ValueChanged(sender As Object, e As EventArgs) Handles nupdnSP.ValueChanged, nupdnSP.Click
        txtSP.Text = Format(nupdnSP.Value)
        txtSP.ForeColor = Color.Blue
        iSPnew = nupdnSP.Value
        If iSPnew = iSP Then txtSP.ForeColor = Color.Black
    End Sub

    Private Sub nupdnID_ValueChanged(sender As Object, e As EventArgs) Handles nupdnID.ValueChanged, nupdnID.Click
        txtID.Text = Format(nupdnID.Value, "YES/NO")
        txtID.ForeColor = Color.Blue
        iIDnew = nupdnID.Value
        If iIDnew = iID Then txtID.ForeColor = Color.Black
    End Sub

    Private Sub nupdnDD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnDD.ValueChanged, nupdnDD.Click
        txtDD.Text = Format(nupdnDD.Value) + " mS"
        txtDD.ForeColor = Color.Blue
        iDDnew = nupdnDD.Value
        If iDDnew = iDD Then txtDD.ForeColor = Color.Black
    End Sub

    Private Sub nupdnSD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnSD.ValueChanged, nupdnSD.Click
        txtSD.Text = Format(nupdnSD.Value) + " mS"
        txtSD.ForeColor = Color.Blue
        iSDnew = nupdnSD.Value
        If iSDnew = iSD Then txtSD.ForeColor = Color.Black
    End Sub

    Private Sub nupdnCW_ValueChanged(sender As Object, e As EventArgs) Handles nupdnCW.ValueChanged, nupdnCW.Click
        ' The display shows the step width in ns, value*50+100; for example, 4 gives "300 nS", and
        ' the tooltip shows 1666.667 kHz for it, using the same formula as nupdnSS.
        txtCW.Text = Format((nupdnCW.Value * 50) + 100) + " nS"
        txtCW.ForeColor = Color.Blue
        iCWnew = nupdnCW.Value
        tooltip1.SetToolTip(txtCW, "Maximum system reaction time." + vbCrLf + "            <Clock step width>" + vbCrLf + "            " + Format(1 / ((nupdnCW.Value * 50 + 100) * 0.000000001) / 1000 / 2, "0.000") + "kHz" + vbCrLf + "           <Max. freq.>")
        If iCWnew = iCW Then txtCW.ForeColor = Color.Black
    End Sub

    Private Sub chkIA_CheckedChanged(sender As Object, e As EventArgs) Handles chkIA.CheckedChanged
        iIAnew = 0
        If chkIA.Checked Then iIAnew = 1
        ' The pending value is computed before the color is chosen, and the color is set directly
        ' in both branches instead of starting from blue; the result is the same as in the other
        ' handlers.
        If iIAnew <> iIA Then
            fraIA.ForeColor = Color.Blue
        Else
            fraIA.ForeColor = Color.Black
        End If
    End Sub

    Private Sub chkAO1_CheckedChanged(sender As Object, e As EventArgs) Handles chkAO128.CheckedChanged, chkAO64.CheckedChanged, chkAO32.CheckedChanged,
        chkAO16.CheckedChanged, chkAO8.CheckedChanged, chkAO4.CheckedChanged, chkAO2.CheckedChanged, chkAO1.CheckedChanged, chkAO16384.CheckedChanged,
        chkAO8192.CheckedChanged, chkAO4096.CheckedChanged, chkAO2048.CheckedChanged, chkAO1024.CheckedChanged, chkAO512.CheckedChanged, chkAO256.CheckedChanged
        ' Any one of the fifteen bit-weighted boxes, from 1 to 16384, recomputes the whole pending
        ' value through BuildAttnOut, so the handler does not depend on which box raised the
        ' event.
        intAOnew = BuildAttnOut()
        fraAO.ForeColor = Color.Blue
        If intAOnew = intAO Then fraAO.ForeColor = Color.Black
    End Sub

    Private Sub radDEenb_CheckedChanged(sender As Object, e As EventArgs) Handles radDEenb.CheckedChanged, radDEdis.CheckedChanged
        fraDE.ForeColor = Color.Blue
        If radDEenb.Checked Then
            iDEnew = 1
        Else
            iDEnew = 0
        End If
        If iDEnew = iDE Then fraDE.ForeColor = Color.Black
    End Sub

    Private Sub nupdnMT_ValueChanged(sender As Object, e As EventArgs) Handles nupdnMT.ValueChanged, nupdnMT.Click
        txtMT.Text = Format(nupdnMT.Value)
        txtMT.ForeColor = Color.Blue
        u16MTnew = nupdnMT.Value
        If u16MTnew = u16MT Then txtMT.ForeColor = Color.Black
    End Sub

    Private Sub nupdnA_ValueChanged(sender As Object, e As EventArgs) Handles nupdnA.ValueChanged, nupdnA.Click
        txtA.Text = Format(nupdnA.Value)
        txtA.ForeColor = Color.Blue
        intAnew = nupdnA.Value
        If intAnew = intA Then txtA.ForeColor = Color.Black
    End Sub

    Private Sub nupdnD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnD.ValueChanged, nupdnD.Click
        txtD.Text = Format(nupdnD.Value)
        txtD.ForeColor = Color.Blue
        intDnew = nupdnD.Value
        If intDnew = intD Then txtD.ForeColor = Color.Black
    End Sub

    Private Sub nupdnVI_ValueChanged(sender As Object, e As EventArgs) Handles nupdnVI.ValueChanged, nupdnVI.Click
        txtVI.Text = Format(nupdnVI.Value)
        txtVI.ForeColor = Color.Blue
        intVInew = nupdnVI.Value
        If intVInew = intVI Then txtVI.ForeColor = Color.Black
    End Sub

    Private Sub nupdnVM_ValueChanged(sender As Object, e As EventArgs) Handles nupdnVM.ValueChanged, nupdnVM.Click
        txtVM.Text = Format(nupdnVM.Value)
        txtVM.ForeColor = Color.Blue
        intVMnew = nupdnVM.Value
        If intVMnew = intVM Then txtVM.ForeColor = Color.Black
    End Sub

    Private Sub nupdnAF_ValueChanged(sender As Object, e As EventArgs) Handles nupdnAF.ValueChanged, nupdnAF.Click
        txtAF.Text = Format(nupdnAF.Value)
        txtAF.ForeColor = Color.Blue
        iAFnew = nupdnAF.Value
        If iAFnew = iAF Then txtAF.ForeColor = Color.Black
    End Sub

    Private Sub nupdnAC_ValueChanged(sender As Object, e As EventArgs) Handles nupdnAC.ValueChanged, nupdnAC.Click
        txtAC.Text = Format(nupdnAC.Value)
        txtAC.ForeColor = Color.Blue
        ' The count must stay strictly below the value shown in txtAF; for example, with AF at 10,
        ' an AC of 10 is shown red. While it is red, iACnew keeps its last accepted value.
        If Val(txtAC.Text) >= Val(txtAF.Text) Then
            txtAC.ForeColor = Color.Red
        Else
            iACnew = nupdnAC.Value
            If iACnew = iAC Then txtAC.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nupdnAD_ValueChanged(sender As Object, e As EventArgs) Handles nupdnAD.ValueChanged, nupdnAD.Click
        txtAD.Text = Format(nupdnAD.Value)
        txtAD.ForeColor = Color.Blue
        iADnew = nupdnAD.Value
        If iADnew = iAD Then txtAD.ForeColor = Color.Black
    End Sub

    Private Sub nupdnAA_ValueChanged(sender As Object, e As EventArgs) Handles nupdnAA.ValueChanged, nupdnAA.Click
        txtAA.Text = Format(nupdnAA.Value)
        txtAA.ForeColor = Color.Blue
        iAAnew = nupdnAA.Value
        If iAAnew = iAA Then txtAA.ForeColor = Color.Black
    End Sub

    Private Sub radAM0_CheckedChanged(sender As Object, e As EventArgs) Handles radAM0.CheckedChanged, radAM1.CheckedChanged, radAM2.CheckedChanged, radAM3.CheckedChanged
        Select Case True
            ' The code is read from each radio's Tag through an implicit conversion, so every Tag
            ' in the group must hold a numeric value. With no Case Else, iAMnew is unchanged if no
            ' button is checked.
            Case radAM0.Checked : iAMnew = radAM0.Tag
            Case radAM1.Checked : iAMnew = radAM1.Tag
            Case radAM2.Checked : iAMnew = radAM2.Tag
            Case radAM3.Checked : iAMnew = radAM3.Tag
        End Select
        fraAM.ForeColor = Color.Blue
        If iAMnew = iAM Then fraAM.ForeColor = Color.Black
    End Sub

    Private Sub txtCT_TextChanged(sender As Object, e As EventArgs) Handles txtCT.TextChanged, txtCT.KeyPress
        txtCT.ForeColor = Color.Blue
        ' For text that is not numeric, the up-down is first forced to Maximum and then to u16CT.
        ' The first step makes sure the value really changes, so the second assignment raises
        ' ValueChanged and txtCT is rewritten with the stored value even when the up-down already
        ' held it.
        If Not IsNumeric(txtCT.Text) Then
            nupdnCT.Value = nupdnCT.Maximum
            nupdnCT.Value = u16CT
            Exit Sub
        ElseIf Val(txtCT.Text) < Val(CT_MIN) Or Val(txtCT.Text) > Val(CT_MAX) Then
            txtCT.ForeColor = Color.Red
        Else
            ' Writing the value raises nupdnCT_ValueChanged, which reformats the text and recolors
            ' it against u16CT; that handler's text write then reassigns the same value here,
            ' which raises no further event, so the loop ends.
            nupdnCT.Value = Val(txtCT.Text)
        End If
    End Sub

    Private Sub txtLD_TextChanged(sender As Object, e As EventArgs) Handles txtLD.TextChanged, txtLD.KeyPress
        txtLD.ForeColor = Color.Blue
        ' The same restore-then-validate pattern as txtCT, with intLD as the value restored for
        ' text that is not numeric.
        If Not IsNumeric(txtLD.Text) Then
            nupdnLD.Value = nupdnLD.Maximum
            nupdnLD.Value = intLD
            Exit Sub
        ElseIf Val(txtLD.Text) < LD_MIN Or Val(txtLD.Text) > LD_MAX Then
            txtLD.ForeColor = Color.Red
        Else
            nupdnLD.Value = Val(txtLD.Text)
        End If
    End Sub

    Private Sub txtLG_TextChanged(sender As Object, e As EventArgs) Handles txtLG.TextChanged, txtLG.KeyPress
        txtLG.ForeColor = Color.Blue
        ' The same pattern again, with intLG as the value restored for text that is not numeric.
        If Not IsNumeric(txtLG.Text) Then
            nupdnLG.Value = nupdnLG.Maximum
            nupdnLG.Value = intLG
            Exit Sub
        ElseIf Val(txtLG.Text) < LG_MIN Or Val(txtLG.Text) > LG_MAX Then
            txtLG.ForeColor = Color.Red
        Else
            nupdnLG.Value = Val(txtLG.Text)
        End If
    End Sub

    Private Sub txtMF_TextChanged(sender As Object, e As EventArgs) Handles txtMF.TextChanged, txtMF.KeyPress
        txtMF.ForeColor = Color.Blue
        ' The same pattern, with intMF as the value restored for text that is not numeric.
        If Not IsNumeric(txtMF.Text) Then
            nupdnMF.Value = nupdnMF.Maximum
            nupdnMF.Value = intMF
            Exit Sub
        ElseIf Val(txtMF.Text) < MF_MIN Or Val(txtMF.Text) > MF_MAX Then
            txtMF.ForeColor = Color.Red
        Else
            nupdnMF.Value = Val(txtMF.Text)
        End If
    End Sub

    Private Sub txtLT_TextChanged(sender As Object, e As EventArgs) Handles txtLT.TextChanged, txtLT.KeyPress
        txtLT.ForeColor = Color.Blue
        ' The same pattern, with u16LT as the value restored for text that is not numeric.
        If Not IsNumeric(txtLT.Text) Then
            nupdnLT.Value = nupdnLT.Maximum
            nupdnLT.Value = u16LT
            Exit Sub
        ElseIf Val(txtLT.Text) < LT_MIN Or Val(txtLT.Text) > LT_MAX Then
            txtLT.ForeColor = Color.Red
        Else
            nupdnLT.Value = Val(txtLT.Text)
        End If
    End Sub

    Private Sub txtAF_TextChanged(sender As Object, e As EventArgs) Handles txtAF.TextChanged, txtAF.KeyPress
        txtAF.ForeColor = Color.Blue
        ' The same pattern, with iAF as the value restored for text that is not numeric. A valid
        ' change here does not recheck txtAC against the new AF value.
        If Not IsNumeric(txtAF.Text) Then
            nupdnAF.Value = nupdnAF.Maximum
            nupdnAF.Value = iAF
            Exit Sub
        ElseIf Val(txtAF.Text) < AF_MIN Or Val(txtAF.Text) > AF_MAX Then
            txtAF.ForeColor = Color.Red
        Else
            nupdnAF.Value = Val(txtAF.Text)
        End If
    End Sub

    Private Sub txtAC_TextChanged(sender As Object, e As EventArgs) Handles txtAC.TextChanged, txtAC.KeyPress
        txtAC.ForeColor = Color.Blue
        If Not IsNumeric(txtAC.Text) Then
            nupdnAC.Value = nupdnAC.Maximum
            nupdnAC.Value = iAC
            Exit Sub
        ElseIf Val(txtAC.Text) < AC_MIN Or Val(txtAC.Text) >= Val(txtAF.Text) Then
            txtAC.ForeColor = Color.Red
        Else
            nupdnAC.Value = Val(txtAC.Text)
        End If
    End Sub

    Private Sub txtAD_TextChanged(sender As Object, e As EventArgs) Handles txtAD.TextChanged, txtAD.KeyPress
        txtAD.ForeColor = Color.Blue
        ' The same pattern as the other numeric text boxes, with iAD as the value restored and
        ' AD_MIN..AD_MAX as the accepted range.
        If Not IsNumeric(txtAD.Text) Then
            nupdnAD.Value = nupdnAD.Maximum
            nupdnAD.Value = iAD
            Exit Sub
        ElseIf Val(txtAD.Text) < AD_MIN Or Val(txtAD.Text) > AD_MAX Then
            txtAD.ForeColor = Color.Red
        Else
            nupdnAD.Value = Val(txtAD.Text)
        End If
    End Sub

End Class
