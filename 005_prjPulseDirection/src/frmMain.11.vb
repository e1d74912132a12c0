' Event handlers for the main form. They switch between basic and advanced views, pick the
' application, open or close the serial port, and run a recall that locks the buttons while it
' waits for any heartbeat exchange to finish. They also drive the heartbeat and one-shot timers
' and keep paired parameter controls in step. The recall and the heartbeat tick share
' blnInInterrupt and cmdRecall.Enabled to keep out of each other's way. Each parameter handler
' stores its pending value in an iXXnew field and shows it blue until it matches the stored value
' iXX, when it turns black.
Option Explicit On
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Thread
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu Items"
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog(Me)
    End Sub
#End Region
#Region "Operating Mode"
    ''' <summary>
    ''' Handles both radio buttons. Select Case True runs the branch for whichever one is checked.
    ''' Application selection can only be edited in advanced mode.
    ''' </summary>
    Private Sub radBasicMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBasicMode.CheckedChanged, radAdvancedMode.CheckedChanged

        Select Case True
            Case radBasicMode.Checked
                SetViewFrames(False)
                txtApp.Enabled = False
                nupdnApp.Enabled = False
                cmdLoadAp.Enabled = False
            Case radAdvancedMode.Checked
                SetViewFrames(True)
                txtApp.Enabled = True
                nupdnApp.Enabled = True
                cmdLoadAp.Enabled = True
        End Select
    End Sub
#End Region
#Region "Parameter setting - Basic mode"
    ''' <summary>
    ''' Shows the current application index in the debug label.
    ''' </summary>
    Private Sub zzzlblDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzlblDebug.Click
        lblDebug.Text = iApplicationIndex.ToString
    End Sub
#Region "Application select"
    ''' <summary>
    ''' Without blnHasENC, index 3 is skipped in whichever direction the user was moving. Stepping
    ''' up from 2 leaves txtApp still showing strAPPary(2), so the value jumps to 4. Any other
    ''' arrival at 3 goes to 2. Assigning Value here raises ValueChanged again for the new value
    ''' before this call carries on with it.
    ''' </summary>
    Private Sub nupdnApp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnApp.ValueChanged, nupdnApp.Click
        Try
            fraAppSelect.ForeColor = Color.Blue
            If Not blnHasENC And nupdnApp.Value = 3 Then
                If txtApp.Text = strAPPary(2) Then
                    nupdnApp.Value = 4
                Else
                    nupdnApp.Value = 2

                End If
            End If
            txtApp.Text = strAPPary(CInt(nupdnApp.Value))
            iApplicationIndex = CInt(nupdnApp.Value)
            SetPARAview(iApplicationIndex, 1)
            ' iMMnew holds the pending application. The frame stays blue until it equals the
            ' stored iMM.
            iMMnew = iApplicationIndex
            If iMMnew = iMM Then
                fraAppSelect.ForeColor = Color.Black
            End If
            txtApp.ForeColor = fraAppSelect.ForeColor
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region
#End Region
#Region "Communications"
    ''' <summary>
    ''' Clicking the status label toggles the port. An open port is closed and the status and
    ''' heartbeat LED are reset. A closed port goes through SetCommSettings.
    ''' </summary>
    Private Sub tsslblComStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslblComStat.Click
        Try
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
                tsslblComStat.Text = "Closed"
                tsslblPic.Image = imgPortClosed
                strCyriRioStat = "Disconnected"
                tsslCyriRioStat.Text = " CyriRio status: " & strCyriRioStat
                If mnuHartBeatEnb.Checked Then
                    tsslHartBeatInd.Image = imgBlankLED
                End If
            Else
                Call SetCommSettings()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region
#Region "Buttons and other controls"
    Private Sub cmdRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecall.Click
        ' The connection check relies on the status label text that tsslblComStat_Click writes,
        ' not on SerialPort1.IsOpen.
        If tsslblComStat.Text = "Closed" Then
            MsgBox("Com port is disconnected. Select and connect port at the bottom of the form.", MsgBoxStyle.Critical, "Communication Error")
            cmdRecall.Enabled = True
            Exit Sub
        End If
        UseWaitCursor = True
        Dim iStartTime As Double = DateAndTime.Timer
        ' cmdRecall is disabled before the wait so that tmrHeartBeat_Tick, which exits while
        ' cmdRecall is disabled, cannot start a new exchange.
        cmdRecall.Enabled = False
        cmdSet.Enabled = False
        cmdSC0.Enabled = False
        cmdSC1.Enabled = False
        fraAppSelect.Enabled = False
        cmdERreset.Enabled = False
        cmdSL.Enabled = False
        cmdFDb.Enabled = False
        cmdSL.Enabled = False
        cmdFindCom.Enabled = False
        cmdRestore.Enabled = False
        ' Waits for a heartbeat tick already in progress to clear blnInInterrupt, pumping messages
        ' so it can finish. DateAndTime.Timer counts seconds, so the limit is 2.5 s. On timeout
        ' the recall goes ahead anyway and only the status text reports it.
        While blnInInterrupt
            Application.DoEvents()
            If DateAndTime.Timer - iStartTime > 2.5 Then
                tsslCyriRioStat.Text = " CyriRio status:  Time out error*"
                Exit While
            End If
        End While
        Try
            ' Sender is late-bound. A recall started by anything other than chkPScan unchecks
            ' chkPScan. If sender has no Name member, the Catch unchecks it as well.
            If chkPScan.Checked And sender.name <> chkPScan.Name Then
                chkPScan.Checked = False
            End If
        Catch
            chkPScan.Checked = False
        End Try
        ' Recall runs while the buttons and the application frame are disabled. They are
        ' re-enabled only after it returns.
        Recall()
        cmdRecall.Enabled = True
        cmdSet.Enabled = True
        cmdSC0.Enabled = True
        fraAppSelect.Enabled = True
        cmdERreset.Enabled = True
        cmdSC1.Enabled = True
        cmdSL.Enabled = True
        cmdFDb.Enabled = True
        cmdSL.Enabled = True
        cmdFindCom.Enabled = True
        cmdRestore.Enabled = True
        cmdRecall.Focus()
        UseWaitCursor = False
    End Sub
#End Region
#Region "Heart beat related controls"
    Private Sub tmrHeartBeat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHeartBeat.Tick
        ' Skips the tick while a recall has the buttons locked or tDelay is running.
        If cmdRecall.Enabled = False Or tDelay.Enabled Then Exit Sub
        ' blnInInterrupt marks the exchange as in progress for cmdRecall_Click's wait loop.
        blnInInterrupt = True
        ' The timer is stopped during HeartBeatPulse so ticks cannot overlap. It is restarted only
        ' when the heartbeat is enabled and the port is open.
        tmrHeartBeat.Enabled = False
        If blnHeartBeat And SerialPort1.IsOpen Then
            HeartBeatPulse()
            tmrHeartBeat.Enabled = True
        Else
            tmrHeartBeat.Enabled = False
            ' If the heartbeat is off or the port is closed, the timer is stopped and disposed.
            ' The status shows "Disconnected" if the heartbeat was wanted and "N/A" if not.
            tmrHeartBeat.Dispose()
            If blnHeartBeat Then
                strCyriRioStat = "Disconnected"
            Else
                strCyriRioStat = "N/A"
            End If

        End If
        tsslCyriRioStat.Text = " CyriRio status: " & strCyriRioStat
        blnInInterrupt = False
    End Sub

    ''' <summary>
    ''' The menu check is toggled by hand. Enabling asks for OK first, and Cancel leaves everything
    ''' unchanged. Disabling clears the LED and unchecks chkPScan.
    ''' </summary>
    Private Sub mnuHartBeatEnb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHartBeatEnb.Click
        If mnuHartBeatEnb.Checked = False Then
            intPress = MsgBox("Unit must be powered before starting heartbeat." & vbCrLf & " Click 'OK' to continue or 'Cancel' to abort.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, "Caution")
            If intPress = MsgBoxResult.Cancel Then Exit Sub
            mnuHartBeatEnb.Checked = True
            tmrHeartBeat.Enabled = True
            tsslHartBeatInd.Image = imgBlankLED
        Else
            mnuHartBeatEnb.Checked = False
            tsslHartBeatInd.Image = Nothing
            If chkPScan.Checked Then chkPScan.Checked = False
        End If
        ' blnHeartBeat mirrors the menu state and is what tmrHeartBeat_Tick tests.
        blnHeartBeat = mnuHartBeatEnb.Checked
    End Sub
#End Region
#Region "Timers"
    ''' <summary>
    ''' One-shot delay. It flags the timeout by setting iTimed_Out to -1 and stops itself. While it
    ''' runs, heartbeat ticks are skipped.
    ''' </summary>
    Private Sub tDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDelay.Tick
        iTimed_Out = -1
        tDelay.Enabled = False
    End Sub

    ''' <summary>
    ''' One-shot. It hides the progress bar only when blnHideProgBar asks for it and no recall is
    ''' running (cmdRecall enabled). In either case the flag request is consumed and the timer
    ''' stops.
    ''' </summary>
    Private Sub tUsageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tUsageTimer.Tick
        If blnHideProgBar Then
            If cmdRecall.Enabled Then ssbProgBar.Visible = False
            blnHideProgBar = False
        End If
        tUsageTimer.Enabled = False
    End Sub
#End Region
#Region "Parameter setting Basic view"
#Region "MSEL, Micro step"
    ''' <summary>
    ''' One handler serves both copies of the control (the plain one and the "b" one) through
    ''' late-bound sender.Value. The up-down value is an index into iMSELarray, and the looked-up
    ''' entry is the pending micro-step. The parameter handlers below follow the same pattern.
    ''' </summary>
    Private Sub nupdnMSEL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMSELb.Click, nupdnMSELb.ValueChanged, nupdnMSEL.Click, nupdnMSEL.ValueChanged
        txtMSEL.Text = Format(iMSELarray(CInt(sender.Value)), "")
        txtMSEL.ForeColor = Color.Blue
        txtMSELb.Text = Format(iMSELarray(CInt(sender.Value)), "")
        txtMSELb.ForeColor = Color.Blue
        iMSELnew = iMSELarray(CInt(sender.Value))
        If iMSELnew = iMSEL Then
            txtMSEL.ForeColor = Color.Black
            txtMSELb.ForeColor = Color.Black
        End If
        ' Copies the value to both controls to keep them in step. NumericUpDown raises
        ' ValueChanged only when the value actually changes, so this does not loop.
        nupdnMSELb.Value = sender.value
        nupdnMSEL.Value = sender.value
    End Sub
#End Region
#Region "Hold Current"
    ''' <summary>
    ''' The up-down value is used directly as the hold-current percentage.
    ''' </summary>
    Private Sub nupdnHC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnHC.ValueChanged, nupdnHC.Click, nupdnHCb.ValueChanged, nupdnHCb.Click
        txtHC.Text = Format(sender.Value, "") & " %"
        txtHC.ForeColor = Color.Blue
        txtHCb.Text = Format(sender.Value, "") & " %"
        txtHCb.ForeColor = Color.Blue
        iHCnew = CShort(sender.Value)
        If iHCnew = iHC Then
            txtHC.ForeColor = Color.Black
            txtHCb.ForeColor = Color.Black
        End If
        nupdnHC.Value = sender.value
        nupdnHCb.Value = sender.value
    End Sub
#End Region
#Region "Run Current"
    Private Sub nupdnRC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnRC.ValueChanged, nupdnRC.Click, nupdnRCb.ValueChanged, nupdnRCb.Click
        txtRC.Text = Format(sender.Value, "") & " %"
        txtRC.ForeColor = Color.Blue
        txtRCb.Text = Format(sender.Value, "") & " %"
        txtRCb.ForeColor = Color.Blue
        iRCnew = CShort(sender.Value)
        If iRCnew = iRC Then
            txtRC.ForeColor = Color.Black
            txtRCb.ForeColor = Color.Black
        End If
        nupdnRC.Value = sender.value
        nupdnRCb.Value = sender.value
    End Sub
#End Region
#Region "Hold time"
    Private Sub nupdnHT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnHT.ValueChanged, nupdnHT.Click, nupdnHTb.ValueChanged, nupdnHTb.Click
        txtHT.Text = Format(sender.Value, "")
        txtHT.ForeColor = Color.Blue
        txtHTb.Text = Format(sender.Value, "")
        txtHTb.ForeColor = Color.Blue
        ' Parses the number back from txtHT rather than from sender.Value. The text was formatted
        ' from the same value, so the two agree.
        intHTnew = CInt(txtHT.Text)
        If intHTnew = intHT Then
            txtHT.ForeColor = Color.Black
            txtHTb.ForeColor = Color.Black
        End If
        nupdnHT.Value = sender.value
        nupdnHTb.Value = sender.value
    End Sub
#End Region
#Region "Current Multiplier"
    Private Sub nupdnCM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCM.ValueChanged, nupdnCM.Click, nupdnCMb.ValueChanged, nupdnCMb.Click
        txtCM.Text = Format(strCMarray(CInt(sender.Value)), "")
        txtCM.ForeColor = Color.Blue
        txtCMb.Text = Format(strCMarray(CInt(sender.Value)), "")
        txtCMb.ForeColor = Color.Blue
        ' The stored code is the first character of the array entry, so an entry starting with "2"
        ' gives 2. CShort throws if that character is not a digit.
        iCMnew = CShort(Strings.Left(strCMarray(CInt(sender.Value)), 1))
        If iCMnew = iCM Then
            txtCM.ForeColor = Color.Black
            txtCMb.ForeColor = Color.Black
        End If
        nupdnCM.Value = sender.value
        nupdnCMb.Value = sender.value
    End Sub
#End Region
#Region "Fault Multiplier"
    Private Sub nupdnFM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnFM.ValueChanged, nupdnFM.Click, nupdnFMb.ValueChanged, nupdnFMb.Click
        txtFM.Text = Format(strFMarray(CInt(sender.Value)), "")
        txtFM.ForeColor = Color.Blue
        txtFMb.Text = Format(strFMarray(CInt(sender.Value)), "")
        txtFMb.ForeColor = Color.Blue
        ' Same first-character rule as the current multiplier.
        iFMnew = CShort(Strings.Left(strFMarray(CInt(sender.Value)), 1))
        If iFMnew = iFM Then
            txtFM.ForeColor = Color.Black
            txtFMb.ForeColor = Color.Black
        End If
        nupdnFM.Value = sender.value
        nupdnFMb.Value = sender.value
    End Sub
#End Region
#Region "Error Averaging"
    Private Sub nupdnEA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnEA.ValueChanged, nupdnEA.Click, nupdnEAb.ValueChanged, nupdnEAb.Click
        txtEA.Text = Format(sender.Value, "")
        txtEA.ForeColor = Color.Blue
        txtEAb.Text = Format(sender.Value, "")
        txtEAb.ForeColor = Color.Blue
        iEAnew = CShort(sender.Value)
        If iEAnew = iEA Then
            txtEA.ForeColor = Color.Black
            txtEAb.ForeColor = Color.Black
        End If
        nupdnEA.Value = sender.value
        nupdnEAb.Value = sender.value
    End Sub
#End Region
#Region "Fault Error (dwell time in the event of a fault)"
    Private Sub nupdnFE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnFE.ValueChanged, nupdnFE.Click, nupdnFEb.ValueChanged, nupdnFEb.Click
        ' The up-down value is shown with an " mS" suffix, and the raw number is kept as iFEnew.
        txtFE.Text = Format(sender.Value, "") & " mS"
        txtFE.ForeColor = Color.Blue
        txtFEb.Text = Format(sender.Value, "") & " mS"
        txtFEb.ForeColor = Color.Blue
        iFEnew = CShort(sender.Value)
        If iFEnew = iFE Then
            txtFE.ForeColor = Color.Black
            txtFEb.ForeColor = Color.Black
        End If
        nupdnFE.Value = sender.value
        nupdnFEb.Value = sender.value
    End Sub
#End Region
#Region "Command Intercept"
    ''' <summary>
    ''' The accessible name tells which pair raised the event. That pair is read, and its state is
    ''' copied to the other pair. iCInew is the sum of the Tag values of the checked boxes, and the
    ''' "b" boxes reuse the Tags of chkCI1 and chkCI2. The copy re-raises the event only for boxes
    ''' whose state changes, and that call computes the same sum.
    ''' </summary>
    Private Sub chkCI1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCI2b.CheckedChanged, chkCI1b.CheckedChanged, chkCI1.CheckedChanged, chkCI2.CheckedChanged
        iCInew = 0
        If sender.accessibleName = "chkCI1" Or sender.accessibleName = "chkCI2" Then
            If chkCI1.Checked Then iCInew += CInt(chkCI1.Tag)
            If chkCI2.Checked Then iCInew += CInt(chkCI2.Tag)
            chkCI1b.Checked = chkCI1.Checked
            chkCI2b.Checked = chkCI2.Checked
        Else
            If chkCI1b.Checked Then iCInew += CInt(chkCI1.Tag)
            If chkCI2b.Checked Then iCInew += CInt(chkCI2.Tag)
            chkCI1.Checked = chkCI1b.Checked
            chkCI2.Checked = chkCI2b.Checked
        End If
        ' Unlike the other parameters, the pending change is shown on the frame colour, not on a
        ' text box.
        If iCInew <> iCI Then
            fraCI.ForeColor = Color.Blue
            fraCIb.ForeColor = Color.Blue
        Else
            fraCI.ForeColor = Color.Black
            fraCIb.ForeColor = Color.Black
        End If
    End Sub
#End Region
#Region "Application settings That are included in the Basic view"
    Private Sub nupdnAS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAS.ValueChanged, nupdnAS.Click
        ' With blnMDT, the value is forced to 3 whatever the user picks. The assignment re-raises
        ' this handler, which then displays entry 3.
        If blnMDT Then
            If nupdnAS.Value <> 3 Then nupdnAS.Value = 3
            txtAS.Text = Format(strASarray(CInt(nupdnAS.Value)), "")
            txtAS.ForeColor = Color.Blue
        Else
            txtAS.Text = Format(strASarray(CInt(nupdnAS.Value)), "")
            txtAS.ForeColor = Color.Blue
        End If
        ' The pending value is the up-down index itself, not the array text.
        iASnew = CShort(nupdnAS.Value)
        If iASnew = iAS Then
            txtAS.ForeColor = Color.Black
        End If
    End Sub
#End Region
#Region "Encoder Limit"
    Private Sub nupdnEL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnEL.ValueChanged, nupdnEL.Click
        ' Shows the entry without its last two characters. For a hypothetical entry "250 mm", the
        ' text becomes "250 ".
        txtEL.Text = Strings.Left(strELarray(CInt(nupdnEL.Value)), Len(strELarray(CInt(nupdnEL.Value))) - 2)
        txtEL.ForeColor = Color.Blue
        ' The position of the first space minus one is the length of the leading number. For "250
        ' mm" that is 3, so iELnew is 250. An entry with no space gives -1, and Strings.Left
        ' throws.
        Dim iByteDex As Short = CShort(InStr(strELarray(CInt(nupdnEL.Value)), " ") - 1)
        iELnew = CInt(Strings.Left(strELarray(CInt(nupdnEL.Value)), iByteDex))
        If iELnew = iEL Then
            txtEL.ForeColor = Color.Black
        End If
    End Sub
#End Region
#Region "Command Appendix "
    Private Sub nupdnCA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCA.ValueChanged, nupdnCA.Click
        ' The pending value is the index, and the array entry is only displayed.
        txtCA.Text = strCAarray(CInt(nupdnCA.Value))
        txtCA.ForeColor = Color.Blue
        iCAnew = CShort(nupdnCA.Value)
        If iCAnew = iCA Then
            txtCA.ForeColor = Color.Black
        End If
    End Sub
#End Region
#Region "Command Appendix 2"
    Private Sub nupdnCA2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCA2.ValueChanged, nupdnCA2.Click
        ' The raw up-down value is both shown and stored.
        txtCA2.Text = Format(nupdnCA2.Value, "")
        txtCA2.ForeColor = Color.Blue
        iCA2new = CShort(nupdnCA2.Value)
        If iCA2new = iCA2 Then
            txtCA2.ForeColor = Color.Black
        End If
    End Sub
#End Region
#Region "Clock compensation"
    Private Sub nupdnCC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCC.ValueChanged, nupdnCC.Click
        ' The up-down value is shown as a percentage and stored as iCCnew.
        txtCC.Text = Format(nupdnCC.Value, "") & " %"
        txtCC.ForeColor = Color.Blue
        iCCnew = CShort(nupdnCC.Value)
        If iCCnew = iCC Then
            txtCC.ForeColor = Color.Black
        End If
    End Sub
#End Region
#End Region
#Region "Ancillary and Common Private Sub Routines"

#End Region
End Class
