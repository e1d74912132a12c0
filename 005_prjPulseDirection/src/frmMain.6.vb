' Reads the controller's full parameter set over the serial link and loads it into the form's
' controls and shared fields. Recall runs a fixed sequence of query-then-parse steps. Each
' mnemonic is sent with serWrite and the iMsgTerm terminator, the code waits with msDelay, and
' SendToScript turns the serRead reply into a value that is stored in a field and shown in a
' textbox, spinner or radio group. FT mode commands bracket the reads that need test or factory
' mode, and reads gated by blnHasENC or blnFactory are skipped when those flags are off. Any
' exception stops the sequence in one error dialog, and afterwards the status, progress-bar flag
' and usage timer are reset either way.
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; its result is the set of shared fields it fills (blnHasENC, the blnMD* app
    ''' flags, iMM, strPW, strDN, strPN, strSN and the per-mnemonic integers) plus the controls. The
    ''' steps must keep their order, because blnHasENC comes from the first reply and decides which
    ''' reads happen further down.
    ''' </summary>
    Public Sub Recall()
        ' Scratch slot reused for two table lookups: first the microstep spinner position from
        ' MSELlookUPtbl, then, in the encoder block, the encoder spinner position from
        ' EncLookUPtble.
        Dim intPRofs As Integer
        ' Matches the value MsgBox returns for the OK button (MsgBoxResult.Ok is 1), so the Catch
        ' block can tell OK from Cancel.
        Const intPressANDrdy As Integer = 1
        ' Starts as "0" but is overwritten by the first reply before anything tests it.
        Dim strLengthCheck As String = "0"
        Dim intTabMainIndex As Integer = 0
        Dim intTabMotionIndex As Integer = 0
        Dim intTabAccuStepIndex As Integer = 0
        Dim strA As String
        Dim intCommaPos As Integer
        Dim intAOvalue As Integer
        Dim strB As String
        Dim strReply As String
        Dim strIT As String
        Dim intLength As Integer

        Try
            ' The bar steps through 25, 50, 75, 85 and 100 as groups of reads finish;
            ' blnHideProgBar is set after the Try block whether or not the read succeeds.
            ssbProgBar.Visible = True
            ssbProgBar.Value = 1
            lblDLstatus.Text = "Status: Reading"
            ssbProgBar.ForeColor = Color.Green

            txtDefaults.Text = ""   'clear data display

            ' The first query needs test mode, so the factory key is written and then FT=7; FT=0
            ' follows the single PR R1 read below, so only that one query runs in test mode.
            serWrite("FT=51200" & Chr(iMsgTerm))  'enter factory key
            ' Every command is followed by a fixed wait, and this method has no handshake, so each
            ' following read depends on the pause being long enough for the device to answer.
            msDelay(75)
            serWrite("FT=7" & Chr(iMsgTerm))  'set test mode
            msDelay(75)
            ' Reads and drops whatever the mode commands produced, so SendToScript parses the
            ' reply to the following PR R1 rather than leftover text.
            Garbage = serRead()
            msDelay(50)
            serWrite("PR R1" & Chr(iMsgTerm))   'ask  what app is running
            msDelay(75)

            ' Only the text before the first comma of this reply is kept, and it is tested as a
            ' bit mask below. blnParty is passed for this read and for the PW, EM, BD and DN
            ' reads; all other reads pass False.
            strLengthCheck = SendToScript(serRead, "PR R1", blnParty, False)
            serWrite("FT=0" & Chr(iMsgTerm))  'set run mode
            msDelay(75)

            'Test for axis disabled
            intCommaPos = InStr(strLengthCheck, ",", CompareMethod.Binary)
            ' Keeps the text before the first comma, so "6,1" becomes "6". With no comma InStr
            ' gives 0, the length becomes -1, and Left raises an exception that sends control to
            ' the Catch block, skipping every later read.
            strLengthCheck = Microsoft.VisualBasic.Left(strLengthCheck, intCommaPos - 1)
            'end of axis disable test
            'Test for applications that are valid on this axis type.
            If Val(strLengthCheck) And 4 Then
                blnHasENC = True  'on-board encoder system
                ' The CF and SC buttons follow the encoder bit here; later steps do not change
                ' them.
                cmdCF.Enabled = True
                cmdSC1.Enabled = True
                cmdSC0.Enabled = True
            Else
                blnHasENC = False
                cmdCF.Enabled = False
                cmdSC1.Enabled = False
                cmdSC0.Enabled = False
            End If

            ' DetectApp returns the active application code, and the Select below uses it to set
            ' exactly one of the four blnMD* flags and the matching iMM index, 1 to 4.
            strA = DetectApp(True)  'note: this function sets app controls in this case
                'active app is MDM/ASM

            Select Case strA

                Case "ASM", "MDM"
                    blnMDM = True
                    blnMDO = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 1
                    ' SetPARAview runs only when the spinner already shows this app index, and the
                    ' tab selections saved before it are restored after it, so a refresh keeps the
                    ' user on the same tab. This branch saves TabAccuStep but not TabMotion,
                    ' unlike the other three app cases.
                    If nupdnApp.Value = iMM Then     'if app had been displaying
                        intTabMainIndex = tabMain.SelectedIndex
                        intTabAccuStepIndex = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = intTabMainIndex
                        TabAccuStep.SelectedIndex = intTabAccuStepIndex
                    End If
                    ' Assigned after the refresh check, so the comparison above sees the index
                    ' that was showing before this read.
                    nupdnApp.Value = iMM
                    fraAppSelect.ForeColor = Color.Black
                    ' Only the AST case enables the torque frame; the other three application
                    ' cases disable it.
                    fraTorque.Enabled = False

                Case "AST"
                    blnMDT = True
                    blnMDO = False
                    blnMDM = False
                    blnMDV = False
                    iMM = 3
                    If nupdnApp.Value = iMM Then     'if app had been displaying
                        intTabMainIndex = tabMain.SelectedIndex
                        intTabMotionIndex = TabMotion.SelectedIndex
                        intTabAccuStepIndex = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = intTabMainIndex
                        TabMotion.SelectedIndex = intTabMotionIndex
                        TabAccuStep.SelectedIndex = intTabAccuStepIndex
                    End If
                    nupdnApp.Value = iMM
                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = True
                    ' The ASO/MDO and ASV/MDV cases also force advanced mode, while ASM/MDM leaves
                    ' the mode as it was.
                    If radAdvancedMode.Checked = False Then
                        radAdvancedMode.Checked = True  'displays all MDT parameters
                    End If
                Case "ASO", "MDO"
                    blnMDO = True
                    blnMDM = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 2
                    If nupdnApp.Value = iMM Then     'if app had been displaying
                        intTabMainIndex = tabMain.SelectedIndex
                        intTabMotionIndex = TabMotion.SelectedIndex
                        intTabAccuStepIndex = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = intTabMainIndex
                        TabMotion.SelectedIndex = intTabMotionIndex
                        TabAccuStep.SelectedIndex = intTabAccuStepIndex
                    End If
                    nupdnApp.Value = iMM
                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = False
                    If radAdvancedMode.Checked = False Then
                        radAdvancedMode.Checked = True  'displays all MDT parameters
                    End If

                Case "ASV", "MDV"
                    blnMDV = True
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False
                    iMM = 4
                    If nupdnApp.Value = iMM Then     'if app had been displaying
                        intTabMainIndex = tabMain.SelectedIndex
                        intTabMotionIndex = TabMotion.SelectedIndex
                        intTabAccuStepIndex = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = intTabMainIndex
                        TabMotion.SelectedIndex = intTabMotionIndex
                        TabAccuStep.SelectedIndex = intTabAccuStepIndex
                    End If
                    nupdnApp.Value = iMM
                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = False
                    If radAdvancedMode.Checked = False Then
                        radAdvancedMode.Checked = True  'displays all MDT parameters
                    End If
                ' An unknown code clears all four app flags and also blnHasENC, overriding the bit
                ' test above, so every encoder-gated read below is skipped. iMM, the app spinner
                ' and the CF/SC buttons keep their earlier state.
                Case Else
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False
                    blnMDV = False
                    blnHasENC = False
            End Select

            ' Builds a short label from strCurAppVer: its first character, " * ", and the last two
            ' characters read as a number. For example, a version text starting with X and ending
            ' in "05" gives "X * 5".
            strB = Microsoft.VisualBasic.Left(strCurAppVer, 1) & " * " & Val((Microsoft.VisualBasic.Right(strCurAppVer, 2))).ToString
            ' Cleared here so the TS read in the encoder block, which runs only while this flag is
            ' False, takes place on this pass.
            blnCWvalid = False  'forces loading of CW parameters if needed
            blnCAduelArg = True
            serWrite("PR PW" & Chr(iMsgTerm))  'request program warnings
            msDelay(75)
            strPW = SendToScript(serRead, "PR PW", blnParty, False)
            ' A reply shorter than 7 characters is treated as having no program warnings: the
            ' frame is disabled and ER=0 is written. Otherwise BuildPWMset fills iPW1 to iPW4,
            ' which go into the four boxes.
            If Len(strPW) < 7 Then
                fraPW.Enabled = False
                serWrite("ER=0" & Chr(iMsgTerm))
                msDelay(75)
            Else
                fraPW.Enabled = True
                ' The EL controls are unlocked only when blnMforce is set. The other branch does
                ' not disable them, so they keep any earlier state.
                If blnMforce Then
                    txtEL.Enabled = True
                    nupdnEL.Enabled = True
                End If
                BuildPWMset(strPW)  'parse 2-digit ASCII to four integers
                txtPWM1.Text = iPW1.ToString
                txtPWM2.Text = iPW2.ToString
                txtPWM3.Text = iPW3.ToString
                txtPWM4.Text = iPW4.ToString
                fraPW.ForeColor = Color.Black
                txtPWM1.ForeColor = Color.Black
                txtPWM2.ForeColor = Color.Black
                txtPWM3.ForeColor = Color.Black
                txtPWM4.ForeColor = Color.Black
            End If

            ' Drops pending input before the EM query, as before the first PR R1.
            Garbage = serRead()
            msDelay(50)
            serWrite("PR EM" & Chr(iMsgTerm))  'request Enable Mode
            msDelay(75)
            strReply = SendToScript(serRead, "PR EM", blnParty, False)
            ' Replies are matched as exact strings, so only "0" through "4" are accepted. Each
            ' sets the text from strEMarray at the same index, plus iEM and the spinner. Anything
            ' else, such as "01" or an empty reply, only turns the box red and leaves iEM
            ' unchanged.
            Select Case strReply
                Case "0"
                    txtEM.Text = strEMarray(0)
                    iEM = 0
                    nupdnEM.Value = 0
                    txtEM.ForeColor = Color.Black
                Case "1"
                    txtEM.Text = strEMarray(1)
                    iEM = 1
                    nupdnEM.Value = 1
                    txtEM.ForeColor = Color.Black
                Case "2"
                    txtEM.Text = strEMarray(2)
                    iEM = 2
                    nupdnEM.Value = 2
                    txtEM.ForeColor = Color.Black
                Case "3"
                    txtEM.Text = strEMarray(3)
                    iEM = 3
                    nupdnEM.Value = 3
                    txtEM.ForeColor = Color.Black
                Case "4"
                    txtEM.Text = strEMarray(4)
                    iEM = 4
                    nupdnEM.Value = 4
                    txtEM.ForeColor = Color.Black
                Case Else
                    txtEM.ForeColor = Color.Red
            End Select

            serWrite("PR BD" & Chr(iMsgTerm))  'request App data-rate
            msDelay(75)
            strReply = SendToScript(serRead, "PR BD", blnParty, False)
            ' The reply is a two-character code, not a position: "48", "96", "19", "38" and "11"
            ' map to spinner positions and strBDarray indexes 1 to 5, while intBD keeps the raw
            ' code. For example, "19" gives position 3 and intBD 19. An unmatched reply turns the
            ' text red and leaves intBD as it was.
            Select Case strReply
                Case "48"
                    txtBD.Text = strBDarray(1)
                    intBD = 48
                    nupdnBD.Value = 1
                    txtBD.ForeColor = Color.Black
                Case "96"
                    txtBD.Text = strBDarray(2)
                    intBD = 96
                    nupdnBD.Value = 2
                    txtBD.ForeColor = Color.Black
                Case "19"
                    txtBD.Text = strBDarray(3)
                    intBD = 19
                    nupdnBD.Value = 3
                    txtBD.ForeColor = Color.Black
                Case "38"
                    txtBD.Text = strBDarray(4)
                    intBD = 38
                    nupdnBD.Value = 4
                    txtBD.ForeColor = Color.Black
                Case "11"
                    txtBD.Text = strBDarray(5)
                    intBD = 11
                    nupdnBD.Value = 5
                    txtBD.ForeColor = Color.Black
                Case Else
                    txtBD.ForeColor = Color.Red
            End Select

            serWrite("PR DN" & Chr(iMsgTerm))  'request App Description label
            msDelay(75)
            txtDN.ForeColor = Color.Black
            ' This is the only read that passes True as the last SendToScript argument.
            strReply = SendToScript(serRead, "PR DN", blnParty, True)
            txtDN.Text = strReply
            'NOTE:  length of DN string must be checked upon Flash completion
            strDN = txtDN.Text  'transfer string data to accumulator
            ' The part number and serial number go to both the main boxes and the B boxes, and
            ' into strPN and strSN, which the factory page reuses further down.
            serWrite("PR PN" & Chr(iMsgTerm))  'request App part no
            msDelay(75)
            txtPartno.ForeColor = Color.Black
            txtPartno.Text = SendToScript(serRead, "PR PN", False, False)
            txtPartnoB.Text = txtPartno.Text  'bump card page entry
            strPN = txtPartno.Text  'transfer string data to accumulator
            serWrite("PR SN" & Chr(iMsgTerm))  'request Serial number
            msDelay(75)
            txtSerNo.ForeColor = Color.Black
            txtSerNo.Text = SendToScript(serRead, "PR SN", False, False)
            txtSerNoB.Text = txtSerNo.Text  'bump card page entry
            strSN = txtSerNo.Text    'transfer string data to accumulator
            serWrite("PR PY" & Chr(iMsgTerm))  'request Ver.control polarity
            msDelay(75)
            ' CInt throws on a reply that is not numeric, ending the whole read in the Catch
            ' block; the same holds for every later CInt and numeric field assignment. A number
            ' other than 0 or 1 clears both radios and marks the frame red.
            iPY = CInt(SendToScript(serRead, "PR PY", False, False))
            Select Case iPY
                Case 0
                    radPYdis.Checked = True
                    fraPY.ForeColor = Color.Black
                Case 1
                    radPYenb.Checked = True
                    fraPY.ForeColor = Color.Black
                Case Else
                    radPYdis.Checked = False
                    radPYenb.Checked = False
                    fraPY.ForeColor = Color.Red
            End Select
            serWrite("PR QD" & Chr(iMsgTerm))  'request Quad.control polarity
            msDelay(75)
            iQD = CInt(SendToScript(serRead, "PR QD", False, False))
            Select Case iQD
                Case 0
                    radQDdis.Checked = True
                    fraQD.ForeColor = Color.Black
                Case 1
                    radQDenb.Checked = True
                    fraQD.ForeColor = Color.Black
                Case Else
                    radQDdis.Checked = False
                    radQDenb.Checked = False
                    fraQD.ForeColor = Color.Red
            End Select
            serWrite("PR CE" & Chr(iMsgTerm))  'request continuous rotation ena
            msDelay(75)
            iCE = CInt(SendToScript(serRead, "PR CE", False, False))
            ' CE is the only two-radio-style group here with a third accepted state, 2, which
            ' selects radCntCaddy.
            Select Case iCE
                Case 0
                    radCntCdis.Checked = True
                    fraContC.ForeColor = Color.Black
                Case 1
                    radCntCenb.Checked = True
                    fraContC.ForeColor = Color.Black
                Case 2
                    radCntCaddy.Checked = True
                    fraContC.ForeColor = Color.Black
                Case Else
                    radCntCaddy.Checked = False
                    radCntCdis.Checked = False
                    radCntCenb.Checked = False
                    fraContC.ForeColor = Color.Red
            End Select
            serWrite("PR CK" & Chr(iMsgTerm))  'request Checksum Enable
            msDelay(75)
            ' blnCKenb is True for checksum modes 1 and 2, and False for 0 or any unrecognised
            ' value, so an odd reply also turns the shared flag off.
            iCK = CInt(SendToScript(serRead, "PR CK", False, False))
            Select Case iCK
                Case 0
                    radCKoff.Checked = True
                    fraCheckSum.ForeColor = Color.Black
                    blnCKenb = False
                Case 1
                    radCK1.Checked = True
                    fraCheckSum.ForeColor = Color.Black
                    blnCKenb = True
                Case 2
                    radCK2.Checked = True
                    fraCheckSum.ForeColor = Color.Black
                    blnCKenb = True
                Case Else
                    radCK1.Checked = False
                    radCK2.Checked = False
                    radCKoff.Checked = False
                    fraCheckSum.ForeColor = Color.Red
                    blnCKenb = False
            End Select
            serWrite("PR DG" & Chr(iMsgTerm))  'request Digital input Active States
            msDelay(75)
            iDG = CInt(SendToScript(serRead, "PR DG", False, False))
            ' Here 0 selects radDGenb and 1 selects radDGdis, the reverse of the PY, QD and CE
            ' groups, where 0 selects the dis radio.
            Select Case iDG
                Case 0
                    radDGenb.Checked = True
                    fraDG.ForeColor = Color.Black
                Case 1
                    radDGdis.Checked = True
                    fraDG.ForeColor = Color.Black
                Case Else
                    radDGdis.Checked = False
                    radDGenb.Checked = False
                    fraDG.ForeColor = Color.Red
            End Select
            serWrite("PR ES" & Chr(iMsgTerm))  'request Pack abort style
            msDelay(75)
            iES = CInt(SendToScript(serRead, "PR ES", False, False))
            ' Any value outside 0 to 3 unchecks all four radios, so no stale choice stays visible.
            Select Case iES
                Case 0
                    radES0.Checked = True
                    fraES.ForeColor = Color.Black
                Case 1
                    radES1.Checked = True
                    fraES.ForeColor = Color.Black
                Case 2
                    radES2.Checked = True
                    fraES.ForeColor = Color.Black
                Case 3
                    radES3.Checked = True
                    fraES.ForeColor = Color.Black
                Case Else
                    radES0.Checked = False
                    radES1.Checked = False
                    radES2.Checked = False
                    radES3.Checked = False
                    fraES.ForeColor = Color.Red
            End Select
            ssbProgBar.Value = 25
            serWrite("PR C1" & Chr(iMsgTerm))  'request Programmed Velocity
            msDelay(75)
            ' C1 is read in every mode. C2 is read only when blnHasENC is True, so without an
            ' encoder lngC2 and txtC2 keep their earlier contents.
            lngC1 = SendToScript(serRead, "PR C1", False, False)
            txtC1.Text = lngC1.ToString
            txtC1.ForeColor = Color.Black
            If blnHasENC Then   'c2 is not valid in PM modes
                serWrite("PR C2" & Chr(iMsgTerm))  'request Programmed Velocity
                msDelay(75)
                lngC2 = SendToScript(serRead, "PR C2", False, False)
                txtC2.Text = lngC2.ToString
                txtC2.ForeColor = Color.Black
            End If
            serWrite("PR RC" & Chr(iMsgTerm))  'request Run/run current
            msDelay(75)
            iRC = CInt(SendToScript(serRead, "PR RC", False, False))
            ' Setting Maximum first means the next assignment is a change whenever the read value
            ' is below the maximum, so ValueChanged fires even if the value equals what the
            ' spinner held before. A value outside Minimum..Maximum makes NumericUpDown throw,
            ' ending the read in the Catch block; the same pattern repeats below.
            nupdnRC.Value = nupdnRC.Maximum 'reset for max value change
            nupdnRC.Value = iRC
            txtRC.ForeColor = Color.Black
            serWrite("PR HC" & Chr(iMsgTerm))  'request Hold/run current
            msDelay(75)
            iHC = CInt(SendToScript(serRead, "PR HC", False, False))
            nupdnHC.Value = nupdnHC.Maximum 'reset for max value change
            nupdnHC.Value = iHC
            txtHC.ForeColor = Color.Black
            serWrite("PR HT" & Chr(iMsgTerm))  'request Overtemp
            msDelay(75)
            intHT = SendToScript(serRead, "PR HT", False, False)
            nupdnHT.Value = nupdnHT.Maximum 'reset for max value change
            nupdnHT.Value = intHT
            txtHT.ForeColor = Color.Black
            serWrite("PR MS" & Chr(iMsgTerm))  'request Microstep resolution
            msDelay(75)
            iMSEL = CInt(SendToScript(serRead, "PR MS", False, False))
            ' MSELlookUPtbl turns the raw microstep code into a spinner position. Positions above
            ' 19 are shown as Error and the spinner is left alone; otherwise the spinner takes the
            ' position and the text shows iMSELarray at that position.
            intPRofs = MSELlookUPtbl(iMSEL)  'lookup array for value
            If intPRofs > 19 Then
                txtMSEL.Text = "Error"
                txtMSEL.ForeColor = Color.Red
            Else
                nupdnMSEL.Value = intPRofs   'msel is unique - has lut.
                txtMSEL.Text = Format(iMSELarray(nupdnMSEL.Value))
                txtMSEL.ForeColor = Color.Black
            End If

            serWrite("PR DE" & Chr(iMsgTerm))  'request Drive Enable
            msDelay(75)
            iDE = CInt(SendToScript(serRead, "PR DE", False, False))
            ' Hex followed by CLng reads the hex text back as a decimal number, which for 0 to 9
            ' is the value itself. Bit 0 picks the radio and bit 1 picks the status text, so iDE =
            ' 2 selects radDEdis and shows Enabled.
            If CLng(Hex(iDE)) And 1 Then
                radDEenb.Checked = True
            Else
                radDEdis.Checked = True
            End If
            If CLng(Hex(iDE)) And 2 Then
                txtDE.Text = "Enabled"
            Else
                txtDE.Text = "Disabled"
            End If
            fraDE.ForeColor = Color.Black
            ' MAXPOWER is narrowed to 2 only around the Dec2Bin call for this two-bit label, and
            ' set back to 2^3 right after, so anything else relying on it sees the wider width
            ' again.
            MAXPOWER = 2 ^ 1  'two bit Variable
            fraDE.Text = "Drive Enable State  - (" & Format(Dec2Bin(iDE)) & ")"
            MAXPOWER = 2 ^ 3 'Back to 3 bit variable

            ssbProgBar.Value = 50
            serWrite("PR A" & Chr(iMsgTerm))  'request ACCEL
            msDelay(75)
            intA = SendToScript(serRead, "PR A", False, False)
            nupdnA.Value = nupdnA.Maximum 'reset for max value change
            nupdnA.Value = intA
            txtA.ForeColor = Color.Black
            serWrite("PR D" & Chr(iMsgTerm))  'request DECEL
            msDelay(75)
            intD = SendToScript(serRead, "PR D", False, False)
            nupdnD.Value = nupdnD.Maximum 'reset for max value change
            nupdnD.Value = intD
            txtD.ForeColor = Color.Black
            serWrite("PR MT" & Chr(iMsgTerm))  'request MT
            msDelay(75)
            u16MT = CInt(SendToScript(serRead, "PR MT", False, False))
            nupdnMT.Value = nupdnMT.Maximum 'reset for max value change
            nupdnMT.Value = u16MT
            txtMT.ForeColor = Color.Black

            'added with FW 1o1

            serWrite("PR VI" & Chr(iMsgTerm))  'request VI
            msDelay(75)
            intVI = SendToScript(serRead, "PR VI", False, False)
            nupdnVI.Value = nupdnVI.Maximum 'reset for max value change
            nupdnVI.Value = intVI
            txtVI.ForeColor = Color.Black

            serWrite("PR VM" & Chr(iMsgTerm))  'request VM
            msDelay(75)
            intVM = SendToScript(serRead, "PR VM", False, False)
            nupdnVM.Value = nupdnVM.Maximum 'reset for max value change
            nupdnVM.Value = intVM
            txtVM.ForeColor = Color.Black
            serWrite("PR V" & Chr(iMsgTerm))  'request V
            msDelay(75)
            ' V, MV, VC and SL are only displayed as text, with no spinner, so no spinner range
            ' check applies to them.
            intV = SendToScript(serRead, "PR V", False, False)
            txtV.Text = intV.ToString
            'end add
            'added with FW 114 because they are new and needed on motor page
            serWrite("PR MV" & Chr(iMsgTerm))  'request STEP MR
            msDelay(75)
            iMV = CInt(SendToScript(serRead, "PR MV", False, False))
            txtMV.Text = iMV.ToString
            serWrite("PR VC" & Chr(iMsgTerm))  'request STEP MR
            msDelay(75)
            iVC = CInt(SendToScript(serRead, "PR VC", False, False))
            txtVC.Text = iVC.ToString
            serWrite("PR SL" & Chr(iMsgTerm))  'request SL
            msDelay(75)
            txtSL.ForeColor = Color.Black
            intSL = SendToScript(serRead, "PR SL", False, False)
            txtSL.Text = intSL.ToString
            'end added with FW 114
            serWrite("PR VF" & Chr(iMsgTerm))  'request VF
            msDelay(75)
            iVF = SendToScript(serRead, "PR VF", False, False)
            nupdnVF.Value = nupdnVF.Maximum 'reset for max value change
            nupdnVF.Value = iVF
            txtVF.ForeColor = Color.Black
            serWrite("PR FE" & Chr(iMsgTerm))  'request FE
            msDelay(75)
            iFE = CInt(SendToScript(serRead, "PR FE", False, False))
            nupdnFE.Value = nupdnFE.Maximum 'reset for max value change
            nupdnFE.Value = iFE
            txtFE.ForeColor = Color.Black
            serWrite("PR FM" & Chr(iMsgTerm))  'request FM
            msDelay(75)
            iFM = CInt(SendToScript(serRead, "PR FM", False, False))
            ' FM, CM, ID, DD, SD, EA, SP and WT are assigned straight to their spinners without
            ' the Maximum step, so ValueChanged fires only if the value differs from the current
            ' one.
            nupdnFM.Value = iFM
            txtFM.ForeColor = Color.Black
            serWrite("PR CM" & Chr(iMsgTerm))  'request CM
            msDelay(75)
            iCM = CInt(SendToScript(serRead, "PR CM", False, False))
            nupdnCM.Value = iCM
            txtCM.ForeColor = Color.Black
            serWrite("PR CI" & Chr(iMsgTerm))  'request CI
            msDelay(75)
            iCI = CInt(SendToScript(serRead, "PR CI", False, False))
            ' Each check box's Tag serves as its bit mask, and a non-zero And result checks the
            ' box. With Tags of 1 and 2, for example, iCI = 3 would check both.
            chkCI1.Checked = iCI And chkCI1.Tag
            chkCI2.Checked = iCI And chkCI2.Tag
            fraCI.ForeColor = Color.Black
            serWrite("PR ID" & Chr(iMsgTerm))  'request ID
            msDelay(75)
            iID = CInt(SendToScript(serRead, "PR ID", False, False))
            nupdnID.Value = iID
            txtID.ForeColor = Color.Black
            serWrite("PR DD" & Chr(iMsgTerm))  'request DD
            msDelay(75)
            iDD = CInt(SendToScript(serRead, "PR DD", False, False))
            nupdnDD.Value = iDD
            txtDD.ForeColor = Color.Black
            serWrite("PR SD" & Chr(iMsgTerm))  'request SD
            msDelay(75)
            iSD = CInt(SendToScript(serRead, "PR SD", False, False))
            nupdnSD.Value = iSD
            txtSD.ForeColor = Color.Black
            serWrite("PR IT" & Chr(iMsgTerm))  'request IT
            msDelay(75)
            strIT = SendToScript(serRead, "PR IT", False, False)
            ' Splits at the first comma: "12,34" puts "12" in txtIT and "34" in txtIT2. A reply
            ' with no comma goes whole into txtIT, with "?" in txtIT2. Any non-empty first part,
            ' even "0", opens the error frame below.
            intLength = InStr(strIT, ",", CompareMethod.Binary)
            If intLength > 0 Then
                txtIT.Text = Microsoft.VisualBasic.Left(strIT, intLength - 1)
                txtIT2.Text = Microsoft.VisualBasic.Right(strIT, strIT.Length - intLength)
            Else
                txtIT.Text = strIT
                txtIT2.Text = "?"
            End If
            If txtIT.Text <> "" Then
                fraError.Visible = True  'Error info visibility
                mnuFaultFrame.Checked = True
            End If

            serWrite("PR EA" & Chr(iMsgTerm))  'request EA
            msDelay(75)
            iEA = CInt(SendToScript(serRead, "PR EA", False, False))
            nupdnEA.Value = iEA
            txtEA.ForeColor = Color.Black
            serWrite("PR IA" & Chr(iMsgTerm))  'request IA
            msDelay(75)
            iIA = CInt(SendToScript(serRead, "PR IA", False, False))
            ' Only bit 0 of IA decides the check box.
            chkIA.Checked = iIA And 1
            fraIA.ForeColor = Color.Black
            serWrite("PR AO" & Chr(iMsgTerm))  'request Attn Output
            msDelay(75)
            intAOvalue = SendToScript(serRead, "PR AO", False, False)
            ' The doubled ampersand shows as a single & in the WinForms frame caption. The raw AO
            ' value is shown there, passed to BuildAttnOut and kept in intAO.
            fraAO.Text = "Attn. output && LED2 (" & Format(intAOvalue) & ")"
            BuildAttnOut(intAOvalue)
            intAO = intAOvalue
            fraAO.ForeColor = Color.Black
            serWrite("PR SP" & Chr(iMsgTerm))  'request Step pulse
            msDelay(75)
            iSP = CInt(SendToScript(serRead, "PR SP", False, False))
            nupdnSP.Value = iSP
            txtSP.ForeColor = Color.Black
            serWrite("PR WT" & Chr(iMsgTerm))  'request WT
            msDelay(75)
            iWT = CInt(SendToScript(serRead, "PR WT", False, False))
            nupdnWT.Value = iWT
            txtWT.ForeColor = Color.Black
            ssbProgBar.Value = 75
            ' The whole block below runs only with an on-board encoder. Without one, every field
            ' it sets (iAS, iEL, iCB, intLL and the rest) keeps its earlier value, and the bar
            ' goes from 75 straight to 100.
            If blnHasENC Then
                serWrite("PR AS" & Chr(iMsgTerm))  'request AS
                msDelay(75)
                iAS = CInt(SendToScript(serRead, "PR AS", False, False))
                nupdnAS.Value = iAS
                txtAS.ForeColor = Color.Black
                serWrite("PR EL" & Chr(iMsgTerm))  'request EL
                msDelay(75)
                iEL = CInt(SendToScript(serRead, "PR EL", False, False))
                ' Uses the same lookup idea as the microstep table, with 8 as the highest valid
                ' encoder spinner position.
                intPRofs = EncLookUPtble(iEL)  'lookup array for value
                If intPRofs > 8 Then
                    txtEL.Text = "Error"
                    txtEL.ForeColor = Color.Red
                Else
                    nupdnEL.Value = intPRofs
                    txtEL.ForeColor = Color.Black
                End If
                serWrite("PR CB" & Chr(iMsgTerm))  'request CB
                msDelay(75)
                iCB = CInt(SendToScript(serRead, "PR CB", False, False))
                nupdnCB.Value = iCB
                txtCB.ForeColor = Color.Black
                serWrite("PR LL" & Chr(iMsgTerm))  'request LL
                msDelay(75)
                intLL = SendToScript(serRead, "PR LL", False, False)
                txtLL.Text = Format(intLL)
                txtLL.ForeColor = Color.Black
                serWrite("PR LD" & Chr(iMsgTerm))  'request LD
                msDelay(75)
                intLD = SendToScript(serRead, "PR LD", False, False)
                nupdnLD.Value = nupdnLD.Maximum 'reset for max value change
                nupdnLD.Value = intLD
                txtLD.ForeColor = Color.Black
                serWrite("PR LG" & Chr(iMsgTerm))  'request LG
                msDelay(75)
                intLG = SendToScript(serRead, "PR LG", False, False)
                nupdnLG.Value = nupdnLG.Maximum 'reset for max value change
                nupdnLG.Value = intLG
                txtLG.ForeColor = Color.Black
                serWrite("PR MU" & Chr(iMsgTerm))  'request MU
                msDelay(75)
                ' MU is kept as text in strMU and converted only for the spinner.
                strMU = SendToScript(serRead, "PR MU", False, False)
                nupdnMU.Value = CInt(strMU)
                txtMU.ForeColor = Color.Black
                chkMU.Enabled = False

                'new fcn code additions with fw 103
                serWrite("PR MF" & Chr(iMsgTerm))  'request MF
                msDelay(75)
                intMF = SendToScript(serRead, "PR MF", False, False)
                nupdnMF.Value = nupdnMF.Maximum 'reset for max value change
                nupdnMF.Value = intMF
                txtMF.ForeColor = Color.Black
                chkMU.Enabled = False
                serWrite("PR TQ" & Chr(iMsgTerm))  'request TQ
                msDelay(75)
                iTQ = SendToScript(serRead, "PR TQ", False, False)
                nupdnTQ.Value = nupdnTQ.Maximum 'reset for max value change
                nupdnTQ.Value = iTQ
                txtTQ.ForeColor = Color.Black
                serWrite("PR T" & Chr(iMsgTerm))  'request T
                msDelay(75)
                iT = SendToScript(serRead, "PR T", False, False)
                txtT.Text = Format(iT)

                ' blnCWvalid was cleared before the warnings read, so TS is read here whenever the
                ' flag is still False.
                If blnCWvalid = False Then  'cw for stepper valid when appV 101+
                    serWrite("PR TS" & Chr(iMsgTerm))  'request TS - fw101+
                    msDelay(75)
                    intSS = SendToScript(serRead, "PR TS", False, False)
                    nupdnSS.Value = intSS
                    txtSS.ForeColor = Color.Black
                End If
                serWrite("PR LT" & Chr(iMsgTerm))  'request LT
                msDelay(75)
                u16LT = CInt(SendToScript(serRead, "PR LT", False, False))
                nupdnLT.Value = nupdnLT.Maximum 'reset for max value change
                nupdnLT.Value = u16LT
                txtLT.ForeColor = Color.Black
                serWrite("PR LR" & Chr(iMsgTerm))  'request LR
                msDelay(75)
                iLR = CInt(SendToScript(serRead, "PR LR", False, False))
                txtLR.Text = Format(iLR)
                serWrite("PR ST" & Chr(iMsgTerm))  'request ST
                msDelay(75)
                iST = CInt(SendToScript(serRead, "PR ST", False, False))
                ' BuildAccuStatus receives the raw ST value, and the number itself is also shown
                ' in txtST.
                BuildAccuStatus(iST)
                txtST.Text = Format(iST)
                ssbProgBar.Value = 85
            End If

            serWrite("PR AF" & Chr(iMsgTerm))  'request Acc. Fault
            msDelay(75)
            iAF = CInt(SendToScript(serRead, "PR AF", False, False))
            nupdnAF.Value = nupdnAF.Maximum 'reset for max value change
            nupdnAF.Value = iAF
            txtAF.ForeColor = Color.Black
            serWrite("PR AC" & Chr(iMsgTerm))  'request Acc. Current
            msDelay(75)
            iAC = CInt(SendToScript(serRead, "PR AC", False, False))
            nupdnAC.Value = nupdnAC.Maximum 'reset for max value change
            nupdnAC.Value = iAC
            txtAC.ForeColor = Color.Black
            serWrite("PR AD" & Chr(iMsgTerm))  'request Acc. Decel
            msDelay(75)
            iAD = CInt(SendToScript(serRead, "PR AD", False, False))
            nupdnAD.Value = nupdnAD.Maximum 'reset for max value change
            nupdnAD.Value = iAD
            txtAD.ForeColor = Color.Black
            serWrite("PR AA" & Chr(iMsgTerm))  'request Acc. Accel
            msDelay(75)
            iAA = CInt(SendToScript(serRead, "PR AA", False, False))
            nupdnAA.Value = nupdnAA.Maximum 'reset for max value change
            nupdnAA.Value = iAA
            txtAA.ForeColor = Color.Black

            serWrite("PR AM" & Chr(iMsgTerm))  'request AM
            msDelay(75)
            iAM = CInt(SendToScript(serRead, "PR AM", False, False))
            ' An unmatched value only turns the frame red and, unlike the ES group, leaves the
            ' previously checked radio as it was.
            Select Case iAM
                Case 0
                    radAM0.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 1
                    radAM1.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 2
                    radAM2.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 3
                    radAM3.Checked = True
                    fraAM.ForeColor = Color.Black
                Case Else
                    fraAM.ForeColor = Color.Red
            End Select

            serWrite("PR AI" & Chr(iMsgTerm))  'request AI
            msDelay(75)
            iAI = CInt(SendToScript(serRead, "PR AI", False, False))
            txtAI.Text = iAI.ToString
            txtFWVer.Text = strCurAppVer
            txtFWVerB.Text = txtFWVer.Text  'bump card page entry

            ' The same PR R1 query returns different data depending on the FT mode set just before
            ' it: FT=10 for the axis version and FT=9 for the BT version. The factory key is
            ' written once before FT=10 and not again before FT=9.
            serWrite("FT=51200" & Chr(iMsgTerm))  'enter factory key
            msDelay(75)

            serWrite("FT=10" & Chr(iMsgTerm))  'test get axis Ver command
            msDelay(75)
            Garbage = serRead()
            msDelay(50)

            serWrite("PR R1" & Chr(iMsgTerm))   'ask  what axis type is wired
            msDelay(75)
            strAV = SendToScript(serRead, "PR R1", False, False)
            txtAV.Text = strAV  'display to user
            txtHWVer.Text = strAV   'transfer to active page
            txtHWVerB.Text = txtHWVer.Text  'bump card page entry

            serWrite("FT=9" & Chr(iMsgTerm))  'perform Ba* to find BT version
            msDelay(75)
            Garbage = serRead()
            msDelay(50)

            serWrite("PR R1" & Chr(iMsgTerm))   'request bt version
            msDelay(75)
            strBV = SendToScript(serRead, "PR R1", False, False)
            txtBV.Text = strBV  'display to user
            txtBTver.Text = strBV  'bump card page entry

            ' Returns to run mode before the optional factory-page reads, which enter factory mode
            ' again themselves.
            serWrite("FT=0" & Chr(iMsgTerm))  'set run mode
            msDelay(75)
            Garbage = serRead()
            msDelay(50)

            'start of special 227 factory settings page update
            If blnFactory Then
                ' iEL is refreshed only in the encoder block, so without an encoder this box shows
                ' the value from an earlier read.
                txtENClineFT.Text = iEL.ToString
                fraENCft.ForeColor = Color.Black
                txtPNft.Text = strPN
                fraPNft.ForeColor = Color.Black
                txtSNft.Text = strSN
                fraSNft.ForeColor = Color.Black

                serWrite("FT=51200" & Chr(iMsgTerm))  'enter factory key
                msDelay(75)
                serWrite("FT=2" & Chr(iMsgTerm))  'enter factory, Motor config
                msDelay(75)
                Garbage = serRead()
                msDelay(50)

                serWrite("PR PW" & Chr(iMsgTerm))  'request program warnings
                msDelay(75)
                ' strPW and iPW1 to iPW4 are overwritten with the reply read in FT=2 mode, so
                ' after a factory read they no longer hold the run-mode warnings fetched earlier.
                strPW = SendToScript(serRead, "PR PW", False, False)
                BuildPWMset(strPW)  'parse 2-digit ASCII to four integers
                txtMSKft.Text = iPW1.ToString
                txtPERft.Text = iPW2.ToString
                txtFRQft.Text = iPW3.ToString
                txtCTLft.Text = iPW4.ToString
                fraPWMft.ForeColor = Color.Black
                txtCTLft.ForeColor = Color.Black

                serWrite("FT=7" & Chr(iMsgTerm))  'set test mode for option set
                msDelay(75)
                Garbage = serRead()
                msDelay(50)
                serWrite("PR R1" & Chr(iMsgTerm)) 'request Option settings
                msDelay(75)
                ' In FT=7 mode PR R1 returns the option settings, and BuildOptionSet fills iOPT1
                ' to iOPT3 from them.
                strOPT = SendToScript(serRead, "PR R1", False, False)
                BuildOptionSet(strOPT)
                txtOpt1.Text = iOPT1.ToString
                txtOpt2.Text = iOPT2.ToString
                txtOpt3.Text = iOPT3.ToString
                fraOptionSet.ForeColor = Color.Black

                ' Run mode is restored before the final VT and ER reads.
                serWrite("FT=0" & Chr(iMsgTerm))  'set run mode
                msDelay(75)
                Garbage = serRead()
                msDelay(50)

            End If
            'end option page update

            txtVT.ForeColor = Color.Black
            serWrite("PR VT" & Chr(iMsgTerm))  'request VT
            msDelay(75)
            txtVT.Text = SendToScript(serRead, "PR VT", False, False)
            ' Val reads the leading number, so a reply of "11.8" is below 12 and opens the error
            ' frame with the voltage in red. The " V." unit is appended only after this test.
            If Val(txtVT.Text) < 12 Then
                fraError.Visible = True  'Error info visibility
                mnuFaultFrame.Checked = True
                txtVT.ForeColor = Color.Red
            End If
            txtVT.Text = txtVT.Text & " V."

            serWrite("PR ER" & Chr(iMsgTerm))  'request ER
            msDelay(75)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True  'Error info visibility
                mnuFaultFrame.Checked = True
            End If
            ' The tooltip text is strErrCodearray indexed by the numeric error code; a code
            ' outside the array's bounds throws and ends in the Catch block before the bar reaches
            ' 100. Code 79 also marks the voltage box red.
            tooltip1.SetToolTip(txtER, strErrCodearray(Val(txtER.Text)))
            If Val(txtER.Text) = 79 Then txtVT.ForeColor = Color.Red

            ssbProgBar.Value = 100

        Catch exError As Exception
            ' Any exception in the Try block, from a bad conversion, a spinner range or an index,
            ' ends all remaining reads here. Whatever was read before the failure stays in the
            ' controls and fields.
            intPress = MsgBox("Read mnemonic error." & Chr(13) & Chr(10) & "Click 'OK' below for info or 'Cancel' to exit.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error -  Check power and communication cabling.")
            ' The full exception text is shown only when OK was pressed.
            If intPress = intPressANDrdy Then
                MsgBox("        Error Details           " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & exError.ToString, MsgBoxStyle.Information, "Info")
            End If
        End Try
        ' Runs whether or not the read failed, so the status always returns to Ready and the usage
        ' timer restarts with a 3000 ms interval.
        lblDLstatus.Text = "Status: Ready"
        blnHideProgBar = True
        tUsageTimer.Interval = 3000
        tUsageTimer.Enabled = True
    End Sub
End Class
