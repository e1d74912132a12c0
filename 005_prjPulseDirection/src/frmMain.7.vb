' Restores a saved set of drive mnemonic parameters into the main form. Each value held in a
' matching "prev" field is copied into its working field and shown in its spin box, text box,
' radio button or check box. Recognised codes are drawn in black, and codes outside the handled
' cases turn their frame or text red. Readings that come live from the drive, such as velocity,
' torque, versions and the factory fields, are cleared rather than restored. Any exception stops
' restoring at the field that failed and opens a message box, and the status label, progress-bar
' flag and usage timer are set after the Try block in every case.
Imports System
Imports Microsoft
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Other Subroutine"

    ''' <summary>
    ''' Works field by field in a fixed order, so a failure partway through leaves the earlier
    ''' fields restored and the later ones as they were.
    ''' </summary>
    Private Sub Recall_ReadXML()
        'reads the mnemonics parameters and posts them to the graphic user interface  12/5/12
        Dim tmpAI0 As Integer
        ' Holds the TabMotion selected index across the SetPARAview call so it can be put back.
        Dim ctlrt As Integer
        ' Stays "0" throughout, so the ER tooltip at the end always reads entry 0 of
        ' strErrCodearray.
        Dim tmpErrorStr As String
        Dim tmppg As Integer
        ' Reused: it first holds the AccuStep tab index and later the results of the MSEL and EL
        ' lookup tables.
        Dim tmptb As Integer
        ' Holds the AO value while the frame caption and attenuation output are built, before
        ' intAO is updated.
        Dim sAtn0 As Integer
        Dim tmpM_str As String
        Dim tmpNdxBD As String
        tmpErrorStr = "0"
        tmppg = 0
        tmptb = 0
        ctlrt = 0

        Try
            ' Starts as True; only the unrecognised-mode branch of the MM block below clears it.
            blnHasENC = True  '2/1/11
            '--------------------------------------------
            cmdCF.Enabled = True  'never "Contact" functionality  '2/12/14 now it is
            cmdSC1.Enabled = True
            cmdSC0.Enabled = True
            '--------------------------------------------
            'MM     application mode
            Select Case iMMprev
                ' Each mode case sets exactly one of the four mode flags and clears the other
                ' three. If the spin box already shows this mode, setting it again changes
                ' nothing, so SetPARAview is called directly to rebuild the parameter view. The
                ' selected tab pages are saved first and restored afterwards, so the rebuild does
                ' not move the user's view. Case 1 saves and restores TabMain and TabAccuStep
                ' only; the other cases also keep TabMotion.
                Case 1
                    blnMDM = True
                    blnMDO = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 1
                    If Me.nupdnApp.Value = iMM Then                                            '12/15/14
                        tmppg = Me.tabMain.SelectedIndex                                '4/4/12
                        tmptb = Me.TabAccuStep.SelectedIndex                       '12/11/14
                        Call SetPARAview(Convert.ToInt32(Me.nupdnApp.Value), 1)   '4/4/12
                        Me.tabMain.SelectedIndex = tmppg                                   '2/27/14
                        Me.TabAccuStep.SelectedIndex = tmptb                        '12/11/14
                    End If                                                                                    '12/15/14
                    ' When the spin box held a different mode, this assignment is a real change.
                    ' The direct SetPARAview call above covers only the case where it already
                    ' matched.
                    Me.nupdnApp.Value = iMM
                    Me.fraAppSelect.ForeColor = Color.Black
                    Me.fraTorque.Enabled = False    '4/7/11
                ' Mode 3 is the only mode that enables the torque frame. Like modes 2 and 4, it
                ' forces the advanced-mode radio button on.
                Case 3
                    blnMDT = True
                    blnMDO = False
                    blnMDM = False
                    blnMDV = False
                    iMM = 3
                    If Me.nupdnApp.Value = iMM Then                                            '12/15/14
                        tmppg = Me.tabMain.SelectedIndex                                '4/4/12
                        ctlrt = Me.TabMotion.SelectedIndex                              '12/15/14
                        tmptb = Me.TabAccuStep.SelectedIndex                        '12/11/14
                        Call SetPARAview(Convert.ToInt32(Me.nupdnApp.Value), 1)   '4/4/12
                        Me.tabMain.SelectedIndex = tmppg                                   '2/27/14
                        Me.TabMotion.SelectedIndex = ctlrt                                '2/27/14
                        Me.TabAccuStep.SelectedIndex = tmptb                      '12/11/14
                    End If                                                                                    '12/15/14
                    Me.nupdnApp.Value = iMM
                    Me.fraAppSelect.ForeColor = Color.Black
                    Me.fraTorque.Enabled = True     '4/7/11
                    If radAdvancedMode.Checked = False Then     '4/7/11
                        radAdvancedMode.Checked = True  '12/15/14
                    End If
                ' Same as mode 3 except that the torque frame stays disabled.
                Case 2
                    blnMDO = True
                    blnMDM = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 2
                    If Me.nupdnApp.Value = iMM Then                                            '12/15/14
                        tmppg = Me.tabMain.SelectedIndex                                '4/4/12
                        ctlrt = Me.TabMotion.SelectedIndex                              '12/15/14
                        tmptb = Me.TabAccuStep.SelectedIndex                        '12/11/14
                        Call SetPARAview(Convert.ToInt32(Me.nupdnApp.Value), 1)   '4/4/12
                        Me.tabMain.SelectedIndex = tmppg                                   '2/27/14
                        Me.TabMotion.SelectedIndex = ctlrt                                '2/27/14
                        Me.TabAccuStep.SelectedIndex = tmptb                      '12/11/14
                    End If                                                                                    '12/15/14
                    Me.nupdnApp.Value = iMM
                    Me.fraAppSelect.ForeColor = Color.Black
                    Me.fraTorque.Enabled = False    '4/7/11
                    If radAdvancedMode.Checked = False Then     '4/7/11
                        radAdvancedMode.Checked = True  '12/15/14
                    End If
                ' Same as mode 2: the torque frame is disabled and advanced mode is forced on.
                Case 4
                    blnMDV = True
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False
                    iMM = 4
                    If Me.nupdnApp.Value = iMM Then                                             '12/15/14
                        tmppg = Me.tabMain.SelectedIndex
                        ctlrt = Me.TabMotion.SelectedIndex                              '12/15/14
                        tmptb = Me.TabAccuStep.SelectedIndex                         '12/11/14
                        Call SetPARAview(Convert.ToInt32(Me.nupdnApp.Value), 1)    '2/27/14
                        Me.tabMain.SelectedIndex = tmppg                                    '2/27/14
                        Me.TabMotion.SelectedIndex = ctlrt                                 '2/27/14
                        Me.TabAccuStep.SelectedIndex = tmptb                       '12/11/14
                    End If                                                                                     '12/15/14
                    Me.nupdnApp.Value = iMM
                    Me.fraAppSelect.ForeColor = Color.Black
                    Me.fraTorque.Enabled = False    '4/7/11
                    If radAdvancedMode.Checked = False Then     '4/7/11
                        radAdvancedMode.Checked = True  '12/15/14
                    End If
                Case Else
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False
                    blnMDV = False
                    ' An unknown mode clears every mode flag and the encoder flag but leaves iMM
                    ' and the spin box untouched.
                    blnHasENC = False   '12/12/12  put here can be remove from another spot
            End Select
            ' Both flags are set after the mode block whatever mode was found. The SS section
            ' further down tests blnCWvalid.
            blnCWvalid = False              '12/19/12
            blnCAduelArg = True         '2/17/12
            '----------------------------------------------------------------------
            'EM     Executing mode
            Select Case iEMprev
                Case 0
                    ' EM codes 0 to 4 are used directly as the index into strEMarray and as the
                    ' spin box value. Any other code only reddens the text, leaving iEM and the
                    ' controls unchanged.
                    Me.txtEM.Text = strEMarray(0)
                    iEM = 0
                    Me.nupdnEM.Value = 0
                    Me.txtEM.ForeColor = Color.Black
                Case 1
                    Me.txtEM.Text = strEMarray(1)
                    iEM = 1
                    Me.nupdnEM.Value = 1
                    Me.txtEM.ForeColor = Color.Black
                Case 2
                    Me.txtEM.Text = strEMarray(2)
                    iEM = 2
                    Me.nupdnEM.Value = 2
                    Me.txtEM.ForeColor = Color.Black
                Case 3
                    Me.txtEM.Text = strEMarray(3)
                    iEM = 3
                    Me.nupdnEM.Value = 3
                    Me.txtEM.ForeColor = Color.Black
                Case 4
                    Me.txtEM.Text = strEMarray(4)
                    iEM = 4
                    Me.nupdnEM.Value = 4 '11/26/12
                    Me.txtEM.ForeColor = Color.Black
                Case Else
                    Me.txtEM.ForeColor = Color.Red
            End Select
            '----------------------------------------------------------------------
            'BD    baud rates
            Select Case intBDprev
                ' BD uses two-digit codes that do not match positions, so each case maps a code to
                ' a position 1 to 5. For example, 19 shows strBDarray(3) with the spin box at 3.
                ' An unknown code reddens the text and keeps intBD.
                Case 48
                    Me.txtBD.Text = strBDarray(1)
                    intBD = 48
                    Me.nupdnBD.Value = 1
                    Me.txtBD.ForeColor = Color.Black
                Case 96
                    Me.txtBD.Text = strBDarray(2)
                    intBD = 96
                    Me.nupdnBD.Value = 2
                    Me.txtBD.ForeColor = Color.Black
                Case 19
                    Me.txtBD.Text = strBDarray(3)
                    intBD = 19
                    Me.nupdnBD.Value = 3
                    Me.txtBD.ForeColor = Color.Black
                Case 38
                    Me.txtBD.Text = strBDarray(4)
                    intBD = 38
                    Me.nupdnBD.Value = 4
                    Me.txtBD.ForeColor = Color.Black
                Case 11
                    Me.txtBD.Text = strBDarray(5)
                    intBD = 11
                    Me.nupdnBD.Value = 5
                    Me.txtBD.ForeColor = Color.Black
                Case Else
                    Me.txtBD.ForeColor = Color.Red
            End Select
            '----------------------------------------------------------------------
            'DN    Display Normal
            tmpNdxBD = strDNprev
            ' The saved DN string is written into the text box, and strDN is then read back from
            ' the box, so the field holds whatever the control accepted.
            Me.txtDN.Text = tmpNdxBD
            strDN = Me.txtDN.Text
            '----------------------------------------------------------------------
            'PY    output Pyrometer mode
            iPY = iPYprev
            ' PY and QD follow one pattern: 0 checks the disable button, 1 checks the enable
            ' button, and anything else unchecks both and reddens the frame. The working field
            ' keeps the bad value either way, because it was assigned before the test.
            If iPY = 0 Then
                Me.radPYdis.Checked = True
                Me.fraPY.ForeColor = Color.Black
            ElseIf iPY = 1 Then
                Me.radPYenb.Checked = True
                Me.fraPY.ForeColor = Color.Black
            Else
                Me.radPYdis.Checked = False
                Me.radPYenb.Checked = False
                Me.fraPY.ForeColor = Color.Red
            End If
            '----------------------------------------------------------------------
            'QD    Quick detach
            iQD = iQDprev
            If iQD = 0 Then
                Me.radQDdis.Checked = True
                Me.fraQD.ForeColor = Color.Black
            ElseIf iQD = 1 Then
                Me.radQDenb.Checked = True
                Me.fraQD.ForeColor = Color.Black
            Else
                Me.radQDdis.Checked = False
                Me.radQDenb.Checked = False
                Me.fraQD.ForeColor = Color.Red
            End If
            '----------------------------------------------------------------------
            'CE     Continuous run at Encoder
            iCE = iCEprev
            ' CE has a third setting, 2, with its own radio button. Any other value clears all
            ' three buttons.
            If iCE = 0 Then
                Me.radCntCdis.Checked = True
                Me.fraContC.ForeColor = Color.Black
            ElseIf iCE = 1 Then
                Me.radCntCenb.Checked = True
                Me.fraContC.ForeColor = Color.Black
            ElseIf iCE = 2 Then
                Me.radCntCaddy.Checked = True
                Me.fraContC.ForeColor = Color.Black
            Else
                Me.radCntCaddy.Checked = False
                Me.radCntCdis.Checked = False
                Me.radCntCenb.Checked = False
                Me.fraContC.ForeColor = Color.Red
            End If
            '------------------------------------------------------------------------
            'CK     Checksum
            iCK = iCKprev
            ' Checksum modes 1 and 2 both set blnCKenb; only mode 0 and unknown values leave it
            ' False.
            If iCK = 0 Then
                Me.radCKoff.Checked = True
                Me.fraCheckSum.ForeColor = Color.Black
                blnCKenb = False    '9/25/13 use this for led cntPcReCnt1
            ElseIf iCK = 1 Then
                Me.radCK1.Checked = True
                Me.fraCheckSum.ForeColor = Color.Black
                blnCKenb = True    '9/25/13 use this for led cntPcReCnt1
            ElseIf iCK = 2 Then
                Me.radCK2.Checked = True
                Me.fraCheckSum.ForeColor = Color.Black
                blnCKenb = True    '9/25/13 use this for led cntPcReCnt1
            Else
                Me.radCK1.Checked = False
                Me.radCK2.Checked = False
                Me.radCKoff.Checked = False
                Me.fraCheckSum.ForeColor = Color.Red
                blnCKenb = False    '9/25/13 use this for led cntPcReCnt1
            End If
            '--------------------------------------------------------------------------
            'diagnostic  - D is for diagnostic
            iDG = iDGprev
            ' DG is the reverse of the PY/QD pattern: 0 checks the enable button and 1 checks the
            ' disable button.
            If iDG = 0 Then
                Me.radDGenb.Checked = True
                Me.fraDG.ForeColor = Color.Black
            ElseIf iDG = 1 Then
                Me.radDGdis.Checked = True
                Me.fraDG.ForeColor = Color.Black
            Else
                Me.radDGdis.Checked = False
                Me.radDGenb.Checked = False
                Me.fraDG.ForeColor = Color.Red
            End If
            '---------------------------------------------------------------------------
            'ES    error stop read
            iES = iESprev
            ' ES accepts 0 to 3, one radio button each. Anything else clears all four and reddens
            ' the frame.
            If iES = 0 Then
                Me.radES0.Checked = True
                Me.fraES.ForeColor = Color.Black
            ElseIf iES = 1 Then
                Me.radES1.Checked = True
                Me.fraES.ForeColor = Color.Black
            ElseIf iES = 2 Then
                Me.radES2.Checked = True
                Me.fraES.ForeColor = Color.Black
            ElseIf iES = 3 Then
                Me.radES3.Checked = True
                Me.fraES.ForeColor = Color.Black
            Else
                Me.radES0.Checked = False
                Me.radES1.Checked = False
                Me.radES2.Checked = False
                Me.radES3.Checked = False
                Me.fraES.ForeColor = Color.Red
            End If
            '-------------------------------------------------------------------------
            'RC    Run current
            iRC = iRCprev
            ' The spin box is pushed to its Maximum first so that the second assignment is a real
            ' change, and ValueChanged is raised for it even when the stored value equals what the
            ' box already showed. A value outside Minimum..Maximum throws here and is caught
            ' below. The same two-step pattern is used for the fields that follow it.
            Me.nupdnRC.Value = Me.nupdnRC.Maximum
            Me.nupdnRC.Value = iRC
            Me.txtRC.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'HC    Hold current  '2/17/12
            iHC = iHCprev
            Me.nupdnHC.Value = Me.nupdnHC.Maximum
            Me.nupdnHC.Value = iHC
            Me.txtHC.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'HT    Hold time  '2/17/12
            intHT = intHTprev
            Me.nupdnHT.Value = Me.nupdnHT.Maximum
            Me.nupdnHT.Value = intHT
            Me.txtHT.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'MSEL   Motor select    5/16/14
            iMSEL = iMSELprev
            ' The stored motor code goes through MSELlookUPtbl to get a spin box position. A
            ' position above 19 is treated as not found: "Error" is shown and the spin box is left
            ' alone.
            tmptb = MSELlookUPtbl(iMSEL)
            If tmptb > 19 Then
                Me.txtMSEL.Text = "Error"
                Me.txtMSEL.ForeColor = Color.Red
            Else
                Me.nupdnMSEL.Value = tmptb
                ' The text shows the iMSELarray entry at the position just placed in the spin box,
                ' read back from the control.
                Me.txtMSEL.Text = Format(iMSELarray(Convert.ToInt32(Me.nupdnMSEL.Value)))
                Me.txtMSEL.ForeColor = Color.Black
            End If
            '-------------------------------------------------------------------------
            'DE  Drive Enable state
            iDE = iDEprev
            ' Bit 0 of iDE chooses the enable or disable radio button, and bit 1 chooses the
            ' Enabled/Disabled text. For example, iDE = 3 has both bits set, giving the enable
            ' button and "Enabled", while iDE = 1 gives the enable button and "Disabled".
            If (Hex(iDE) And &H1) Then        '&H1 Bit 0: 1=Enable drive 0=Disable drive
                Me.radDEenb.Checked = True
            Else
                Me.radDEdis.Checked = True
            End If
            If (Hex(iDE) And &H2) Then                  '&H2 Bit 1:0= Off after motion done
                Me.txtDE.Text = "Enabled"
            Else
                Me.txtDE.Text = "Disabled"
            End If
            Me.fraDE.ForeColor = Color.Black
            ' MAXPOWER is a shared setting lowered to 2 only around the Dec2Bin call for the frame
            ' caption. It is restored to 8 straight after, so later Dec2Bin callers see 8 again.
            MAXPOWER = 2
            Me.fraDE.Text = "Drive Enable State  - (" + Format(Dec2Bin(iDE)) + ")"    '4/1/11
            MAXPOWER = 8                   '3/13/13
            '------------------------------------------------------------------------
            'A    acceleration
            intA = intAprev
            Me.nupdnA.Value = Me.nupdnA.Maximum
            Me.nupdnA.Value = intA
            Me.txtA.ForeColor = Color.Black

            '------------------------------------------------------------------------
            'D   deceleration
            intD = intDprev
            Me.nupdnD.Value = Me.nupdnD.Maximum
            Me.nupdnD.Value = intD
            Me.txtD.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'MT unsigned
            'MT    mode time
            u16MT = u16MTprev
            Me.nupdnMT.Value = Me.nupdnMT.Maximum
            Me.nupdnMT.Value = u16MT
            Me.txtMT.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'VI   velocity initial
            intVI = intVIprev
            Me.nupdnVI.Value = Me.nupdnVI.Maximum
            Me.nupdnVI.Value = intVI
            Me.txtVI.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'VM   velocity maximum
            intVM = intVMprev
            Me.nupdnVM.Value = Me.nupdnVM.Maximum
            Me.nupdnVM.Value = intVM
            Me.txtVM.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'V   velocity variable   5/5/11
            Me.txtV.Text = ""    '5/5/11
            '-------------------------------------------------------------------------
            Me.txtMV.Text = ""
            '-------------------------------------------------------------------------
            'VC   volocity current  5/16/14
            Me.txtVC.Text = ""
            '-------------------------------------------------------------------------
            'SL   Step length & direction
            intSL = intSLprev
            ' SL has no spin box here; the saved number goes straight into the text box as its
            ' string form.
            Me.txtSL.Text = intSL.ToString
            '-------------------------------------------------------------------------
            'VF velocity final  2/1/11
            iVF = iVFprev
            Me.nupdnVF.Value = Me.nupdnVF.Maximum
            Me.nupdnVF.Value = iVF
            Me.txtVF.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'FE full-range encoder value      5/5/11
            iFE = iFEprev
            Me.nupdnFE.Value = Me.nupdnFE.Maximum
            Me.nupdnFE.Value = iFE
            Me.txtFE.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'FM full-range scale factor
            iFM = iFMprev
            ' FM, CM, ID, DD, SD, EA, SP, WT, AS and CB are assigned directly, without the Maximum
            ' step. If the value already matches the spin box, no change event follows.
            Me.nupdnFM.Value = iFM
            Me.txtFM.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'CM  current multiplier
            iCM = iCMprev
            Me.nupdnCM.Value = iCM
            Me.txtCM.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'CI commit invalid
            iCI = iCIprev
            ' Each check box's Tag is used as a bit mask against iCI. The box is checked when iCI
            ' shares any bit with its Tag, so one stored value drives both boxes.
            Me.chkCI1.Checked = iCI And chkCI1.Tag
            Me.chkCI2.Checked = iCI And chkCI2.Tag
            Me.fraCI.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'ID input-date    2/17/12
            iID = iIDprev
            Me.nupdnID.Value = iID
            Me.txtID.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'DD  deserves description  2/17/12
            iDD = iDDprev
            Me.nupdnDD.Value = iDD
            Me.txtDD.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'SD  serial-number date     2/17/12
            iSD = iSDprev
            Me.nupdnSD.Value = iSD
            Me.txtSD.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'EA  Eng_Init_Release      2/17/12
            iEA = iEAprev
            Me.nupdnEA.Value = iEA
            Me.txtEA.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'IA   input attenuation    2/17/12
            iIA = iIAprev
            ' Only bit 0 of IA is shown; higher bits are ignored by the check box.
            Me.chkIA.Checked = iIA And &H1
            Me.fraIA.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'AO   attn out       '9/18/13
            sAtn0 = intAOprev    '9/14/13
            ' The caption shows the raw AO number. BuildAttnOut runs before intAO is updated, so
            ' while it runs intAO still holds the previous value.
            Me.fraAO.Text = "Attn. output && LED2 (" + Format(sAtn0) + ")"
            BuildAttnOut(sAtn0)
            intAO = sAtn0
            Me.fraAO.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'SP   scale place    2/17/12
            iSP = iSPprev
            Me.nupdnSP.Value = iSP
            Me.txtSP.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'WT  wait time                  4/2/11
            iWT = iWTprev
            Me.nupdnWT.Value = iWT
            Me.txtWT.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            ' AS    acceleration shape   2/1/11
            iAS = iASprev
            Me.nupdnAS.Value = iAS
            Me.txtAS.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'EL E lookup table
            iEL = iELprev
            ' Same lookup pattern as MSEL: a result above 8 counts as not found and shows "Error"
            ' in red, without touching the spin box.
            tmptb = EncLookUPtble(iEL) 'EncLookUPtble return an integer
            If tmptb > 8 Then
                Me.txtEL.Text = "Error"
                Me.txtEL.ForeColor = Color.Red
            Else
                Me.nupdnEL.Value = tmptb
                Me.txtEL.ForeColor = Color.Black
            End If
            '-------------------------------------------------------------------------
            'CB     Calibrate time-base     5/5/11
            iCB = iCBprev
            Me.nupdnCB.Value = iCB
            Me.txtCB.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'LL  motor short-coil self test
            Me.txtLL.Text = ""
            '-------------------------------------------------------------------------
            'LD load delay
            intLD = intLDprev
            Me.nupdnLD.Value = Me.nupdnLD.Maximum
            Me.nupdnLD.Value = intLD
            Me.txtLD.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'LG   load microsteps per detent
            intLG = intLGprev
            Me.nupdnLG.Value = Me.nupdnLG.Maximum
            Me.nupdnLG.Value = intLG
            Me.txtLG.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'MU save micrsteps/unit and move distance, MD, for the detentmicrostep ver. 3 and above
            strMU = strMUprev
            ' strMU is a string and is converted with CInt. Text that is not numeric throws and
            ' ends restoring here.
            Me.nupdnMU.Value = CInt(strMU)                       '4/6/11  was intMU
            Me.txtMU.ForeColor = Color.Black
            ' chkMU stays disabled while the MU and MF spin boxes are loaded. It is enabled and
            ' checked only after both values are in place.
            chkMU.Enabled = False
            '-------------------------------------------------------------------------
            'MF save microsteps/unit and move distance, MD, for the detentmicrostep ver. 3 and above
            intMF = intMFprev
            Me.nupdnMF.Value = Me.nupdnMF.Maximum
            Me.nupdnMF.Value = intMF
            Me.txtMF.ForeColor = Color.Black
            chkMU.Enabled = True
            chkMU.Checked = True                           '4/6/11
            '-------------------------------------------------------------------------
            'TQ setptique
            If iTQprev < Me.nupdnTQ.Minimum Then
                ' A stored torque value below the spin box Minimum is replaced by 1 before it is
                ' applied.
                iTQprev = 1
            End If
            iTQ = iTQprev
            Me.nupdnTQ.Value = Me.nupdnTQ.Maximum
            Me.nupdnTQ.Value = iTQ
            Me.txtTQ.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            '   T torque     5/5/11
            Me.txtT.Text = ""        '5/5/11
            '-------------------------------------------------------------------------
            '-------------------------------------------------------------------------
            'SS sampling speed
            If blnCWvalid = False Then    'this removes a default, when an parameter is not available, the edit cntrl is set to zero
                ' blnCWvalid was set False earlier in this routine, so SS is restored here unless
                ' something run in between has set it back to True.
                intSS = intSSprev
                Me.nupdnSS.Value = intSS
                Me.txtSS.ForeColor = Color.Black
            End If
            '-------------------------------------------------------------------------
            'LT laser trim
            u16LT = u16LTprev
            ' LT is an unsigned 16-bit field but goes through the same Maximum-then-value steps as
            ' the signed ones.
            Me.nupdnLT.Value = Me.nupdnLT.Maximum
            Me.nupdnLT.Value = u16LT
            Me.txtLT.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'LR laser reduce      5/5/11
            Me.txtLR.Text = ""        '5/5/11
            ''-------------------------------------------------------------------------
            ''ST  step time  '8/22/13
            Me.txtST.Text = ""  '  no mnemonic on the list  '8/22/13
            ''-------------------------------------------------------------------------
            'AF align found
            iAF = iAFprev
            ' AF, AC, AD and AA all use the Maximum-then-value pattern, so a value outside a spin
            ' box's range throws at its second assignment.
            Me.nupdnAF.Value = Me.nupdnAF.Maximum
            Me.nupdnAF.Value = iAF
            Me.txtAF.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'AC acceleration clock division factor
            iAC = iACprev
            Me.nupdnAC.Value = Me.nupdnAC.Maximum
            Me.nupdnAC.Value = iAC
            Me.txtAC.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'AD access direction
            iAD = iADprev
            Me.nupdnAD.Value = Me.nupdnAD.Maximum
            Me.nupdnAD.Value = iAD
            Me.txtAD.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'AA  accel address
            iAA = iAAprev
            Me.nupdnAA.Value = Me.nupdnAA.Maximum
            Me.nupdnAA.Value = iAA
            Me.txtAA.ForeColor = Color.Black
            '-------------------------------------------------------------------------
            'AM   add mode to program
            iAM = iAMprev
            ' AM codes 0 to 3 select one radio button each. Other codes only redden the frame, and
            ' iAM keeps the unrecognised value.
            Select Case iAM
                Case 0
                    Me.radAM0.Checked = True
                    Me.fraAM.ForeColor = Color.Black
                Case 1
                    Me.radAM1.Checked = True
                    Me.fraAM.ForeColor = Color.Black
                Case 2
                    Me.radAM2.Checked = True
                    Me.fraAM.ForeColor = Color.Black
                Case 3
                    Me.radAM3.Checked = True
                    Me.fraAM.ForeColor = Color.Black
                Case Else
                    Me.fraAM.ForeColor = Color.Red
            End Select
            '-------------------------------------------------------------------------
            'AI   axis ID   2/17/12
            Me.txtAI.Text = ""      '5/16/14 use this for move distance
            '-------------------------------------------------------------------------
            'VR   Version Firmware revision
            Me.txtFWVer.Text = ""
            ' Firmware, amplifier and hardware version boxes are emptied, since they are not part
            ' of the saved parameter set.
            Me.txtFWVerB.Text = ""
            '-------------------------------------------------------------------------
            'VA   Version Amplifier
            Me.txtAV.Text = ""
            '-------------------------------------------------------------------------
            'VB   hardware version
            Me.txtHWVer.Text = ""
            ' The second hardware version box is copied from the first, which was just emptied, so
            ' both end up blank.
            txtHWVerB.Text = txtHWVer.Text      '2/14/12
            '-------------------------------------------------------------------------
            'BV  Bootstrap version  2/17/12
            Me.txtBV.Text = "" '9/20/13 use this for shaft
            '-------------------------------------------------------------------------
            'BB   Bootstrap Type   2/17/12
            Me.txtBTver.Text = "" '9/20/13 use this for detent
            '-------------------------------------------------------------------------
            ''factory mode
            If blnFactory = True Then
                'EN
                Me.txtENClineFT.Text = ""
                ' Factory fields are cleared and their frames reset to black only when factory
                ' mode is on; otherwise they keep their current contents.
                Me.fraENCft.ForeColor = Color.Black
                'PN
                Me.txtPNft.Text = ""
                Me.fraPNft.ForeColor = Color.Black
                'SN
                Me.txtSNft.Text = ""
                Me.fraSNft.ForeColor = Color.Black
                'PE
                Me.txtMSKft.Text = ""
                'PG
                Me.txtPERft.Text = ""
                'PR
                Me.txtFRQft.Text = ""
                'CT
                Me.txtCTLft.Text = ""
                Me.fraPWMft.ForeColor = Color.Black
                Me.txtCTLft.ForeColor = Color.Black
                'XO 1-3
                Me.txtOpt1.Text = ""
                Me.txtOpt2.Text = ""
                Me.txtOpt3.Text = ""
                Me.fraOptionSet.ForeColor = Color.Black
            End If
            ' VT   Driver temperature
            Me.txtVT.ForeColor = Color.Black
            ' VT is emptied and set to black, with no saved value to restore.
            Me.txtVT.Text = "" '5/16/14  nothings in mnemonic now
            '-------------------------------------------------------------------------
            'ER  Error code
            tooltip1.SetToolTip(txtER, strErrCodearray(Val(tmpErrorStr)))
            '-------------------------------------------------------------------------
            '-------------------------------------------------------------------------
            '--------------------------------------------------------------------

        Catch ex As Exception
            ' Any exception above lands here, including an out-of-range spin box value, and leaves
            ' the later fields unrestored. Cancel only closes the box.
            intPress = MsgBox("Read mnemonic error." + vbCrLf + _
                             "Click 'OK' below for info or 'Cancel' to exit.", _
                             MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, _
                             "Error -  Check power and communication cabling.")
            ' intPress holds the button chosen in the first box. Only OK opens the second box with
            ' the full exception text.
            If intPress = vbOK Then        'if click OK then
                MsgBox("        Error Details           " + vbCrLf + vbCrLf + _
                        ex.ToString, MsgBoxStyle.Information, "Info")

            End If

        End Try
        ' Everything after End Try runs whether restoring finished or stopped at an exception, so
        ' the form always returns to the Ready state.
        lblDLstatus.Text = "Status: Ready"                    '
        blnHideProgBar = True        '2/9/12
        ' The usage timer is given an interval of 3000 and started at the end of every call,
        ' whatever the outcome of the Try block.
        Me.tUsageTimer.Interval = 3000  '11/29/13
        Me.tUsageTimer.Enabled = True       '11/20/13

    End Sub    'place new parameter at end of sub


#End Region


End Class
