' Pushes each saved "prev" setting back to the device over the serial port, mostly only where the
' saved value differs from the current one. Each write sends "XX=value" with the current
' terminator character, waits 150 ms, and then calls VerifyWrite. The color VerifyWrite returns
' goes onto the matching control, and the command is appended to txtDefaults as a log. The
' device's error register is read before and after the writes, and the error frame is shown if it
' is nonzero. The progress bar steps through 1, 25, 50, 75 and 100 while the form-level current,
' previous and flag fields, such as iMsgTerm and blnParty, are read and updated along the way.
Imports System.IO.Ports
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Restore menu selection"
    'Purpose   : Restore all previous values 
    'Accepts   : N/A
    'Returns   : N/A

    Public Sub Previous()
        ' Set True before any write and passed to every VerifyWrite call in this routine.
        Dim bytPrevStatus As Boolean
        Dim errMsg As Exception
        Dim objColor As Color
        bytPrevStatus = True

        ' The Catch is empty, so any exception skips every remaining write and the second error
        ' check without a message. The progress bar is still finished and the restore option still
        ' turned off below.
        Try
            ' Starts a new line so this run's log of sent commands is separated from whatever
            ' txtDefaults already holds.
            txtDefaults.Text = txtDefaults.Text & vbCrLf

            'Before anything get the Error
            serWrite("PR ER" & Chr(iMsgTerm))
            ' Gives the device 150 ms to answer before serRead collects the reply.
            Call msDelay(150)
            ' Val parses only the leading number of the reply, so a reply such as "3 ..." counts
            ' as error 3 and shows the error frame.
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                'Reset it back to default. A little confusing even for me 
                mnuFaultFrame.Checked = True
            End If

            'Display to user the device will be written to
            ssbProgBar.Visible = True
            ' Value 1 rather than 0 so the bar is visibly started; it is raised to 25, 50 and 75
            ' at fixed points, not per parameter.
            ssbProgBar.Value = 1
            ssbProgBar.ForeColor = Drawing.Color.Blue
            lblDLstatus.Text = "Status: Writing"
            ' Reads and discards whatever is left in the receive buffer so leftovers from the
            ' error query are not mixed into the first VerifyWrite reply.
            Garbage = serRead()

            Call msDelay(50)
            ' Every block below follows this pattern: compare current with saved, send only if
            ' different, wait, verify, log. For example, iMM=2 and iMMprev=0 with iMsgTerm=13
            ' sends "MM=0" followed by Chr(13). Each differing parameter costs at least 150 ms, so
            ' ten changes add about 1.5 s.
            If iMM <> iMMprev Then
                serWrite("MM=" & Format(iMMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                ' VerifyWrite is called after the delay so the device's answer to this command is
                ' what it checks; the returned color marks the control that shows this setting.
                fraAppSelect.ForeColor = VerifyWrite("MM=", bytPrevStatus)   '**** pass
                txtDefaults.Text = txtDefaults.Text & "MM=" & Format(iMMprev) & vbCrLf
            End If

            ' When this write comes back Blue, blnAskPWRcycle is set. The flag is only ever set
            ' here, never cleared.
            If intBD <> intBDprev Then
                serWrite("BD=" & Format(intBDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                ' The color is stored on txtBD first and then tested on the next lines, so the
                ' power-cycle flag follows the verification result.
                txtBD.ForeColor = VerifyWrite("BD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "BD=" & Format(intBDprev) & vbCrLf
                'BD change requires POWER CYCLE!
                If txtBD.ForeColor = Drawing.Color.Blue Then blnAskPWRcycle = True
            End If

            If iCE <> iCEprev Then
                serWrite("CE=" & Format(iCEprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraContC.ForeColor = VerifyWrite("CE=", bytPrevStatus)  '**** pass
                txtDefaults.Text = txtDefaults.Text & "CE=" & Format(iCEprev) & vbCrLf
            End If

            If iCK <> iCKprev Then
                serWrite("CK=" & Format(iCKprev) & Chr(iMsgTerm))
                Call msDelay(150)
                ' Any nonzero saved value enables blnCKenb (2 gives True, 0 gives False). The flag
                ' is updated after the command is sent but before VerifyWrite, so verification
                ' already runs with the restored checksum state.
                If iCKprev <> 0 Then
                    blnCKenb = True
                Else
                    blnCKenb = False
                End If
                fraCheckSum.ForeColor = VerifyWrite("CK=", bytPrevStatus)
                txtDefaults.Text = txtDefaults.Text & "CK=" & Format(iCKprev) & vbCrLf
            End If

            If iDG <> iDGprev Then
                serWrite("DG=" & Format(iDGprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraDG.ForeColor = VerifyWrite("DG=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "DG=" & Format(iDGprev) & vbCrLf
            End If

            ' A saved name whose first character is ASCII 33 ("!") is never written back. Because
            ' And does not short-circuit, Asc runs even when the names match. An empty strDNprev
            ' makes Asc throw, which ends the whole restore through the empty Catch.
            If strDN <> strDNprev And Asc(strDNprev) <> 33 Then
                serWrite("DN=" & Format(strDNprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtDN.ForeColor = VerifyWrite("DN=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "DN=" & Format(strDNprev) & vbCrLf
                ' On a Blue result the current name is set from the saved value.
                If txtDN.ForeColor = Drawing.Color.Blue Then strDN = strDNprev
            End If

            If iEM <> iEMprev Then
                serWrite("EM=" & Format(iEMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtEM.ForeColor = VerifyWrite("EM=", bytPrevStatus)
                txtDefaults.Text = txtDefaults.Text & "EM=" & Format(iEMprev) & vbCrLf
            End If

            If iPY <> iPYprev Then
                serWrite("PY=" & Format(iPYprev) & Chr(iMsgTerm))
                Call msDelay(150)
                ' The terminator is switched right after the PY command is sent and before
                ' VerifyWrite. Verification and every later command therefore use the new
                ' terminator: saved 1 gives line feed (10), anything else gives carriage return
                ' (13).
                If iPYprev = 1 Then
                    blnParty = True 'Don't show message at this point.
                    ' A bare line feed goes straight through SerialPort1, bypassing serWrite, as
                    ' soon as the line-feed terminator is chosen.
                    SerialPort1.Write(vbLf)
                    iMsgTerm = 10
                Else
                    blnParty = False
                    iMsgTerm = 13
                End If
                fraPY.ForeColor = VerifyWrite("PY=", bytPrevStatus)
                txtDefaults.Text = txtDefaults.Text & "PY=" & Format(iPYprev) & vbCrLf
            End If

            If iQD <> iQDprev Then
                serWrite("QD=" & Format(iQDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraQD.ForeColor = VerifyWrite("QD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "QD=" & Format(iQDprev) & vbCrLf
            End If

            If iES <> iESprev Then
                serWrite("ES=" & Format(iESprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraES.ForeColor = VerifyWrite("ES=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "ES=" & Format(iESprev) & vbCrLf
            End If

            If lngC1 <> lngC1prev Then
                serWrite("C1=" & Format(lngC1prev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtC1.ForeColor = VerifyWrite("C1=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "C1=" & Format(lngC1prev) & vbCrLf
            End If

            If lngC2 <> lngC2prev Then
                serWrite("C2=" & Format(lngC2prev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtC2.ForeColor = VerifyWrite("C2=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "C2=" & Format(lngC2prev) & vbCrLf
            End If

            ' DE, and likewise HT, RC, HC, MU, MF and TQ below, is skipped whenever its control is
            ' disabled, even if the saved value differs.
            If iDE <> iDEprev And fraDE.Enabled = True Then
                serWrite("DE=" & Format(iDEprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraDE.ForeColor = VerifyWrite("DE=", bytPrevStatus)
                txtDefaults.Text = txtDefaults.Text & "DE=" & Format(iDEprev) & vbCrLf
            End If

            If iMSEL <> iMSELprev Then
                serWrite("MS=" & Format(iMSELprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtMSEL.ForeColor = VerifyWrite("MS=", bytPrevStatus)   '**** pass
                txtDefaults.Text = txtDefaults.Text & "MS=" & Format(iMSELprev) & vbCrLf
            End If

            ' Quarter point of the fixed progress markers; the bar does not reflect how many
            ' writes actually happened.
            ssbProgBar.Value = 25

            If intHT <> intHTprev And txtHT.Enabled = True Then
                serWrite("HT=" & Format(intHTprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtHT.ForeColor = VerifyWrite("HT=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "HT=" & Format(intHTprev) & vbCrLf
            End If

            If iRC <> iRCprev And txtRC.Enabled = True Then
                serWrite("RC=" & Format(iRCprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtRC.ForeColor = VerifyWrite("RC=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "RC=" & Format(iRCprev) & vbCrLf
            End If

            If iHC <> iHCprev And txtHC.Enabled = True Then
                serWrite("HC=" & Format(iHCprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtHC.ForeColor = VerifyWrite("HC=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "HC=" & Format(iHCprev) & vbCrLf
            End If

            If intA <> intAprev Then
                serWrite("A=" & Format(intAprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtA.ForeColor = VerifyWrite("A=", bytPrevStatus)       '**** pass
                txtDefaults.Text = txtDefaults.Text & "A=" & Format(intAprev) & vbCrLf
            End If

            If intD <> intDprev Then
                serWrite("D=" & Format(intDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtD.ForeColor = VerifyWrite("D=", bytPrevStatus)       '**** pass
                txtDefaults.Text = txtDefaults.Text & "D=" & Format(intDprev) & vbCrLf
            End If

            If u16MT <> u16MTprev Then
                serWrite("MT=" & Format(u16MTprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtMT.ForeColor = VerifyWrite("MT=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "MT=" & Format(u16MTprev) & vbCrLf
            End If

            If intVI <> intVIprev Then
                serWrite("VI=" & Format(intVIprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtVI.ForeColor = VerifyWrite("VI=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "VI=" & Format(intVIprev) & vbCrLf
            End If

            If intVM <> intVMprev Then
                serWrite("VM=" & Format(intVMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtVM.ForeColor = VerifyWrite("VM=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "VM=" & Format(intVMprev) & vbCrLf
            End If

            ' Outside factory mode, SL is forced to zero in all three fields. "SL 0" is sent
            ' whether or not the value changed; it is not verified, the control is simply reset to
            ' Black, and nothing is added to the txtDefaults log.
            If blnFactory = False Then
                intSLprev = 0
                intSL = 0
                intSLnew = 0
                serWrite("SL 0" & Chr(iMsgTerm))
                Call msDelay(150)
                txtSL.ForeColor = Drawing.Color.Black   'Corrected
            Else
                ' In factory mode SL is restored like any other parameter, with verification and
                ' logging.
                If intSL <> intSLprev Then
                    serWrite("SL=" & Format(intSLprev) & Chr(iMsgTerm))
                    Call msDelay(150)
                    txtSL.ForeColor = VerifyWrite("SL=", bytPrevStatus)     '**** pass
                    txtDefaults.Text = txtDefaults.Text & "SL=" & Format(intSLprev) & vbCrLf
                End If
            End If

            If iVF <> iVFprev Then
                serWrite("VF=" & Format(iVFprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtVF.ForeColor = VerifyWrite("VF=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "VF=" & Format(iVFprev) & vbCrLf
            End If

            If iFE <> iFEprev Then
                serWrite("FE=" & Format(iFEprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtFE.ForeColor = VerifyWrite("FE=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "FE=" & Format(iFEprev) & vbCrLf
            End If

            If iFM <> iFMprev Then
                serWrite("FM=" & Format(iFMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtFM.ForeColor = VerifyWrite("FM=", bytPrevStatus) '**** pass
                txtDefaults.Text = txtDefaults.Text & "FM=" & Format(iFMprev) & vbCrLf
            End If

            If iCM <> iCMprev Then
                serWrite("CM=" & Format(iCMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtCM.ForeColor = VerifyWrite("CM=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "CM=" & Format(iCMprev) & vbCrLf
            End If

            If iCI <> iCIprev Then
                serWrite("CI=" & Format(iCIprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraCI.ForeColor = VerifyWrite("CI=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "CI=" & Format(iCIprev) & vbCrLf
            End If

            If iSD <> iSDprev Then
                serWrite("SD=" & Format(iSDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtSD.ForeColor = VerifyWrite("SD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "SD=" & Format(iSDprev) & vbCrLf
            End If

            If iID <> iIDprev Then
                serWrite("ID=" & Format(iIDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtID.ForeColor = VerifyWrite("ID=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "ID=" & Format(iIDprev) & vbCrLf
            End If

            ' Halfway marker of the progress bar.
            ssbProgBar.Value = 50

            If iDD <> iDDprev Then
                serWrite("DD=" & Format(iDDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtDD.ForeColor = VerifyWrite("DD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "DD=" & Format(iDDprev) & vbCrLf
            End If

            If intAO <> intAOprev Then
                serWrite("AO=" & Format(intAOprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraAO.ForeColor = VerifyWrite("AO=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AO=" & Format(intAOprev) & vbCrLf
            End If

            If iSP <> iSPprev Then
                serWrite("SP=" & Format(iSPprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtSP.ForeColor = VerifyWrite("SP=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "SP=" & Format(iSPprev) & vbCrLf
            End If

            If iEA <> iEAprev Then
                serWrite("EA=" & Format(iEAprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtEA.ForeColor = VerifyWrite("EA=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "EA=" & Format(iEAprev) & vbCrLf
            End If

            If iIA <> iIAprev Then
                serWrite("IA=" & Format(iIAprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraIA.ForeColor = VerifyWrite("IA=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "IA=" & Format(iIAprev) & vbCrLf
            End If

            If iWT <> iWTprev Then
                serWrite("WT=" & Format(iWTprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtWT.ForeColor = VerifyWrite("WT=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "WT=" & Format(iWTprev) & vbCrLf
            End If

            ' AS is written only if it differs and either its saved value is below 2 or blnMDT is
            ' False. For example, iASprev=3 with blnMDT True is skipped; iASprev=1 is written in
            ' either mode.
            If iAS <> iASprev And (iASprev < 2 Or blnMDT = False) Then
                serWrite("AS=" & Format(iASprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtAS.ForeColor = VerifyWrite("AS=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AS=" & Format(iASprev) & vbCrLf
            End If

            If iEL <> iELprev Then
                serWrite("EL=" & Format(iELprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtEL.ForeColor = VerifyWrite("EL=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "EL=" & Format(iELprev) & vbCrLf
            End If

            If iCB <> iCBprev Then
                serWrite("CB=" & Format(iCBprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtCB.ForeColor = VerifyWrite("CB=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "CB=" & Format(iCBprev) & vbCrLf
            End If


            ' Three-quarter marker of the progress bar.
            ssbProgBar.Value = 75

            If intLD <> intLDprev Then
                serWrite("LD=" & Format(intLDprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtLD.ForeColor = VerifyWrite("LD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "LD=" & Format(intLDprev) & vbCrLf
            End If

            If intLG <> intLGprev Then
                serWrite("LG=" & Format(intLGprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtLG.ForeColor = VerifyWrite("LG=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "LG=" & Format(intLGprev) & vbCrLf
            End If

            If u16LT <> u16LTprev Then
                serWrite("LT=" & Format(u16LTprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtLT.ForeColor = VerifyWrite("LT=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "LT=" & Format(u16LTprev) & vbCrLf
            End If

            If strMU <> strMUprev And txtMU.Enabled = True Then
                ' The string is sent as it stands, without Format, so it goes out exactly as
                ' saved.
                serWrite("MU=" & strMUprev & Chr(iMsgTerm))
                Call msDelay(150)
                txtMU.ForeColor = VerifyWrite("MU=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "MU=" & Format(strMUprev) & vbCrLf
            End If

            If intMF <> intMFprev And txtMF.Enabled = True Then
                serWrite("MF=" & Format(intMFprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtMF.ForeColor = VerifyWrite("MF=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "MF=" & Format(intMFprev) & vbCrLf
            End If

            If iTQ <> iTQprev And fraTorque.Enabled = True Then
                serWrite("TQ=" & Format(iTQprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtTQ.ForeColor = VerifyWrite("TQ=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "TQ=" & Format(iTQprev) & vbCrLf
            End If

            ' When blnMDT is False nothing is sent. Otherwise the intSS values go out under the
            ' "TS=" command and are verified against "TS=", with the color shown on txtSS.
            If intSS <> intSSprev Then
                If blnMDT = False Then
                Else
                    serWrite("TS=" & Format(intSSprev) & Chr(iMsgTerm))
                    Call msDelay(150)
                    txtSS.ForeColor = VerifyWrite("TS=", bytPrevStatus)
                    txtDefaults.Text = txtDefaults.Text & "TS=" & Format(intSSprev) & vbCrLf
                End If
            End If

            If iAF <> iAFprev Then
                serWrite("AF=" & Format(iAFprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtAF.ForeColor = VerifyWrite("AF=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AF=" & Format(iAFprev) & vbCrLf
            End If

            If iAC <> iACprev Then
                serWrite("AC=" & Format(iACprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtAC.ForeColor = VerifyWrite("AC=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AC=" & Format(iACprev) & vbCrLf
            End If

            If iAD <> iADprev Then
                serWrite("AD=" & Format(iADprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtAD.ForeColor = VerifyWrite("AD=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AD=" & Format(iADprev) & vbCrLf
            End If

            If iAA <> iAAprev Then
                serWrite("AA=" & Format(iAAprev) & Chr(iMsgTerm))
                Call msDelay(150)
                txtAA.ForeColor = VerifyWrite("AA=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AA=" & Format(iAAprev) & vbCrLf
            End If

            If iAM <> iAMprev Then
                serWrite("AM=" & Format(iAMprev) & Chr(iMsgTerm))
                Call msDelay(150)
                fraAM.ForeColor = VerifyWrite("AM=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "AM=" & Format(iAMprev) & vbCrLf
            End If

            ' PW is restored only while blnMForce is True; the saved string is sent unformatted.
            If blnMForce = True And strPW <> strPWprev Then
                serWrite("PW=" & strPWprev & Chr(iMsgTerm))
                Call msDelay(150)
                fraPW.ForeColor = VerifyWrite("PW=", bytPrevStatus)     '**** pass
                txtDefaults.Text = txtDefaults.Text & "PW=" & Format(strPWprev) & vbCrLf
            End If

            'After changes check for an error
            serWrite("PR ER" & Chr(iMsgTerm))
            Call msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            ' Same handling as the first check: a nonzero leading number shows the error frame and
            ' ticks the fault menu item.
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If
        Catch errMsg
        End Try

        ' Runs after the Try whether or not an exception occurred, so the bar always ends at 100
        ' and green even if the restore was cut short.
        ssbProgBar.Value = 100
        ssbProgBar.ForeColor = Drawing.Color.Green
        ' The restore-previous option is switched off and unticked after every run, successful or
        ' not.
        radRestoPrev.Enabled = False
        radRestoPrev.Checked = False

    End Sub
#End Region

End Class
