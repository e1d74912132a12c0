' Pushes edited drive settings to a serial-connected drive as NAME=value commands, then re-reads
' the drive's error register. A field's ForeColor tracks its state: Blue means pending, and
' VerifyWrite's returned colour replaces it after the write. WriteSettings runs in this order:
' clear input, read the error register, StorePrev, then the general fields, the variables tab, the
' set-up items and, when blnFactory is set, the factory items, and finally a second error read.
' The writes share state: iMsgTerm ends every command, clrVerifyCOL is the colour some results are
' compared with, and blnVerified is passed to each VerifyWrite call.
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.Win32.Registry
Imports System.Convert


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Form Write"

    ''' <summary>
    ''' Writes every field whose colour is Blue (changed) to the drive, one command at a time, and
    ''' recolours it with the VerifyWrite result. A new value is copied into the stored value only
    ''' when the result is Black, so a rejected field keeps its old value and stays marked. Any
    ''' exception ends the remaining writes, the status label shows its message, and the bar below
    ''' is set to 100 and red.
    ''' </summary>
    Public Sub WriteSettings()
        ' Starts True, so writes made before the EM section (only MM= here) are verified with
        ' True. After that, the EM section sets it, and it is passed unchanged to every later
        ' VerifyWrite call, factory items included.
        Dim blnVerified As Boolean = True

        Try
            ' Reads whatever is waiting on the port and drops it, so the reply to the error query
            ' below is not mixed with earlier output.
            Garbage = serRead()
            Call msDelay(50)
            ' Every command ends with Chr(iMsgTerm), which is 13 (carriage return) or 10 (line
            ' feed) depending on the PY setting. A change made further down applies to all later
            ' commands in this pass.
            Call serWrite("PR ER" & Chr(iMsgTerm))
            Call msDelay(150)
            ' The raw reply goes through SendToScript with the command text, and the cleaned text
            ' is shown in txtER.
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            ' Val takes the leading number of the text, so "0", an empty reply or non-numeric text
            ' all give 0 and leave the error frame as it was. This method only ever shows the
            ' frame, never hides it.
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                Me.mnuFaultFrame.Checked = True
            End If

            ' Must run before any write, because the writes below copy new values into the stored
            ' fields once they are accepted.
            Call StorePrev()  'Stores previous drive values to find parameters that have been changed

            ' The bar is raised to 25, 50 and 75 at fixed points between groups of fields, not per
            ' field. It ends at 100 with green or red.
            ssbProgBar.Visible = True
            ssbProgBar.Value = 1
            ssbProgBar.ForeColor = Color.Blue
            lblDLstatus.Text = "Status: Writing"

            Garbage = serRead()
            Call msDelay(50)


            ' The colour that the BD and DN results are compared with. When blnRecallOnSet is
            ' False it equals Black, so those checks match the accepted case of the other fields;
            ' when True they match a Blue result instead. It is reset to Blue when the method
            ' ends.
            If blnRecallOnSet Then
                clrVerifyCOL = Color.Blue
            Else
                clrVerifyCOL = Color.Black
            End If

            'If flash has changed on scope write required items from menu otherwise only write code QT not saved in flash
            If fraAppSelect.ForeColor = Color.Blue Then

                ' Format with an empty pattern gives the plain number text. For example, iMMnew =
                ' 3 with iMsgTerm = 13 sends "MM=3" followed by a carriage return.
                Call serWrite("MM=" & Format(iMMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                ' VerifyWrite receives only the command prefix and the flag, and its colour both
                ' marks the control and decides whether iMM takes the new value.
                fraAppSelect.ForeColor = VerifyWrite("MM=", blnVerified)
                If fraAppSelect.ForeColor = Color.Black Then iMM = iMMnew
                ' txtApp repeats the frame's result colour, so both show the same state.
                txtApp.ForeColor = fraAppSelect.ForeColor

            End If

            ' blnVerified depends on whether EM is 1 or 2. Before the EM write is checked, the
            ' flag reflects the current iEM; after it, the flag reflects the requested iEMnew.
            If txtEM.ForeColor = Color.Blue Then
                Call serWrite("EM=" & Format(iEMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                If iEM = 1 Or iEM = 2 Then
                    blnVerified = False
                Else
                    blnVerified = True
                End If
                txtEM.ForeColor = VerifyWrite("EM=", blnVerified)
                If txtEM.ForeColor = Color.Black Then iEM = iEMnew
                ' Runs whether or not the EM write was accepted, so a rejected EM=2 still leaves
                ' blnVerified False for all later fields.
                If iEMnew = 1 Or iEMnew = 2 Then
                    blnVerified = False
                Else
                    blnVerified = True
                End If
            Else
                ' EM is unchanged, so the flag follows the stored iEM. For example, iEM = 1 gives
                ' False for every later VerifyWrite.
                If iEM = 1 Or iEM = 2 Then
                    blnVerified = False
                Else
                    blnVerified = True
                End If
            End If

            If txtBD.ForeColor = Color.Blue Then
                Call serWrite("BD=" & Format(intBDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                ' BD also sets blnAskPWRcycle. That happens when the result equals clrVerifyCOL,
                ' which with blnRecallOnSet False is the same Black that stores intBD.
                txtBD.ForeColor = VerifyWrite("BD=", blnVerified)
                If txtBD.ForeColor = Color.Black Then intBD = intBDnew
                If txtBD.ForeColor = clrVerifyCOL Then blnAskPWRcycle = True
            End If
            If fraContC.ForeColor = Color.Blue Then
                Call serWrite("CE=" & Format(iCEnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraContC.ForeColor = VerifyWrite("CE=", blnVerified)
                If fraContC.ForeColor = Color.Black Then iCE = iCEnew
            End If
            If fraCheckSum.ForeColor = Color.Blue Then
                Call serWrite("CK=" & Format(iCKnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                ' blnCKenb follows the requested value before the write is verified, so it changes
                ' even if CK= is then rejected.
                If iCKnew <> 0 Then
                    blnCKenb = True
                Else
                    blnCKenb = False
                End If
                fraCheckSum.ForeColor = VerifyWrite("CK=", blnVerified)
                If fraCheckSum.ForeColor = Color.Black Then iCK = iCKnew
            End If
            If fraDG.ForeColor = Color.Blue Then
                Call serWrite("DG=" & Format(iDGnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraDG.ForeColor = VerifyWrite("DG=", blnVerified)
                If fraDG.ForeColor = Color.Black Then iDG = iDGnew
            End If
            If txtDN.ForeColor = Color.Blue Then
                ' DN is sent inside double quotes (Chr(34)). For example, strDNnew = abc sends
                ' DN="abc".
                Call serWrite("DN=" & Chr(34) & Format(strDNnew, "") & Chr(34) & Chr(iMsgTerm))
                Call msDelay(150)
                txtDN.ForeColor = VerifyWrite("DN=", blnVerified)
                ' Unlike most fields, strDN is updated when the result matches clrVerifyCOL, so
                ' with blnRecallOnSet True a Blue result stores the new name.
                If txtDN.ForeColor = clrVerifyCOL Then strDN = strDNnew
            End If
            If fraPY.ForeColor = Color.Blue Then
                ' The PY= command itself still uses the old terminator, because the string is
                ' built before the switch below.
                Call serWrite("PY=" & Format(iPYnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                ' Choosing 1 sends a single line feed straight to SerialPort1 and makes line feed
                ' the terminator from here on. Any other value sets carriage return. blnParty and
                ' iMsgTerm change before VerifyWrite and stay changed even if PY= is rejected.
                If iPYnew = 1 Then
                    blnParty = True
                    Me.SerialPort1.Write(Chr(10))
                    iMsgTerm = 10
                Else
                    blnParty = False
                    iMsgTerm = 13
                End If
                fraPY.ForeColor = VerifyWrite("PY=", blnVerified)
                If fraPY.ForeColor = Color.Black Then iPY = iPYnew
            End If
            If fraQD.ForeColor = Color.Blue Then
                Call serWrite("QD=" & Format(iQDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraQD.ForeColor = VerifyWrite("QD=", blnVerified)
                If fraQD.ForeColor = Color.Black Then iQD = iQDnew
            End If
            If fraES.ForeColor = Color.Blue Then
                Call serWrite("ES=" & Format(iESnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraES.ForeColor = VerifyWrite("ES=", blnVerified)
                If fraES.ForeColor = Color.Black Then iES = iESnew
            End If
            If txtC1.ForeColor = Color.Blue Then
                Call serWrite("C1=" & Format(lngC1new, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtC1.ForeColor = VerifyWrite("C1=", blnVerified)
                If txtC1.ForeColor = Color.Black Then lngC1 = lngC1new
            End If
            If txtC2.ForeColor = Color.Blue Then
                Call serWrite("C2=" & Format(lngC2new, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtC2.ForeColor = VerifyWrite("C2=", blnVerified)
                If txtC2.ForeColor = Color.Black Then lngC2 = lngC2new
            End If
            ' Fields inside disabled frames or boxes (DE here, later HT, RC, HC, MU, MF, FX, O1,
            ' O2, and TQ through fraTorque) are skipped and stay Blue.
            If fraDE.ForeColor = Color.Blue And fraDE.Enabled Then
                Call serWrite("DE=" & Format(iDEnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraDE.ForeColor = VerifyWrite("DE=", blnVerified)
                If fraDE.ForeColor = Color.Black Then iDE = iDEnew
            End If
            If txtMSEL.ForeColor = Color.Blue Then
                Call serWrite("MS=" & Format(iMSELnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtMSEL.ForeColor = VerifyWrite("MS=", blnVerified)
                If txtMSEL.ForeColor = Color.Black Then iMSEL = iMSELnew
                ' Several fields have a twin control on another tab (the ...b names). The twin is
                ' given the same result colour so both tabs agree.
                txtMSELb.ForeColor = txtMSEL.ForeColor
            End If

            ' Progress point after the first group of settings; no per-field step exists.
            ssbProgBar.Value = 25

            'Variables Tab

            If txtHT.ForeColor = Color.Blue And txtHT.Enabled Then
                Call serWrite("HT=" & Format(intHTnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtHT.ForeColor = VerifyWrite("HT=", blnVerified)
                If txtHT.ForeColor = Color.Black Then intHT = intHTnew
                txtHTb.ForeColor = txtHT.ForeColor
            End If
            If txtRC.ForeColor = Color.Blue And txtRC.Enabled Then
                Call serWrite("RC=" & Format(iRCnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtRC.ForeColor = VerifyWrite("RC=", blnVerified)
                If txtRC.ForeColor = Color.Black Then iRC = iRCnew
                txtRCb.ForeColor = txtRC.ForeColor
            End If
            If txtHC.ForeColor = Color.Blue And txtHC.Enabled Then
                Call serWrite("HC=" & Format(iHCnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtHC.ForeColor = VerifyWrite("HC=", blnVerified)
                If txtHC.ForeColor = Color.Black Then iHC = iHCnew
                txtHCb.ForeColor = txtHC.ForeColor
            End If
            If txtA.ForeColor = Color.Blue Then
                Call serWrite("A=" & Format(intAnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtA.ForeColor = VerifyWrite("A=", blnVerified)
                If txtA.ForeColor = Color.Black Then intA = intAnew
            End If
            If txtD.ForeColor = Color.Blue Then
                Call serWrite("D=" & Format(intDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtD.ForeColor = VerifyWrite("D=", blnVerified)
                If txtD.ForeColor = Color.Black Then intD = intDnew
            End If
            If txtMT.ForeColor = Color.Blue Then
                Call serWrite("MT=" & Format(u16MTnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtMT.ForeColor = VerifyWrite("MT=", blnVerified)
                If txtMT.ForeColor = Color.Black Then u16MT = u16MTnew
            End If
            If txtVI.ForeColor = Color.Blue Then
                Call serWrite("VI=" & Format(intVInew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtVI.ForeColor = VerifyWrite("VI=", blnVerified)
                If txtVI.ForeColor = Color.Black Then intVI = intVInew
            End If
            If txtVM.ForeColor = Color.Blue Then
                Call serWrite("VM=" & Format(intVMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtVM.ForeColor = VerifyWrite("VM=", blnVerified)
                If txtVM.ForeColor = Color.Black Then intVM = intVMnew
            End If
            If txtSL.ForeColor = Color.Blue Then
                Call serWrite("SL=" & Format(intSLnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtSL.ForeColor = VerifyWrite("SL=", blnVerified)
                If txtSL.ForeColor = Color.Black Then intSL = intSLnew
            End If
            If txtVF.ForeColor = Color.Blue Then
                Call serWrite("VF=" & Format(iVFnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtVF.ForeColor = VerifyWrite("VF=", blnVerified)
                If txtVF.ForeColor = Color.Black Then iVF = iVFnew
            End If
            If txtFE.ForeColor = Color.Blue Then
                Call serWrite("FE=" & Format(iFEnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtFE.ForeColor = VerifyWrite("FE=", blnVerified)
                If txtFE.ForeColor = Color.Black Then iFE = iFEnew
                txtFEb.ForeColor = txtFE.ForeColor
            End If
            If txtFM.ForeColor = Color.Blue Then
                Call serWrite("FM=" & Format(iFMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtFM.ForeColor = VerifyWrite("FM=", blnVerified)
                If txtFM.ForeColor = Color.Black Then iFM = iFMnew
                txtFMb.ForeColor = txtFM.ForeColor
            End If
            If txtCM.ForeColor = Color.Blue Then
                Call serWrite("CM=" & Format(iCMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtCM.ForeColor = VerifyWrite("CM=", blnVerified)
                If txtCM.ForeColor = Color.Black Then iCM = iCMnew
                txtCMb.ForeColor = txtCM.ForeColor
            End If
            If fraCI.ForeColor = Color.Blue Then
                Call serWrite("CI=" & Format(iCInew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraCI.ForeColor = VerifyWrite("CI=", blnVerified)
                If fraCI.ForeColor = Color.Black Then iCI = iCInew
                fraCI.ForeColor = fraCI.ForeColor
            End If
            If txtEA.ForeColor = Color.Blue Then
                Call serWrite("EA=" & Format(iEAnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtEA.ForeColor = VerifyWrite("EA=", blnVerified)
                If txtEA.ForeColor = Color.Black Then iEA = iEAnew
                txtEAb.ForeColor = txtEA.ForeColor
            End If
            If fraIA.ForeColor = Color.Blue Then
                Call serWrite("IA=" & Format(iIAnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraIA.ForeColor = VerifyWrite("IA=", blnVerified)
                If fraIA.ForeColor = Color.Black Then iIA = iIAnew
            End If
            If txtSD.ForeColor = Color.Blue Then
                Call serWrite("SD=" & Format(iSDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtSD.ForeColor = VerifyWrite("SD=", blnVerified)
                If txtSD.ForeColor = Color.Black Then iSD = iSDnew
            End If
            If txtID.ForeColor = Color.Blue Then
                Call serWrite("ID=" & Format(iIDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtID.ForeColor = VerifyWrite("ID=", blnVerified)
                If txtID.ForeColor = Color.Black Then iID = iIDnew
            End If

            ' Halfway marker.
            ssbProgBar.Value = 50

            If txtDD.ForeColor = Color.Blue Then
                Call serWrite("DD=" & Format(iDDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtDD.ForeColor = VerifyWrite("DD=", blnVerified)
                If txtDD.ForeColor = Color.Black Then iDD = iDDnew
            End If
            If fraAO.ForeColor = Color.Blue Then
                Call serWrite("AO=" & Format(intAOnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraAO.ForeColor = VerifyWrite("AO=", blnVerified)
                If fraAO.ForeColor = Color.Black Then intAO = intAOnew
            End If
            If txtSP.ForeColor = Color.Blue Then
                Call serWrite("SP=" & Format(iSPnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtSP.ForeColor = VerifyWrite("SP=", blnVerified)
                If txtSP.ForeColor = Color.Black Then iSP = iSPnew
            End If
            If txtWT.ForeColor = Color.Blue Then
                Call serWrite("WT=" & Format(iWTnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtWT.ForeColor = VerifyWrite("WT=", blnVerified)
                If txtWT.ForeColor = Color.Black Then iWT = iWTnew
            End If
            ' AS is skipped when blnMDT is True and the new value is 2 or more. For example,
            ' iASnew = 2 with blnMDT True sends nothing and the box stays Blue.
            If txtAS.ForeColor = Color.Blue And (iASnew < 2 Or Not blnMDT) Then
                Call serWrite("AS=" & Format(iASnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtAS.ForeColor = VerifyWrite("AS=", blnVerified)
                If txtAS.ForeColor = Color.Black Then iAS = iASnew
            End If
            If txtEL.ForeColor = Color.Blue Then
                Call serWrite("EL=" & Format(iELnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtEL.ForeColor = VerifyWrite("EL=", blnVerified)
                If txtEL.ForeColor = Color.Black Then iEL = iELnew
            End If
            If txtCB.ForeColor = Color.Blue Then
                Call serWrite("CB=" & Format(iCBnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtCB.ForeColor = VerifyWrite("CB=", blnVerified)
                If txtCB.ForeColor = Color.Black Then iCB = iCBnew
            End If

            ' Three-quarter marker before the remaining groups.
            ssbProgBar.Value = 75

            If txtLD.ForeColor = Color.Blue Then
                Call serWrite("LD=" & Format(intLDnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtLD.ForeColor = VerifyWrite("LD=", blnVerified)
                If txtLD.ForeColor = Color.Black Then intLD = intLDnew
            End If
            If txtLG.ForeColor = Color.Blue Then
                Call serWrite("LG=" & Format(intLGnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtLG.ForeColor = VerifyWrite("LG=", blnVerified)
                If txtLG.ForeColor = Color.Black Then intLG = intLGnew
            End If
            If txtLT.ForeColor = Color.Blue Then
                Call serWrite("LT=" & Format(u16LTnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtLT.ForeColor = VerifyWrite("LT=", blnVerified)
                If txtLT.ForeColor = Color.Black Then u16LT = u16LTnew
            End If
            If txtMU.ForeColor = Color.Blue And txtMU.Enabled Then
                ' MU is sent as raw text, with neither Format nor quotes applied.
                Call serWrite("MU=" & strMUnew & Chr(iMsgTerm))
                Call msDelay(150)
                txtMU.ForeColor = VerifyWrite("MU=", blnVerified)
                If txtMU.ForeColor = Color.Black Then strMU = strMUnew
            End If
            If txtMF.ForeColor = Color.Blue And txtMF.Enabled Then
                Call serWrite("MF=" & Format(intMFnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtMF.ForeColor = VerifyWrite("MF=", blnVerified)
                If txtMF.ForeColor = Color.Black Then intMF = intMFnew
            End If
            ' TQ is gated on fraTorque being enabled, not on the text box itself.
            If txtTQ.ForeColor = Color.Blue And fraTorque.Enabled Then
                Call serWrite("TQ=" & Format(iTQnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtTQ.ForeColor = VerifyWrite("TQ=", blnVerified)
                If txtTQ.ForeColor = Color.Black Then iTQ = iTQnew
            End If

            ' Only the Else branch does anything, so txtSS is written only when blnMDT is True,
            ' and it is sent under the TS= command name.
            If blnMDT = False Then
            Else
                If txtSS.ForeColor = Color.Blue Then
                    Call serWrite("TS=" & Format(intSSnew, "") & Chr(iMsgTerm))
                    Call msDelay(150)
                    txtSS.ForeColor = VerifyWrite("TS=", blnVerified)
                    If txtSS.ForeColor = Color.Black Then intSS = intSSnew
                End If
            End If

            If txtAF.ForeColor = Color.Blue Then
                Call serWrite("AF=" & Format(iAFnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtAF.ForeColor = VerifyWrite("AF=", blnVerified)
                If txtAF.ForeColor = Color.Black Then iAF = iAFnew
            End If
            If txtAC.ForeColor = Color.Blue Then
                Call serWrite("AC=" & Format(iACnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtAC.ForeColor = VerifyWrite("AC=", blnVerified)
                If txtAC.ForeColor = Color.Black Then iAC = iACnew
            End If
            If txtAD.ForeColor = Color.Blue Then
                Call serWrite("AD=" & Format(iADnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtAD.ForeColor = VerifyWrite("AD=", blnVerified)
                If txtAD.ForeColor = Color.Black Then iAD = iADnew
            End If
            If txtAA.ForeColor = Color.Blue Then
                Call serWrite("AA=" & Format(iAAnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtAA.ForeColor = VerifyWrite("AA=", blnVerified)
                If txtAA.ForeColor = Color.Black Then iAA = iAAnew
            End If
            If fraAM.ForeColor = Color.Blue Then
                Call serWrite("AM=" & Format(iAMnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                fraAM.ForeColor = VerifyWrite("AM=", blnVerified)
                If fraAM.ForeColor = Color.Black Then iAM = iAMnew
            End If

            'checks and writes Set up menus (O, FT, etc)

            If txtFX.ForeColor = Color.Blue And txtFX.Enabled Then
                Call serWrite("FX=" & Format(iFXnew, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtFX.ForeColor = VerifyWrite("FX=", blnVerified)
                If txtFX.ForeColor = Color.Black Then iFX = iFXnew
            End If
            If txtO1.ForeColor = Color.Blue And txtO1.Enabled Then
                Call serWrite("O1=" & Format(iO1new, "") & Chr(iMsgTerm))
                Call msDelay(150)
                ' O1 (and O2 below) skip VerifyWrite: the box is forced to Black once the command
                ' is sent.
                txtO1.ForeColor = Color.Black
                ' The stored value is updated only when blnRecallOnSet is False.
                If Not blnRecallOnSet Then iO1 = iO1new
            End If
            If txtO2.ForeColor = Color.Blue And txtO2.Enabled Then
                Call serWrite("O2=" & Format(iO2new, "") & Chr(iMsgTerm))
                Call msDelay(150)
                txtO2.ForeColor = Color.Black
                If Not blnRecallOnSet Then iO2 = iO2new
            End If
            If fraPW.ForeColor = Color.Blue Then
                ' PW is written as raw text. The same value can be sent again in the factory
                ' section when fraPWMft is Blue.
                Call serWrite("PW=" & strPWnew & Chr(iMsgTerm))
                Call msDelay(150)
                fraPW.ForeColor = VerifyWrite("PW=", blnVerified)
                If fraPW.ForeColor = Color.Black Then strPW = strPWnew
            End If

            'writes Factory Menu (FT..)

            If blnFactory Then
                ' Factory writes run only with blnFactory set. This command is sent first, each
                ' factory item then sends its own FT= selector and discards the reply before
                ' writing, and FT=0 ends the group.
                Call serWrite("FT=51200" & Chr(iMsgTerm))
                Call msDelay(150)

                If fraOptionSet.ForeColor = Color.Blue Then
                    Call serWrite("FT=7" & Chr(iMsgTerm))
                    Call msDelay(150)
                    ' The selector's reply is cleared so it does not end up in the verification of
                    ' the following command.
                    Garbage = serRead()
                    Call msDelay(50)
                    Call serWrite("R1=" & strOPTnew & Chr(iMsgTerm))
                    Call msDelay(150)
                    fraOptionSet.ForeColor = VerifyWrite("R1=", blnVerified)
                    If fraOptionSet.ForeColor = Color.Black Then strOPT = strOPTnew
                End If
                If fraENCft.ForeColor = Color.Blue Then
                    Call serWrite("FT=14" & Chr(iMsgTerm))
                    Call msDelay(150)
                    Garbage = serRead()
                    Call msDelay(50)
                    ' EL can be written twice in one pass, once from txtEL and once here. Here the
                    ' number is formatted with ToString and verified against fraENCft's colour.
                    Call serWrite("EL=" & iELnew.ToString & Chr(iMsgTerm))
                    Call msDelay(150)
                    fraENCft.ForeColor = VerifyWrite("EL=", blnVerified)
                    If fraENCft.ForeColor = Color.Black Then iEL = iELnew
                End If
                If fraPNft.ForeColor = Color.Blue Then
                    Call serWrite("FT=3" & Chr(iMsgTerm))
                    Call msDelay(150)
                    Garbage = serRead()
                    Call msDelay(50)
                    ' PN and SN are quoted like DN.
                    Call serWrite("PN=" & Chr(34) & strPNnew & Chr(34) & Chr(iMsgTerm))
                    Call msDelay(150)
                    fraPNft.ForeColor = VerifyWrite("PN=", blnVerified)
                    If fraPNft.ForeColor = Color.Black Then strPN = strPNnew
                End If
                If fraSNft.ForeColor = Color.Blue Then
                    Call serWrite("FT=4" & Chr(iMsgTerm))
                    Call msDelay(150)
                    Garbage = serRead()
                    Call msDelay(50)
                    Call serWrite("SN=" & Chr(34) & strSNnew & Chr(34) & Chr(iMsgTerm))
                    Call msDelay(150)
                    fraSNft.ForeColor = VerifyWrite("SN=", blnVerified)
                    If fraSNft.ForeColor = Color.Black Then strSN = strSNnew
                End If
                If fraPWMft.ForeColor = Color.Blue Then
                    Call serWrite("FT=2" & Chr(iMsgTerm))
                    Call msDelay(150)
                    Garbage = serRead()
                    Call msDelay(50)
                    ' Writes the same strPWnew as fraPW does above, but the result colours
                    ' fraPWMft instead.
                    Call serWrite("PW=" & strPWnew & Chr(iMsgTerm))
                    Call msDelay(150)
                    fraPWMft.ForeColor = VerifyWrite("PW=", blnVerified)
                    If fraPWMft.ForeColor = Color.Black Then strPW = strPWnew
                End If
                ' Runs even when no factory field was Blue. Its reply is read and discarded.
                serWrite("FT=0" & Chr(iMsgTerm))
                Call msDelay(150)
                Garbage = serRead()
                Call msDelay(50)
            End If
            ' The second error query uses whatever terminator is now in force, so a PY change made
            ' earlier in this pass already applies.
            Call serWrite("PR ER" & Chr(iMsgTerm))
            Call msDelay(150)
            ' txtER is refreshed after all writes, so it shows the error state that results from
            ' them.
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                Me.mnuFaultFrame.Checked = True

            End If
            ' The tooltip is looked up by the numeric error value, with non-numeric text giving
            ' index 0. A value outside strErrCodearray's bounds raises an exception, which the
            ' Catch below reports as a failed write.
            Me.tooltip1.SetToolTip(txtER, strErrCodearray(CInt(Val(txtER.Text))))

        Catch ex As Exception
            ssbProgBar.ForeColor = Color.Red
            ' Only this path changes the status text; after a successful pass the label still says
            ' "Status: Writing".
            lblDLstatus.Text = "Status: Write failed - " & ex.Message
        End Try
        ' Runs after both success and failure. Green is applied only when the Catch did not
        ' already set red.
        ssbProgBar.Value = 100
        If ssbProgBar.ForeColor <> Color.Red Then ssbProgBar.ForeColor = Color.Green
        ' When blnRecallOnSet is False, this sets blnHideProgBar and starts tUsageTimer with a
        ' 3000 ms interval. With it True, neither happens here.
        If Not blnRecallOnSet Then
            blnHideProgBar = True
            tUsageTimer.Interval = 3000
            tUsageTimer.Enabled = True
        End If
        ' Restored after every call, including a failed one, so the Black setting chosen above
        ' lasts only for this pass.
        clrVerifyCOL = Color.Blue
    End Sub

#End Region

End Class
