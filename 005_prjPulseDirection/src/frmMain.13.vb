' Event handlers for the main form that check typed settings and run command exchanges with the
' device on the serial port. Each text handler colours its field or frame to show the edit state:
' blue for an edited value, red for one that fails its check, black when the new value matches the
' stored one. Valid numbers are pushed into a paired up-down control or into a pending "new"
' variable. Button handlers disable other controls, send command strings through serWrite ending
' in Chr(iMsgTerm), wait fixed msDelay intervals, and parse replies with serRead and SendToScript.
' Several flows end by calling cmdRecall_Click to reload the displayed values.
Imports System.Text
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'private global vars declared here can be dimmed only once for both parts but confusing...

    Private Sub txtAA_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAA.KeyPress, txtAA.TextChanged
        ' Handles both KeyPress and TextChanged, so the check runs on every keystroke as well as
        ' on every change. Empty or non-numeric text such as "12a" resets the up-down control to
        ' iAA. The control is set to Maximum first so its Value really changes before it is set
        ' back. The up-down Minimum and Maximum must cover AA_MIN..AA_MAX, because assigning a
        ' Value outside them throws.
        txtAA.ForeColor = Color.Blue
        If Not IsNumeric(txtAA.Text) Then
            nupdnAA.Value = nupdnAA.Maximum
            nupdnAA.Value = iAA
        ElseIf Val(txtAA.Text) < CInt(AA_MIN) Or Val(txtAA.Text) > CInt(AA_MAX) Then
            ' The value is outside the allowed range, so the text turns red and the up-down
            ' control keeps its old value.
            txtAA.ForeColor = Color.Red
        Else
            ' Val parses the leading number; for example "25" with AA_MIN 0 and AA_MAX 100 sets
            ' the control to 25.
            nupdnAA.Value = Val(txtAA.Text)
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the txtAA handler, but non-numeric text falls back to intHT and
    ''' the range is HT_MIN..HT_MAX.
    ''' </summary>
    Private Sub txtHT_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHT.KeyPress, txtHT.TextChanged
        txtHT.ForeColor = Color.Blue
        If Not IsNumeric(txtHT.Text) Then
            nupdnHT.Value = nupdnHT.Maximum
            nupdnHT.Value = intHT
        ElseIf Val(txtHT.Text) < CInt(HT_MIN) Or Val(txtHT.Text) > CInt(HT_MAX) Then
            txtHT.ForeColor = Color.Red
        Else
            nupdnHT.Value = Val(txtHT.Text)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with u16MT as the fallback and MT_MIN..MT_MAX as the range.
    ''' </summary>
    Private Sub txtMT_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMT.KeyPress, txtMT.TextChanged
        txtMT.ForeColor = Color.Blue
        If Not IsNumeric(txtMT.Text) Then
            nupdnMT.Value = nupdnMT.Maximum
            nupdnMT.Value = u16MT
        ElseIf Val(txtMT.Text) < CInt(MT_MIN) Or Val(txtMT.Text) > CInt(MT_MAX) Then
            txtMT.ForeColor = Color.Red
        Else
            nupdnMT.Value = Val(txtMT.Text)
        End If
    End Sub

    Private Sub txtA_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtA.KeyPress, txtA.TextChanged
        txtA.ForeColor = Color.Blue
        ' Unlike its siblings, this handler leaves nupdnA and the blue colour unchanged when the
        ' text is non-numeric.
        If Not IsNumeric(txtA.Text) Then
        ElseIf Val(txtA.Text) < CInt(A_MIN) Or Val(txtA.Text) > CInt(A_MAX) Then
            txtA.ForeColor = Color.Red
        Else
            nupdnA.Value = Val(txtA.Text)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with intD as the fallback and D_MIN..D_MAX as the range.
    ''' </summary>
    Private Sub txtD_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtD.KeyPress, txtD.TextChanged
        txtD.ForeColor = Color.Blue
        If Not IsNumeric(txtD.Text) Then
            nupdnD.Value = nupdnD.Maximum
            nupdnD.Value = intD
        ElseIf Val(txtD.Text) < CInt(D_MIN) Or Val(txtD.Text) > CInt(D_MAX) Then
            txtD.ForeColor = Color.Red
        Else
            nupdnD.Value = Val(txtD.Text)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with intVI as the fallback and VI_MIN..VI_MAX as the range.
    ''' </summary>
    Private Sub txtVI_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVI.KeyPress, txtVI.TextChanged
        txtVI.ForeColor = Color.Blue
        If Not IsNumeric(txtVI.Text) Then
            nupdnVI.Value = nupdnVI.Maximum
            nupdnVI.Value = intVI
        ElseIf Val(txtVI.Text) < CInt(VI_MIN) Or Val(txtVI.Text) > CInt(VI_MAX) Then
            txtVI.ForeColor = Color.Red
        Else
            nupdnVI.Value = Val(txtVI.Text)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern, with intVM as the fallback and VM_MIN..VM_MAX as the range.
    ''' </summary>
    Private Sub txtVM_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVM.KeyPress, txtVM.TextChanged
        txtVM.ForeColor = Color.Blue
        If Not IsNumeric(txtVM.Text) Then
            nupdnVM.Value = nupdnVM.Maximum
            nupdnVM.Value = intVM
        ElseIf Val(txtVM.Text) < CInt(VM_MIN) Or Val(txtVM.Text) > CInt(VM_MAX) Then
            txtVM.ForeColor = Color.Red
        Else
            nupdnVM.Value = Val(txtVM.Text)
        End If
    End Sub

    ''' <summary>
    ''' Also runs on Click, so focusing the box checks it again. cmdSL is enabled only while the
    ''' text is a number within ±2560000 inclusive.
    ''' </summary>
    Private Sub txtSL_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSL.Click, txtSL.KeyPress, txtSL.TextChanged

        txtSL.ForeColor = Color.Blue
        If Not IsNumeric(txtSL.Text) Then
            txtSL.ForeColor = Color.Red
            cmdSL.Enabled = False
        ElseIf Val(txtSL.Text) < -1 * CInt("2560000") Or Val(txtSL.Text) > CInt("2560000") Then
            txtSL.ForeColor = Color.Red
            cmdSL.Enabled = False
        Else
            ' CInt rounds half to even, so "12.5" stores 12 and "13.5" stores 14.
            intSLnew = CInt(Val(txtSL.Text))
            cmdSL.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three option boxes and rebuilds the comma-joined string from all of
    ''' them on each change.
    ''' </summary>
    Private Sub txtOpt1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtOpt1.KeyPress, txtOpt2.KeyPress, txtOpt3.KeyPress, txtOpt1.TextChanged, txtOpt2.TextChanged, txtOpt3.TextChanged

        fraOptionSet.ForeColor = Color.Blue
        strOPTnew = txtOpt1.Text & "," & txtOpt2.Text & "," & txtOpt3.Text
        ' A black frame means the joined text, such as "1,0,2", is identical to the stored strOPT,
        ' so there is nothing pending.
        If strOPTnew = strOPT Then
            fraOptionSet.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtENClineFT_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtENClineFT.KeyPress, txtENClineFT.TextChanged
        ' AndAlso stops at the first false test, so CDbl is never called on non-numeric text. The
        ' value must fit a Short, -32768..32767. Invalid text turns the frame red and leaves
        ' iELnew at its last valid value.
        If IsNumeric(txtENClineFT.Text) AndAlso CDbl(txtENClineFT.Text) >= Short.MinValue AndAlso CDbl(txtENClineFT.Text) <= Short.MaxValue Then
            fraENCft.ForeColor = Color.Blue
            iELnew = CInt(txtENClineFT.Text)
            If iELnew = iEL Then
                fraENCft.ForeColor = Color.Black
            End If
        Else : fraENCft.ForeColor = Color.Red
        End If
    End Sub

    Private Sub txtPNft_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPNft.KeyPress, txtPNft.TextChanged
        ' The text is stored as it is typed, with no check; the frame is black only when it
        ' exactly equals strPN.
        strPNnew = txtPNft.Text
        If strPNnew = strPN Then
            fraPNft.ForeColor = Color.Black
        Else
            fraPNft.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub txtSNft_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSNft.KeyPress, txtSNft.TextChanged
        ' Blue is set first and then changed to black when strSNnew equals strSN.
        fraSNft.ForeColor = Color.Blue
        strSNnew = txtSNft.Text
        If strSNnew = strSN Then
            fraSNft.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtMSKft_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMSKft.TextChanged, txtCTLft.KeyPress, _
        txtCTLft.TextChanged, txtMSKft.KeyPress, txtFRQft.KeyPress, txtFRQft.TextChanged, txtPERft.KeyPress, txtPERft.TextChanged


        ' One handler covers the four PWM boxes and checks the control byte in txtCTLft against
        ' the stored string.
        fraPWMft.ForeColor = Color.Blue
        ' The control byte must be numeric and within 0..255, and must have bit 0 (1) and bit 6
        ' (64) clear. At least one of bits 1, 2 or 3 (2, 4, 8) must be set. For example, 6 passes;
        ' 9 fails on bit 0, 66 fails on bit 6, and 16 fails because none of 2, 4 or 8 is set. Val
        ' returns 0 for text that is not a number, so every test can still run on it.
        If Val(txtCTLft.Text) < 0 Or Val(txtCTLft.Text) > 255 Or ((Val(txtCTLft.Text) And 2) = 0 And (Val(txtCTLft.Text) And 4) = 0 And _
            (Val(txtCTLft.Text) And 8) = 0) Or Not IsNumeric(txtCTLft.Text) Or (Val(txtCTLft.Text) And 1) = 1 Or ((Val(txtCTLft.Text) And 64) <> 0) Then
            fraPWMft.ForeColor = Color.Red                          'Must have step & dir status, input debounce off.
            txtCTLft.ForeColor = Color.Red
        Else : txtCTLft.ForeColor = Color.Black
        End If
        ' If the joined string equals strPW, the frame turns black even after the red set above,
        ' while txtCTLft stays red.
        strPWnew = txtMSKft.Text & "," & txtPERft.Text & "," & txtFRQft.Text & "," & txtCTLft.Text
        If strPWnew = strPW Then
            fraPWMft.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Writes the pending settings to the device, stops motion unless that is disabled in the menu,
    ''' then either reloads everything through cmdRecall_Click or re-enables the buttons directly.
    ''' </summary>
    Private Sub cmdSet_Click(sender As System.Object, e As System.EventArgs) Handles cmdSet.Click
        Dim dblEndTime As Double

        ' The status label's text is the only port check made here.
        If tsslblComStat.Text = "Closed" Then
            MsgBox("COM Port is closed.", MsgBoxStyle.Critical, "Check COM Port!")
            Exit Sub
        End If
        cmdRecall.Enabled = False
        cmdSet.Enabled = False
        cmdSC0.Enabled = False
        cmdSC1.Enabled = False
        fraAppSelect.Enabled = False
        cmdSL.Enabled = False
        ' Timer counts seconds, so this loop waits at most 2.5 s for blnInInterrupt to clear.
        ' DoEvents keeps messages flowing so the flag can change. After a timeout the status is
        ' set and WriteSettings still runs.
        dblEndTime = Microsoft.VisualBasic.DateAndTime.Timer
        While blnInInterrupt = True
            Application.DoEvents()
            If Microsoft.VisualBasic.DateAndTime.Timer - dblEndTime > 2.5 Then
                tsslCyriRioStat.Text = " CyriRio status:  Time out error*"
                Exit While
            End If
        End While
        WriteSettings()
        ' The 1000 ms wait gives the stop command time before the buffer is read.
        If mnuSVdisable.Checked = False Then serWrite("S" & Chr(iMsgTerm)) : msDelay(1000)     'Stop motion if set is clicked
        radRestoPrev.Enabled = True
        ' When blnRecallOnSet is false, the reply buffer is drained and the controls disabled
        ' above are enabled again here.
        If blnRecallOnSet Then
            cmdRecall_Click(0, e)
        Else
            Garbage = serRead()            'clean out buffer
            msDelay(50)
            lblDLstatus.Text = "Status: Ready"
            cmdRecall.Enabled = True
            cmdSet.Enabled = True
            cmdSC0.Enabled = True
            fraAppSelect.Enabled = True
            cmdSC1.Enabled = True
            cmdSL.Enabled = True
            cmdRecall.Focus()
            blnHideProgBar = True
            ' Starts tUsageTimer with a 3 s interval after setting blnHideProgBar.
            tUsageTimer.Interval = 3000
            tUsageTimer.Enabled = True
        End If
        ' The power-cycle notice is shown once, and the flag is cleared so the next Set does not
        ' repeat it.
        If blnAskPWRcycle Then
            MsgBox("Power cycle needed before baud rate change takes place.", MsgBoxStyle.Information, "Power Cycle Needed to Initialize")
            blnAskPWRcycle = False
        End If
    End Sub

    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFaultFrame_Click(sender As System.Object, e As System.EventArgs) Handles mnuFaultFrame.Click
        ' The frame's visibility follows the menu check. cmdSC1 sets both together so they stay in
        ' step.
        fraError.Visible = mnuFaultFrame.Checked
    End Sub

    Private Sub cmdSC1_Click(sender As System.Object, e As System.EventArgs) Handles cmdSC1.Click
        ' Passed ByRef-style to VerifyWrite so it keeps reading the register until it clears.
        Dim blnCycle As Boolean = True    'flag set to cycle through checking ER register until cleared
        Try
            ' Each query is followed by a 150 ms wait before serRead, so that the reply is in the
            ' buffer.
            serWrite("PR ER" & Chr(iMsgTerm))               'to find fault condition to exit if we miss any fault other than 72
            msDelay(150)
            txtER.Text = Me.SendToScript(serRead(), "PR ER", False, False)    'Issues command and reads response at the same time
            If Not Val(txtER.Text) = 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If
            serWrite("PR DE" & Chr(iMsgTerm)) : msDelay(150)
            iDE = CInt(Me.SendToScript(serRead(), "PR DE", False, False))
            ' The drive state must read exactly 3 to continue; any other value stops here, and
            ' cmdRecall_Click is not called.
            If iDE <> 3 Then
                MsgBox("      Drive is disabled!" & vbCrLf & "Recall and see 'Motion Settings' then enable.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
            End If
            intPress = MsgBox("          Warning!" & vbCrLf & "Motor will rotate 1/2 revolution.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, "Caution!")
            If intPress = vbCancel Then Exit Sub
            serWrite("SC 1" & Chr(iMsgTerm))
            ' The form is disabled for the 4 s move, so no other button or stop command can be
            ' sent during it.
            Me.Enabled = False                          'Lock out user so can't press S or buttons before pos wait time
            msDelay(4000)
            Me.Enabled = True
            Garbage = serRead()                         'clean out buffer
            msDelay(50)
            serWrite("PR ST" & Chr(iMsgTerm))
            msDelay(150)
            iST = CInt(Me.SendToScript(serRead(), "PR ST", False, False))
            txtST.Text = (Format(iST))
            BuildAccuStatus(iST)                        'Decode once set is accepted.
            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)
            txtER.Text = Me.SendToScript(serRead(), "PR ER", False, False)    'Issues command and reads response at the same time
            If Not Val(txtER.Text) = 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

            ' chkST64 and chkST32 are read after BuildAccuStatus(iST) has decoded the fresh status
            ' value.
            If chkST64.Checked = False Then
                MsgBox("Encoder resolution mismatch." & vbCrLf & "Check resolution or wiring.", MsgBoxStyle.Critical, "Error Message")
                Exit Sub
            End If

            If chkST32.Checked = False Then
                intPress = MsgBox("Encoder direction incorrect." & vbCrLf & "       Auto fix?  Else correct wiring.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Error Message")
                If intPress = DialogResult.Yes Then
                    ' Toggles between 1 and 0; any value other than 1, including 0 or 2, becomes
                    ' 1.
                    If nupdnFX.Value <> 1 Then nupdnFX.Value = 1 Else nupdnFX.Value = 0
                    ' Sends iFXnew rather than the control value, so the toggle above must already
                    ' have updated iFXnew.
                    serWrite("FX=" & Format(iFXnew) & Chr(iMsgTerm))
                    ' VerifyWrite returns a colour, and only Blue counts as an accepted write.
                    msDelay(150) : txtFX.ForeColor = VerifyWrite("FX=", blnCycle)
                    If Not txtFX.ForeColor = Color.Blue Then
                        MsgBox("FX write error!", MsgBoxStyle.Exclamation, "Error")
                        Exit Sub
                    End If
                    serWrite("S" & Chr(iMsgTerm))
                    msDelay(1000)
                    ' Repeats the stop, the SC 1 move and the status read so that both status bits
                    ' can be checked again after the change.
                    serWrite("SC 1" & Chr(iMsgTerm))
                    msDelay(4000)
                    Garbage = serRead()                         'clean out buffer
                    msDelay(50)
                    serWrite("PR ST" & Chr(iMsgTerm))
                    msDelay(150)
                    iST = CInt(Me.SendToScript(serRead(), "PR ST", False, False))
                    txtST.Text = (Format(iST))
                    BuildAccuStatus(iST)                        'Decode once set is accepted.
                    If chkST32.Checked = False Or chkST64.Checked = False Then
                        MsgBox("FX failed. Check wiring and hardware.", MsgBoxStyle.Exclamation, "Auto Correction Attempt Failed")
                    Else : MsgBox("Correct configuration." & vbCrLf & "  FX successful.", MsgBoxStyle.Information, "Message")
                    End If
                Else : Exit Sub                 'user wants no change
                End If
            Else : MsgBox("Correct configuration." & vbCrLf & " No action required.", MsgBoxStyle.Information, "Messages")
            End If
        Catch exInput As Exception
            ' Catches any failure in the sequence, such as CInt on a reply that is not a number.
            MsgBox(exInput.ToString)
        End Try
        ' Runs after success and after a caught exception. Every Exit Sub inside the Try returns
        ' without reaching it.
        cmdRecall_Click(0, e)       'put back all the non running values
    End Sub

    Private Sub cmdSC0_Click(sender As System.Object, e As System.EventArgs) Handles cmdSC0.Click
        Try
            ' Waits 1 s, compared with 4 s for SC 1, before draining the buffer and reading the
            ' status.
            serWrite("SC 0" & Chr(iMsgTerm))
            msDelay(1000)
            Garbage = serRead()
            msDelay(50)
            serWrite("PR ST" & Chr(iMsgTerm))
            msDelay(150)
            iST = CInt(Me.SendToScript(serRead(), "PR ST", False, False))
            BuildAccuStatus(iST)    'use the new global status bit array set in current instance
            txtST.Text = (Format(iST))
        Catch exInput As Exception
            ' Every exception, including a failed CInt on the reply, is reported as a port
            ' problem.
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

    Private Sub cmdCF_Click(sender As System.Object, e As System.EventArgs) Handles cmdCF.Click
        ' Sends the command and waits 150 ms; no reply is read or checked.
        serWrite("CF=1" & Chr(iMsgTerm))
        msDelay(150)
    End Sub

    Private Sub cmdRestore_Click(sender As System.Object, e As System.EventArgs) Handles cmdRestore.Click
        Dim strRestorePreviousInfoFromButtons As String = ""
        Try
            ' The radio buttons pick between the factory-default reset and a one-step return to
            ' the previous values.
            If radRestoDef.Checked Then
                intPress = MsgBox("Are you sure you want to restore to factory defaults?" & vbCrLf & "       Previous data values will be lost.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Restore Defaults")
                If intPress = vbYes Then
                    cmdRecall.Enabled = False
                    msDelay(1000)
                    ' There is a 1 s pause before the reset command and a 2 s wait after it,
                    ' before the buffer is drained.
                    serWrite("FD 1" & Chr(iMsgTerm))
                    msDelay(2000)               'wait for reset.
                    Garbage = serRead()         'clean out buffer
                    msDelay(50)
                    serWrite("PR ER" & Chr(iMsgTerm))   'Prevents error when pressing restore while running.
                    msDelay(150)
                    ' A reply of "72" is treated as motion still running, and cmdRecall is enabled
                    ' again. Any other reply re-runs cmdFindCom_Click to reload the values.
                    If Me.SendToScript(serRead(), "PR ER", False, False) = "72" Then
                        MsgBox("Stop motion before setting factory defaults.", MsgBoxStyle.Exclamation, "Restore Defaults While in Motion Error")
                        cmdRecall.Enabled = True
                    Else : cmdFindCom_Click(0, e)       'Need to check and reinitialize because
                    End If                              ' the values will be different
                    ' After a confirmed reset, restoring previous values is disabled, whichever
                    ' branch ran above.
                    radRestoPrev.Enabled = False        'Allow for only one stage of undo
                    radRestoPrev.Checked = False
                End If
            Else
                cmdRecall.Enabled = False
                cmdSet.Enabled = False
                cmdSC0.Enabled = False
                cmdSC1.Enabled = False
                ' Previous() must run before the stop and the recall so that the recall reads back
                ' the reverted values.
                Previous()              'update to new values to load into CyriRio. Revert will change mnemonic displayed strings
                serWrite("S" & Chr(iMsgTerm)) : msDelay(1000)     'Stop motion
                ' cmdRecall_Click rewrites txtDefaults, so its text is kept here and put back with
                ' a heading afterwards.
                strRestorePreviousInfoFromButtons = "Previous mnemonic values restored:" & vbCrLf & txtDefaults.Text  'preserve from cmdRecall
                cmdRecall_Click(0, e)
                txtDefaults.Text = strRestorePreviousInfoFromButtons
                If blnAskPWRcycle Then
                    MsgBox("Power cycle needed before baud rate change takes place.", MsgBoxStyle.Exclamation, "Power Cycle Needed to Initialize")
                    blnAskPWRcycle = False
                End If
            End If
        Catch exInput As Exception
            ' Shows the full exception text for any failure in either branch.
            MsgBox(exInput.ToString)
        End Try
    End Sub

End Class
