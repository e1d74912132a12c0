' Sets up hover help for the drive-configuration form and converts a microstep divisor into a
' numeric selection code. LoadToolTip binds a fixed text to each input, label, frame, button and
' tab page through the shared tooltip1 component. Input controls get a plain-language description,
' while most labels get just the short mnemonic they stand for. Which controls get the PWM hints
' depends on the form-level blnFactory flag at the time the method runs. MSELlookUPtbl is a
' standalone lookup that turns a resolution value into a code through one Select Case, falling
' back to 21 for anything not listed.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Variables | Flags | Structures"

#End Region

#Region " ToolTip Methods "

    ''' <summary>
    ''' Each call to SetToolTip replaces any earlier text for that control, so running this method
    ''' again leaves the same result rather than stacking entries. Text boxes describe the setting
    ''' or its allowed values, and their matching labels get the mnemonic code, so hovering either
    ''' one identifies the parameter.
    ''' </summary>
    Private Sub LoadToolTip()

        ' All the assignments share one Try block, so an exception on any line skips every
        ' assignment after it. Those later controls are left without hover text, and the error is
        ' reported once in the Catch.
        Try

            tooltip1.SetToolTip(txtFEb, "Filter drive 'Enable' line - 0 to 255 mSec ")
            ' vbNewLine breaks the tooltip into separate lines, so each option value shows on its
            ' own row in the popup.
            tooltip1.SetToolTip(txtEAb, "Enable Active" & vbNewLine & "(1) = Active High (def.)" & vbNewLine _
                & "(0) = Active Low")
            tooltip1.SetToolTip(txtFMb, "Filter Step/Dir lines.")
            tooltip1.SetToolTip(chkST16, "Hybrid Motion Technology")
            tooltip1.SetToolTip(txtST, "DEC Byte Value (Read Only)")
            tooltip1.SetToolTip(cmdSC0, "  <CT>     Start Calibration" & vbNewLine & "Check ST in Hybrid Status for results.")
            ' The run of spaces before "1=Equalize" is padding that pushes the second option
            ' roughly under the first one in the popup. Trimming it would misalign the list.
            tooltip1.SetToolTip(txtCA2, "Set offset mode: 0=No Adjustment" & vbNewLine & "                            1=Equalize")
            ' This label carries only the mnemonic "CA", which ties it to the calibration-mode box
            ' txtCA below.
            tooltip1.SetToolTip(Label21, "CA")
            tooltip1.SetToolTip(txtCA, "Set calibration mode: 0=Fixed Time" & vbNewLine & "                                   1=Shaft Snap Minimization")
            tooltip1.SetToolTip(txtCT, "HMT Calibration Time (mSec.)")
            tooltip1.SetToolTip(Label22, "CC")
            tooltip1.SetToolTip(Label23, "CT")
            tooltip1.SetToolTip(txtCC, "Calibration motor current.")
            tooltip1.SetToolTip(Label2, "AS")
            tooltip1.SetToolTip(txtAS, "Set HMT Mode to:" & vbNewLine & "     0=Off" & vbNewLine & "     1=Fixed" _
                & vbNewLine & "     2=Variable")
            tooltip1.SetToolTip(txtEL, "Encoder Line Count")
            tooltip1.SetToolTip(Label19, "EL")
            tooltip1.SetToolTip(cmdSC1, "Tests Motor and Encoder wiring." & vbNewLine)
            ' The trailing newline and spaces add a blank line at the bottom of the popup. They
            ' carry no data.
            tooltip1.SetToolTip(txtSS, "Maximum system reaction time." & vbNewLine & "         <Steps per. Sec.>" & vbNewLine & "        ")
            tooltip1.SetToolTip(lblSS, "SS")
            tooltip1.SetToolTip(lblVF, "VF")
            ' txtVF is given the same lag-limit wording as txtLG further down, so the two popups
            ' read identically.
            tooltip1.SetToolTip(txtVF, "Set position Lag Limit step count.")
            tooltip1.SetToolTip(txtTQ, "Max. Motor Torque % (Current)")
            tooltip1.SetToolTip(Label69, "TQ")
            tooltip1.SetToolTip(txtT, "Current Torque% (in motor current%)")
            tooltip1.SetToolTip(lblT, "T")
            tooltip1.SetToolTip(chkMU, "If checked, LL will be cleared on a MU change and Set.")
            tooltip1.SetToolTip(txtMF, "Step Make Up Frequency. (Steps/Sec.)" & vbNewLine & "Note: Limited to max system speed. See Clock Width.")
            tooltip1.SetToolTip(lblMF, "MF")
            tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbNewLine & "     0=Off" & vbNewLine & "     1=Use Make Up Frequency (See MF)" _
                & vbNewLine & "     2=Use Max. System Speed (See Clock Width)")
            tooltip1.SetToolTip(lblMU, "MU")
            tooltip1.SetToolTip(txtLT, "Locked Rotor Timeout (mS)." & vbNewLine & "Note: A Locked Rotor disables the bridge.")
            tooltip1.SetToolTip(Label31, "LT")
            tooltip1.SetToolTip(lblCF, "CF")
            tooltip1.SetToolTip(txtLR, "Locked Rotor Flag")
            tooltip1.SetToolTip(lblLR, "LR")
            tooltip1.SetToolTip(txtLG, "Set position Lag Limit step count.")
            tooltip1.SetToolTip(Label28, "LG")
            tooltip1.SetToolTip(txtLD, "Set position Lead Limit step count.")
            tooltip1.SetToolTip(Label27, "LD")
            tooltip1.SetToolTip(txtLL, "Position Lead/Lag  step count.")
            tooltip1.SetToolTip(lblLL, "LL")
            tooltip1.SetToolTip(txtCB, "Control bounds in full motor steps." & vbNewLine & "Bounds of 1.1 will produce the greatest torque." _
                & vbNewLine & "Bounds of 1.7 will produce the greatest speed.")
            tooltip1.SetToolTip(Label25, "CB")
            tooltip1.SetToolTip(Label6, "EM")
            ' Frames, tab pages and buttons are Controls as well, so SetToolTip attaches text to
            ' the whole group area, not just to its children.
            tooltip1.SetToolTip(fraES, "ES")
            tooltip1.SetToolTip(radES1, "Default")
            ' The last line of the Echo Mode text is only padding and a newline. As a result, the
            ' popup ends with an empty row.
            tooltip1.SetToolTip(txtEM, "Echo Mode: 0(default)=Full Duplex" & vbNewLine & "                    1=Half Duplex" & vbNewLine _
                & "                    2=List/Print Only" & vbNewLine & "                    3=Queue Immediate  Command Echo" & vbNewLine _
                & "                    " & vbNewLine)
            tooltip1.SetToolTip(txtBD, "Note: Power cycle required after set before new baud rate takes effect.")
            tooltip1.SetToolTip(fraQD, "QD")
            tooltip1.SetToolTip(radQDdis, "Default")
            ' The doubled quotes inside the string literal produce one literal quote character, so
            ' the popup shows ^ wrapped in quotes.
            tooltip1.SetToolTip(radQDenb, "Will respond to the address ""^"" in party mode.")
            tooltip1.SetToolTip(fraPY, "PY")
            tooltip1.SetToolTip(radDGenb, "Note: Only one device on the communications bus should be set to 'Enabled'.")
            tooltip1.SetToolTip(fraCheckSum, "CK")
            tooltip1.SetToolTip(radCK2, "ACK/NAK Checksum only")
            tooltip1.SetToolTip(radCK1, "ACK/NAK Checksum & Error")
            tooltip1.SetToolTip(fraContC, "CE")
            tooltip1.SetToolTip(radCntCaddy, "Party Mode")
            tooltip1.SetToolTip(radCntCenb, "Default")
            tooltip1.SetToolTip(txtDN, "Allowed: A to Z, a to z, 0 to 9")
            tooltip1.SetToolTip(Label5, "DN")
            tooltip1.SetToolTip(Label1, "BD")
            tooltip1.SetToolTip(fraAO, "Attention Output Line")
            tooltip1.SetToolTip(chkAO16, "Hybrid Motion Technology active")
            tooltip1.SetToolTip(chkAO512, "Current reduction is active")
            tooltip1.SetToolTip(txtWT, "Temperature warning active set point.")
            tooltip1.SetToolTip(lblWT, "WT")
            tooltip1.SetToolTip(fraCI, "CI")
            tooltip1.SetToolTip(fraIA, "AO")
            tooltip1.SetToolTip(lblEA, "EA")
            tooltip1.SetToolTip(txtFM, "Filter Step/Dir lines.")
            tooltip1.SetToolTip(Label14, "FM")
            tooltip1.SetToolTip(txtCW, "Maximum system reaction time." & vbNewLine & "         <Clock step width>")
            tooltip1.SetToolTip(lblCW, "CW")
            tooltip1.SetToolTip(txtEA, "Enable Active" & vbNewLine & "(1) = Active High (def.)" & vbNewLine _
                & "(0) = Active Low")
            tooltip1.SetToolTip(lblSP, "SP")
            tooltip1.SetToolTip(txtFE, "Filter drive 'Enable' line - 0 to 255 mSec ")
            tooltip1.SetToolTip(txtSP, "Set Start/Stop switch stop state polarity:" & vbNewLine & "       1 = Stop Active High, disconnected (default)" & vbNewLine _
                & "       0 = Stop Active Low, ")
            tooltip1.SetToolTip(Label13, "FE")
            tooltip1.SetToolTip(lblID, "ID")
            tooltip1.SetToolTip(lblDD, "DD")
            tooltip1.SetToolTip(txtSD, "Start/Stop input debounce time. (mS)")
            tooltip1.SetToolTip(txtDD, "Direction Debounce (mS)")
            tooltip1.SetToolTip(lblSD, "SD")
            tooltip1.SetToolTip(lblCM, "CM")
            tooltip1.SetToolTip(tpgInputs, "State of valid input lines.")
            tooltip1.SetToolTip(tpgOutputs, "Writable outputs ports." & vbNewLine & "     0=False" & vbNewLine _
                & "     1=True")
            tooltip1.SetToolTip(lblC2, "C2")
            tooltip1.SetToolTip(lblC1, "C1")
            tooltip1.SetToolTip(txtMT, "Motor Settling Delay Time.")
            tooltip1.SetToolTip(lblMT, "MT")
            tooltip1.SetToolTip(txtHT, "Motor Hold Current Delay Time")
            tooltip1.SetToolTip(lblHT, "HT")
            tooltip1.SetToolTip(txtMSEL, "Microstep Resolution")
            tooltip1.SetToolTip(txtHC, "Motor Hold Current%" & vbNewLine)
            tooltip1.SetToolTip(txtRC, "Motor Run Current%")
            tooltip1.SetToolTip(Label12, "MS <MSEL>")
            tooltip1.SetToolTip(lblHC, "HC")
            tooltip1.SetToolTip(lblRC, "RC")
            tooltip1.SetToolTip(txtV, "Current Velocity")
            tooltip1.SetToolTip(Label43, "V")
            tooltip1.SetToolTip(txtVC, "Velocity Change Flag")
            tooltip1.SetToolTip(Label42, "VC")
            tooltip1.SetToolTip(txtMV, "Moving Flag")
            tooltip1.SetToolTip(Label41, "MV")
            tooltip1.SetToolTip(Label7, "SL")
            tooltip1.SetToolTip(lblSL, "SL")
            tooltip1.SetToolTip(txtSL, " ***Slew Steps/Sec.***" & vbNewLine & "Enter value then click 'Go'.")
            tooltip1.SetToolTip(txtVM, "Maximum Velocity")
            tooltip1.SetToolTip(Label39, "VM")
            tooltip1.SetToolTip(txtVI, "Initial Velocity")
            tooltip1.SetToolTip(Label40, "VI")
            tooltip1.SetToolTip(txtD, "Deceleration")
            tooltip1.SetToolTip(Label18, "D")
            tooltip1.SetToolTip(txtA, "Acceleration")
            tooltip1.SetToolTip(Label15, "A")
            tooltip1.SetToolTip(fraAI, "AI")
            tooltip1.SetToolTip(txtAI, "Analog In (Cts - 10 bit)")
            tooltip1.SetToolTip(Label35, "AF")
            tooltip1.SetToolTip(txtAF, "ADC Full-scale Count")
            tooltip1.SetToolTip(txtAC, "ADC Center Count")
            tooltip1.SetToolTip(Label38, "AA")
            tooltip1.SetToolTip(Label36, "AC")
            tooltip1.SetToolTip(txtAA, "ADC Average, 1 to 1000")
            tooltip1.SetToolTip(txtAD, "ADC Deadband Count")
            tooltip1.SetToolTip(Label37, "AD")
            tooltip1.SetToolTip(fraAM, "AM")
            tooltip1.SetToolTip(radRestoPrev, "Mnemonic values before last write.")
            tooltip1.SetToolTip(radRestoDef, "Factory defaults")
            tooltip1.SetToolTip(cmdRestore, "Restore factory defaults or previous values before last write.")
            ' The PWM cautions are attached only while blnFactory is True when this runs.
            ' Otherwise this method sets no tooltip on txtPWM2 or txtPWM4 at all.
            If blnFactory = True Then
                tooltip1.SetToolTip(txtPWM2, "PWMPER: CAUTION! Period setting has a max. value of 95 allowed.")
                tooltip1.SetToolTip(txtPWM4, "PWMCTL : CAUTION! Bit 2 must be true and Bit 1 must be false on a write.")
            End If
            tooltip1.SetToolTip(txtBV, "Boot Loader Version")
            tooltip1.SetToolTip(txtFX, "Fix Encoder and/or Motor direction with FX:" & vbNewLine & "     0=None" & vbNewLine & "     1=Encoder" _
                & vbNewLine & "     2=Motor" & vbNewLine & "     3=Both")
            tooltip1.SetToolTip(txtAV, "Asic Version")
            tooltip1.SetToolTip(txtVT, "Power supply voltage.")
            tooltip1.SetToolTip(lblSupply, "VT")
            tooltip1.SetToolTip(cmdERreset, "Click to set Error value to zero")
            tooltip1.SetToolTip(txtIT, "Internal Temperature of motor phase power bridge circuitry.")
            tooltip1.SetToolTip(txtIT2, "Internal Temperature of digital logic circuitry.")
            ' Label17 and Label48 repeat the full temperature descriptions of txtIT and txtIT2
            ' rather than a mnemonic, so the label and its box show the same text.
            tooltip1.SetToolTip(Label17, "Internal Temperature of motor phase power bridge circuitry.")
            tooltip1.SetToolTip(Label48, "Internal Temperature of digital logic circuitry.")
            tooltip1.SetToolTip(cmdRecall, "Read")
            tooltip1.SetToolTip(cmdSet, "Click to set and save changes made. (Blue forecolor)")
            tooltip1.SetToolTip(cmdAppDefs, "Restores all parameters except for application type and HMT mode setting.")
        Catch ex As Exception
            ' ex.ToString includes the exception type, message and stack trace, so the box shows
            ' which control assignment failed.
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region

#Region "MSEL Check Look-Up"
    ''' <summary>
    ''' Returns a selection code for a divisor value. Powers of two map in order, so 2 through 256
    ''' give 1 through 8. The decimal series 5, 10, 25, 50, 125 and 250 gives 9 through 14. A value
    ''' of 1 gives 0. The values 180, 100, 127, 200 and 108 give 15 through 19. Any other input
    ''' gives 21; for example, 32 returns 5 and 3 returns 21. No case returns 20.
    ''' </summary>
    Function MSELlookUPtbl(ByVal velleNoLval As Short) As Short

        ' A Short starts at 0, but every branch below assigns a value, including Case Else. So 0
        ' comes back only for an input of 1.
        Dim iMSELreturn As Short

        With velleNoLval

            ' Each Case tests for one exact value and no value appears twice, so the order of the
            ' cases does not change the result.
            Select Case velleNoLval
                Case 2 'full step
                    iMSELreturn = 1
                Case 4 '1/2 step
                    iMSELreturn = 2
                Case 8 '1/4 step
                    iMSELreturn = 3
                Case 16 '1/8 step
                    iMSELreturn = 4
                Case 32 '1/16 step
                    iMSELreturn = 5
                Case 64 '1/32 step
                    iMSELreturn = 6
                Case 128 '1/64 step
                    iMSELreturn = 7
                Case 256 '1/128 step
                    iMSELreturn = 8
                Case 5 '1/5 step/rev
                    iMSELreturn = 9
                Case 10 '1/10 step/rev
                    iMSELreturn = 10
                Case 25 '1/25 step/rev
                    iMSELreturn = 11
                Case 50 '1/50 step/rev
                    iMSELreturn = 12
                Case 125 '1/125 step/rev
                    iMSELreturn = 13
                Case 250 '1/250 step/rev
                    iMSELreturn = 14
                ' An input of 1 is listed among the larger divisors, but it still maps to code 0
                ' because matching is by value, not by position.
                Case 1
                    iMSELreturn = 0
                Case 180 '1/180 step/rev
                    iMSELreturn = 15
                Case 100 '1/100 step/rev
                    iMSELreturn = 16
                Case 127 '1/127 step/rev
                    iMSELreturn = 17
                Case 200 '1/200 step/rev
                    iMSELreturn = 18
                Case 108 '1/108 step/rev
                    iMSELreturn = 19

                ' Zero, negative numbers and any divisor not listed, such as 3 or 512, all end up
                ' here with code 21.
                Case Else
                    iMSELreturn = 21
            End Select

        End With

        ' The result stays within 0 to 19 for listed inputs, or is exactly 21, so a caller can use
        ' 21 to detect an unknown divisor.
        Return iMSELreturn

    End Function

#End Region

#Region "Designer Variables"
#End Region

End Class
