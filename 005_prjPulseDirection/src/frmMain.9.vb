' Holds the form's working settings and moves them between their default values, a snapshot of
' previous values and the on-screen controls. SetVARdefaults copies each default into its working
' variable and, unless told the call is for an XML load, pushes the results into the up-down
' controls, text boxes and frames. StorePrev copies the working values into their prev
' counterparts. SetViewFrames switches between the basic frames and the tabbed view. The remaining
' helpers refill the port list, tick status boxes from a bit mask and grade a serial reply as a
' color.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Sub SetVARdefaults(Optional ByVal blnXMLload As Boolean = False)
        Try
            'Destination defaults
            iMM = iMMdef
            intBD = intBDdef
            iCE = iCEdef
            iCK = iCKdef
            iDG = iDGdef
            strDN = strDNdef
            iEM = iEMdef
            iPY = iPYdef
            iQD = iQDdef
            ' strSN is set to a fixed "unknown" rather than to a default field, unlike its
            ' neighbours.
            strSN = "unknown"
            iES = iESdef
            iDE = iDEdef
            intHT = intHTdef
            iRC = iRCdef
            iHC = iHCdef
            iMSEL = iMSELdef
            intA = intAdef
            intD = intDdef
            u16MT = u16MTdef
            intVI = intVIdef
            intVM = intVMdef
            intSL = intSLdef
            iVF = iVFdef
            lngC1 = lngC1def
            lngC2 = lngC2def
            iFE = iFEdef
            iFM = iFMdef
            iCM = iCMdef
            iCW = iCWdef
            iSD = iSDdef
            iID = iIDdef
            iDD = iDDdef
            intAO = intAOdef
            iCI = iCIdef
            iSP = iSPdef
            iEA = iEAdef
            iIA = iIAdef
            iWT = iWTdef 'not defined in manual
            iAS = iASdef
            iEL = iELdef
            iCA = iCAdef
            iCC = iCCdef
            u16CT = u16CTdef
            iCB = iCBdef
            intLD = intLDdef
            intLG = intLGdef
            u16LT = u16LTdef
            strMU = strMUdef
            intMF = intMFdef
            intSS = intSSdef
            iCA2 = iCA2def
            iAF = iAFdef
            iAC = iACdef
            iAD = iADdef
            iAA = iAAdef
            iAM = iAMdef
            iFX = iFXdef
            iO1 = iO1def
            iO2 = iO2def
            strPW = strPWdef
            strOPT = strOPTdef
            ' With blnXMLload True, only the variables are reset and the controls keep whatever
            ' they currently show.
            If blnXMLload Then Exit Sub

            ' From here each value is written to its control and the matching caption is set back
            ' to black.
            nupdnEM.Value = iEM
            nupdnRC.Value = iRC
            nupdnHC.Value = iHC
            nupdnHT.Value = intHT
            txtEM.ForeColor = Color.Black
            txtRC.ForeColor = Color.Black
            txtHC.ForeColor = Color.Black
            txtHT.ForeColor = Color.Black

            ' The up-down shows the table entry indexed by iMSEL, not iMSEL itself; for example,
            ' iMSEL = 2 displays MSELlookUPtbl(2).
            nupdnMSEL.Value = MSELlookUPtbl(iMSEL)
            txtMSEL.ForeColor = Color.Black

            ' Only the low bit of this expression decides which of the two radio buttons is
            ' checked.
            If Hex(iDE) And &H1 Then radDEenb.Checked = True Else radDEdis.Checked = True
            txtC1.Text = lngC1.ToString
            txtC1.ForeColor = Color.Black       '11/30/11
            txtC2.Text = lngC2.ToString
            txtC2.ForeColor = Color.Black
            fraDE.ForeColor = Color.Black

            nupdnA.Value = intA
            nupdnD.Value = intD
            nupdnMT.Value = u16MT
            nupdnVI.Value = intVI
            txtA.ForeColor = Color.Black
            txtD.ForeColor = Color.Black
            txtMT.ForeColor = Color.Black
            txtVI.ForeColor = Color.Black

            nupdnVM.Value = intVM
            nupdnFE.Value = iFE
            nupdnFM.Value = iFM
            nupdnCM.Value = iCM
            txtVM.ForeColor = Color.Black
            txtFE.ForeColor = Color.Black
            txtFM.ForeColor = Color.Black
            txtCM.ForeColor = Color.Black

            nupdnID.Value = iID
            nupdnDD.Value = iDD
            nupdnSD.Value = iSD
            nupdnCW.Value = iCW
            nupdnSS.Value = intSS
            txtSS.ForeColor = Color.Black
            txtID.ForeColor = Color.Black
            txtDD.ForeColor = Color.Black
            txtSD.ForeColor = Color.Black
            txtCW.ForeColor = Color.Black

            ' intAO is applied through BuildAttnOut instead of a single control, and the whole
            ' frame caption is reset afterwards.
            BuildAttnOut(intAO)
            fraAO.ForeColor = Color.Black

            nupdnAS.Value = iAS
            txtAS.ForeColor = Color.Black

            ' Like MSEL, the encoded iEL is mapped through EncLookUPtble before display.
            nupdnEL.Value = EncLookUPtble(iEL)
            txtEL.ForeColor = Color.Black

            nupdnCC.Value = iCC
            nupdnCT.Value = u16CT
            nupdnCB.Value = iCB
            txtCC.ForeColor = Color.Black
            txtCT.ForeColor = Color.Black
            txtCB.ForeColor = Color.Black

            nupdnLD.Value = intLD
            nupdnLG.Value = intLG
            ' strMU is kept as text and converted with CInt, so a non-numeric value throws here
            ' and skips every control update below.
            nupdnMU.Value = CInt(strMU)
            txtLD.ForeColor = Color.Black
            txtLG.ForeColor = Color.Black
            txtMU.ForeColor = Color.Black

            nupdnMF.Value = intMF
            nupdnLT.Value = u16LT
            nupdnAF.Value = iAF
            nupdnAC.Value = iAC
            txtMF.ForeColor = Color.Black
            txtLT.ForeColor = Color.Black
            txtAF.ForeColor = Color.Black
            txtAC.ForeColor = Color.Black

            nupdnAD.Value = iAD
            nupdnAA.Value = iAA
            nupdnFX.Value = iFX
            txtAD.ForeColor = Color.Black
            txtAA.ForeColor = Color.Black
            txtFX.ForeColor = Color.Black
            fraAM.ForeColor = Color.Black

            txtBD.ForeColor = Color.Black
            fraPY.ForeColor = Color.Black
            fraQD.ForeColor = Color.Black
            fraContC.ForeColor = Color.Black
            fraCheckSum.ForeColor = Color.Black
            fraDG.ForeColor = Color.Black
            fraES.ForeColor = Color.Black

            txtSP.ForeColor = Color.Black
            nupdnSP.Value = iSP

            txtSL.ForeColor = Color.Black
            txtSL.Text = intSL.ToString
            nupdnVF.Value = iVF
            txtVF.ForeColor = Color.Black

            fraIA.ForeColor = Color.Black
            ' The check box follows the low bit of iIA only.
            chkIA.Checked = iIA And &H1

            nupdnEA.Value = iEA
            txtEA.ForeColor = Color.Black

            ' The same iEA is written to both nupdnEA and nupdnEAb, so the two controls start out
            ' equal.
            nupdnEAb.Value = iEA
            txtEAb.ForeColor = Color.Black

        Catch ex As Exception
            ' Any failure is reported in a message box and the method ends. Variables and controls
            ' already set keep their new values; later steps are skipped.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Both views are anchored at the same top-left point (12, 139). False shows fraBasic and
    ''' fraDevIDb side by side and hides tabMain, while True hides both frames and shows tabMain at
    ''' 994 by 354. blnAdvanced is never modified despite being ByRef.
    ''' </summary>
    Private Sub SetViewFrames(Optional ByRef blnAdvanced As Boolean = 0)
        ' The literal 1 converts to Boolean True, so the two Case arms cover False and True.
        Const ADV As Boolean = 1

        Select Case blnAdvanced
            Case 0
                With fraBasic
                    .Location = New System.Drawing.Point(12, 139)
                    .Size = New System.Drawing.Size(466, 329)
                    .Visible = 1
                End With

                With fraDevIDb
                    .Location = New System.Drawing.Point(511, 139)
                    .Size = New System.Drawing.Size(466, 163)
                    .Visible = 1
                End With

                tabMain.Visible = 0


            Case ADV
                fraBasic.Visible = 0
                fraDevIDb.Visible = 0

                With tabMain
                    .Visible = 1
                    .Size = New System.Drawing.Size(994, 354)
                    .Location = New System.Drawing.Point(12, 139)
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Snapshots the current working values into the prev fields. These include values
    ''' SetVARdefaults never resets, such as strPN, iMV, intV, iVC and iTQ.
    ''' </summary>
    Sub StorePrev()
        iMMprev = iMM
        intBDprev = intBD
        iCEprev = iCE
        iCKprev = iCK
        iDGprev = iDG
        strDNprev = strDN
        iEMprev = iEM
        strPNprev = strPN
        iPYprev = iPY
        iQDprev = iQD
        strSNprev = strSN
        iESprev = iES
        iDEprev = iDE
        intHTprev = intHT
        iRCprev = iRC
        iHCprev = iHC
        iMSELprev = iMSEL
        intAprev = intA
        intDprev = intD
        u16MTprev = u16MT
        iMVprev = iMV
        intVprev = intV
        iVCprev = iVC
        intVIprev = intVI
        intVMprev = intVM
        intVMprev = intVM
        intSLprev = intSL
        iVFprev = iVF
        lngC1prev = lngC1
        lngC2prev = lngC2
        iFEprev = iFE
        iFMprev = iFM
        iCMprev = iCM
        iCWprev = iCW
        iSDprev = iSD
        iIDprev = iID
        iDDprev = iDD
        intAOprev = intAO
        iCIprev = iCI
        iSPprev = iSP
        iEAprev = iEA
        iIAprev = iIA
        iWTprev = iWT
        iASprev = iAS
        iELprev = iEL
        iFXprev = iFX
        iCAprev = iCA
        iCCprev = iCC
        u16CTprev = u16CT
        iCBprev = iCB
        intLDprev = intLD
        intLGprev = intLG
        u16LTprev = u16LT
        strMUprev = strMU
        intMFprev = intMF
        iTQprev = iTQ
        intSSprev = intSS
        iCA2prev = iCA2
        iAFprev = iAF
        iACprev = iAC
        iADprev = iAD
        iAAprev = iAA
        iAMprev = iAM
        iO1prev = iO1
        iO2prev = iO2
        strPWprev = strPW
        strOPTprev = strOPT

        strPNprev = strPN
        strSNprev = strSN

    End Sub

    ''' <summary>
    ''' Fills cboPort with the serial port names the system reports at this moment. It clears the
    ''' list first, so repeated calls do not add duplicates, and any error is shown in a message
    ''' box.
    ''' </summary>
    Private Sub SyncPorts()
        Try
            cboPort.Items.Clear()
            For intCntr As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                cboPort.Items.Add(My.Computer.Ports.SerialPortNames(intCntr))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each check box is ticked when iAstat shares a bit with that box's Tag. For example, if
    ''' chkST1 and chkST4 carry tags 1 and 4, iAstat = 5 ticks both and clears any box whose tag bit
    ''' is absent.
    ''' </summary>
    Sub BuildAccuStatus(ByVal iAstat As Integer)
        chkST1.Checked = iAstat And chkST1.Tag
        chkST2.Checked = iAstat And chkST2.Tag
        chkST4.Checked = iAstat And chkST4.Tag
        chkST8.Checked = iAstat And chkST8.Tag
        chkST16.Checked = iAstat And chkST16.Tag
        chkST32.Checked = iAstat And chkST32.Tag
        chkST64.Checked = iAstat And chkST64.Tag
        chkST128.Checked = iAstat And chkST128.Tag
    End Sub

    ''' <summary>
    ''' Reads one reply with serRead and grades it as a color. It starts from clrVerifyCOL, switches
    ''' to OrangeRed when echo checking is on and the written string is missing from the reply, and
    ''' switches to Red whenever the reply contains "?".
    ''' </summary>
    Private Function VerifyWrite(ByVal strWRstring As String, Optional ByVal blnEcho As Boolean = True) As Drawing.Color
        Dim intVerify As Short = 0
        Dim strVerify As String = serRead()

        VerifyWrite = clrVerifyCOL
        ' InStr gives a 1-based position, or 0 when strWRstring does not occur in the reply.
        intVerify = InStr(strVerify, strWRstring)
        ' With blnEcho False, a missing echo does not change the color.
        If intVerify = 0 And blnEcho Then VerifyWrite = Color.OrangeRed

        intVerify = 0
        ' This test runs after the echo test, so a "?" overrides OrangeRed. For example, the reply
        ' "ABC?" to the write "ABC" returns Red.
        intVerify = InStr(strVerify, "?")
        If intVerify > 0 Then VerifyWrite = Color.Red
    End Function

End Class
