' Handles the main form's actions for a drive on a serial port: finding the baud rate and mode the
' drive answers on, loading and saving settings files, sending single commands such as SL, FD and
' an error reset, and colouring edited fields blue (pending), black (matches the stored value) or
' red (invalid). Most exchanges follow one pattern: write a mnemonic ended by iMsgTerm, wait a
' fixed msDelay, read with serRead and pass the reply to SendToScript. The shared fields blnCKenb,
' blnParty, iMsgTerm and lBaud are set by cmdFindCom_Click, and every later write depends on them.
Option Explicit On

Imports System.IO
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Language revision table
    '    10/14/14 day/month/year version 1.2.0.0
    '                 Redesigned software functions. Added Red/black text for invalid data entry.

    Private Sub cmdFindCom_Click(sender As Object, e As EventArgs) Handles cmdFindCom.Click
        ' For each of the five baud rates in strBDarray, tries four modes in turn: plain with CR,
        ' party with LF, checksum with CR, then party plus checksum with LF. It stops at the first
        ' "PR VR" reply that starts with "AS" or "MD". At worst that is 20 attempts, each costing
        ' a few hundred milliseconds of fixed delays. On success the flags stay as found and all
        ' settings are read back. On failure the port falls back to plain mode at 9600.
        Dim sngStartTime As Double
        Dim nCount As Short
        Dim sTemp As String = ""
        ' Counted from the end of the tab strip: 1 selects the last page and 2 the page before it.
        Dim intWhichDefault As Int16 = 1 'Default to stndby page on tab

        Try
            ' Drive controls stay disabled during the search so no other handler writes while baud
            ' and mode flags are changing. They are re-enabled after the Try block, whether the
            ' search succeeded, failed or threw.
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

            'Try No checksum and no party mode
            Dim strReadBuffer As String
            Dim strParseString As String
            Dim blnReadFromBuffer As Boolean
            Dim blnDNreadbackNeeded As Boolean
            If chkPScan.Checked = True Then chkPScan.Checked = False

            'Wait for an interrupt in progress to finish
            sngStartTime = DateAndTime.Timer
            Do While blnInInterrupt
                Application.DoEvents()
                If DateAndTime.Timer - sngStartTime > 2.5 Then
                    tsslCyriRioStat.Text = " CyriRio status:  Time out error*"
                    Exit Do
                End If
            Loop

            'Dump the serial buffer
            Garbage = serRead() 'Clear buffer

            msDelay(50)

            For nCount = 1 To 5
                'Determine which baud rate
                lBaud = CInt(strBDarray(nCount))
                If nCount = 5 Then
                Else
                End If

                txtDefaults.Text = "Testing default modes. Baud: " & lBaud.ToString
                ' lBaud is applied before any byte is sent at this rate.
                SetCommSettings()
                ' Every baud starts from plain mode: no checksum, no party, carriage-return
                ' terminator.
                blnCKenb = False : blnParty = False : iMsgTerm = 13

                'do not test dn -- dn will be written before SAVE is executed otherwise.
                serWrite(Chr(iMsgTerm)) 'Wake up signal
                msDelay(100)
                Garbage = serRead() 'Clear buffer
                msDelay(50)
                ' The same version query is used in every attempt. Only the flags and the
                ' terminator change between attempts.
                serWrite("PR VR" & Chr(iMsgTerm))
                msDelay(150)
                strReadBuffer = serRead()
                strParseString = "PR VR"
                blnReadFromBuffer = False
                blnDNreadbackNeeded = False
                sTemp = SendToScript(strReadBuffer, strParseString, blnReadFromBuffer, blnDNreadbackNeeded)
                ' A reply beginning with "AS" or "MD" counts as a found drive. Exit For leaves
                ' nCount at the baud index that worked, which the test after the loop relies on.
                If (Microsoft.VisualBasic.Left(sTemp, 2) = "AS") Or (Microsoft.VisualBasic.Left(sTemp, 2) = "MD") Then
                    Exit For
                Else
                    'Try Party mode (CK mode is off)
                    blnCKenb = False
                    blnParty = True
                    ' Party mode uses line feed, 10, as terminator.
                    iMsgTerm = 10
                    txtDefaults.Text = "Testing Party mode. Baud: " & lBaud.ToString
                    strDN = "*"
                    ' This first party query only primes the line. Its reply is flushed, and the
                    ' query is sent again for the real read.
                    serWrite("PR VR" & Chr(iMsgTerm))
                    msDelay(150)
                    Garbage = serRead() 'Clear buffer
                    msDelay(50)

                    serWrite("PR VR" & Chr(iMsgTerm))
                    msDelay(150)
                    strReadBuffer = serRead()
                    strParseString = "PR VR"
                    blnReadFromBuffer = False
                    blnDNreadbackNeeded = False
                    sTemp = SendToScript(strReadBuffer, strParseString, blnReadFromBuffer, blnDNreadbackNeeded)
                    If (Microsoft.VisualBasic.Left(sTemp, 2) = "AS") Or (Microsoft.VisualBasic.Left(sTemp, 2) = "MD") Then
                        Exit For
                    Else
                        ' A bare carriage return ends any half-received line before switching back
                        ' to the CR terminator for checksum mode.
                        serWrite(Chr(13))
                        msDelay(150)
                        Garbage = serRead() 'Clear buffer
                        msDelay(50)

                        blnCKenb = True : blnParty = False : iMsgTerm = 13
                        txtDefaults.Text = "Testing Check-sum mode. Baud: " & lBaud.ToString
                        'Try Check sum mode
                        serWrite("PR VR" & Chr(iMsgTerm))
                        msDelay(150)
                        strReadBuffer = serRead()
                        strParseString = "PR VR"
                        blnReadFromBuffer = False
                        blnDNreadbackNeeded = False
                        sTemp = SendToScript(strReadBuffer, strParseString, blnReadFromBuffer, blnDNreadbackNeeded)
                        If (Microsoft.VisualBasic.Left(sTemp, 2) = "AS") Or (Microsoft.VisualBasic.Left(sTemp, 2) = "MD") Then
                            Exit For
                        Else
                            'Try Party+Check sum
                            blnCKenb = True : blnParty = True : iMsgTerm = 10
                            ' CR LF ends a pending line under either terminator before the
                            ' LF-terminated party plus checksum attempt.
                            serWrite(vbCrLf)
                            msDelay(150)
                            Garbage = serRead() 'Clear buffer
                            msDelay(50)

                            txtDefaults.Text = "Testing Check-sum and Party modes. Baud: " & lBaud.ToString
                            strDN = "*"
                            serWrite("PR VR" & Chr(iMsgTerm))
                            msDelay(150)
                            strReadBuffer = serRead()
                            strParseString = "PR VR"
                            blnReadFromBuffer = False
                            blnDNreadbackNeeded = False
                            sTemp = SendToScript(strReadBuffer, strParseString, blnReadFromBuffer, blnDNreadbackNeeded)
                            If (Microsoft.VisualBasic.Left(sTemp, 2) = "AS") Or (Microsoft.VisualBasic.Left(sTemp, 2) = "MD") Then
                                Exit For
                            Else
                                ' When the last mode at the fifth baud fails, nCount becomes 6.
                                ' That is the value the For loop would also leave by running out,
                                ' so the test below reads it as not found.
                                If nCount = 5 Then
                                    nCount = 6
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' nCount below 6 means a mode matched. ER=0 is written in that mode, then
            ' cmdRecall_Click reads every setting back using the found flags.
            If nCount < 6 Then
                serWrite("ER=0" & Chr(iMsgTerm))
                msDelay(150)

                'Read everything back
                cmdRecall_Click(0, e)

                If blnFactory = True Then intWhichDefault = 2 Else intWhichDefault = 1
                ' Example: with 6 tabs, factory mode selects index 4 and normal mode index 5.
                tabMain.SelectedIndex = tabMain.TabCount - intWhichDefault 'With Factory Mode
                ' txtDN and txtBD are read after cmdRecall_Click has run, so the summary shows the
                ' read-back values.
                txtDefaults.Text = "CK Mode: " & blnCKenb.ToString & vbCrLf & _
                                 "Party Mode: " & blnParty.ToString & vbCrLf & _
                                 "DN = " & txtDN.Text & vbCrLf & _
                                 "BD = " & txtBD.Text & vbCrLf

            Else
                ' Nothing answered, so the flags return to plain mode and the port to 9600, giving
                ' later commands known settings.
                blnCKenb = False
                blnParty = False
                iMsgTerm = 13
                txtDefaults.Text = "Can not find drive." & vbCrLf & _
                                   "Check COM port and cabling."
                lBaud = 9600
                SetCommSettings()
            End If

        Catch ex As Exception
            ' An exception resets the mode flags, but lBaud and the port settings stay as the last
            ' attempt left them.
            MsgBox(ex.ToString)
            blnCKenb = False
            blnParty = False
            iMsgTerm = 13
            txtDefaults.Text = "Can not find drive." & vbCrLf & _
                               "Check COM port and cabling."
        End Try

        ' Reached after success, failure or exception alike.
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
    End Sub

    ''' <summary>
    ''' Compares the numeric value of txtUnlock with a fixed code. A match enables the factory
    ''' option frames and clears the entry. Any other value clears blnFactory and removes the
    ''' factory tab and menu, and this handler never adds them back.
    ''' </summary>
    Private Sub cmdUnLock_Click(sender As Object, e As EventArgs) Handles cmdUnLock.Click
        If Val(txtUnlock.Text) = 51200 Then
            'Open settings
            fraOptionSet.Enabled = True
            fraENCft.Enabled = True
            fraPNft.Enabled = True
            fraSNft.Enabled = True
            fraPWMft.Enabled = True
            txtUnlock.Text = ""
        Else 'Remove all factory settings
            blnFactory = False
            fraAppSelect.Text = ""
            tabMain.TabPages.Remove(tbgFactory)
            mnuFactory.Visible = False
        End If
    End Sub

    Private Sub mnuSettingsOpen_Click(sender As Object, e As EventArgs) Handles mnuSettingsOpen.Click
        Dim UserDir As String
        Dim strFileExtensionMatch As String = ""
        Dim sTemp As String = ""
        ' Both file dialogs start in the Settings folder beside the executable.
        UserDir = Application.StartupPath & "\Settings\"

        Try
            strFileExtensionMatch = "*.MAM"

            ' A typed name with another extension can still leave the dialog, which is why the
            ' extension is checked again after OK.
            ofdOpenApp.FileName = strFileExtensionMatch
            ofdOpenApp.Title = "Select File to Open"
            ofdOpenApp.Filter = "Drive Files(" & strFileExtensionMatch & ")|" & strFileExtensionMatch
            ofdOpenApp.InitialDirectory = UserDir
            If ofdOpenApp.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The extension must match ".MAM" in any case, the last four characters of the filter pattern.
                If Not String.Equals(Path.GetExtension(ofdOpenApp.FileName), Microsoft.VisualBasic.Right(strFileExtensionMatch, 4), StringComparison.OrdinalIgnoreCase) Then
                    MsgBox("You can't open files other than " & strFileExtensionMatch & _
                           " files for this application.", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                Else 'Proceed
                    strSettingsFile = ofdOpenApp.FileName
                    ReadXML(strSettingsFile) 'Output to "strDrivesetXML"
                    If tsslblComStat.Text <> "Closed" Then
                        cmdRecall.Enabled = False
                        cmdSet.Enabled = False
                        cmdSC0.Enabled = False
                        cmdSC1.Enabled = False
                        fraAppSelect.Enabled = False

                        ' txtDefaults is cleared so that anything in it after Previous runs comes
                        ' from Previous.
                        txtDefaults.Text = ""
                        Previous() 'Save old settings on routine
                        serWrite("S" & Chr(iMsgTerm))
                        ' One second is left for the drive to process S before the readback.
                        msDelay(1000)

                        ' The text is kept aside because the readback can change txtDefaults; it
                        ' is written back right after.
                        sTemp = "Loaded mnemonics that needed to be changed:" & vbCrLf & txtDefaults.Text
                        cmdRecall_Click(0, e)
                        txtDefaults.Text = sTemp

                        ' The flag is cleared once the notice is shown, so it appears once per
                        ' flagged load.
                        If blnAskPWRcycle = True Then
                            MsgBox("Power cycle needed before baud rate change takes place.", MsgBoxStyle.Information, "Power Cycle Needed to Initialize")
                            blnAskPWRcycle = False
                        End If

                        cmdSet.Enabled = False 'Do not allow user to write to drive without a set on the port first.
                        SetVARdefaults(True)
                    Else
                        ' The OkCancel result is not read, so both buttons lead to the same
                        ' populate-only path.
                        MsgBox("Port is closed. Controls will be populated only and drive write will be disabled.", MsgBoxStyle.OkCancel, "Port closed!")
                        Recall_ReadXML() 'Outputs to controls
                        cmdSet.Enabled = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current settings to a .MAM file with WriteXML. It records the path in
    ''' strSettingsFile, the same field the open handler sets.
    ''' </summary>
    Private Sub mnuSaveSettings_Click(sender As Object, e As EventArgs) Handles mnuSaveSettings.Click
        Dim UserDir As String
        Dim strFileExtensionMatch As String = ""

        UserDir = Application.StartupPath & "\Settings\"
        Try
            strFileExtensionMatch = "*.MAM"

            ' Reset drops the file name and options left from an earlier save before the dialog is
            ' set up again.
            sfdSaveFile.Reset()
            sfdSaveFile.Title = "Select\Enter File Name to Save"
            sfdSaveFile.CheckPathExists = True
            sfdSaveFile.Filter = "Drive Files(" & strFileExtensionMatch & ")|" & strFileExtensionMatch
            sfdSaveFile.InitialDirectory = UserDir
            Select Case sfdSaveFile.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    ' Same rule as opening. Example: Drive1.MAM or Drive1.mam passes, while
                    ' Drive1.xml is refused and nothing is written.
                    If Not String.Equals(Path.GetExtension(sfdSaveFile.FileName), Microsoft.VisualBasic.Right(strFileExtensionMatch, 4), StringComparison.OrdinalIgnoreCase) Then
                        MsgBox("You can't save files other than " & strFileExtensionMatch & _
                               " files for this application.", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    Else
                        strSettingsFile = sfdSaveFile.FileName
                        WriteXML(strSettingsFile)
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends intSLnew to the drive and checks it with VerifyWrite. intSL takes the new value only
    ''' when the returned colour is black. Nothing is sent while the status bar shows the port
    ''' closed.
    ''' </summary>
    Private Sub cmdSL_Click(sender As Object, e As EventArgs) Handles cmdSL.Click
        Dim blnEcho As Boolean = True
        If tsslblComStat.Text = "Closed" Then
            MsgBox("COM Port is closed.", MsgBoxStyle.Critical, "Check COM Port!")
            Exit Sub
        End If

        ' clrVerifyCOL is black only for the length of this write and is left blue afterward.
        clrVerifyCOL = Color.Black

        'Reflash
        If iEM = 1 Or iEM = 2 Then blnEcho = False Else blnEcho = True
        serWrite("ER=0" & Chr(iMsgTerm))
        msDelay(150)
        serWrite("SL " & Format(intSLnew) & Chr(iMsgTerm))
        msDelay(150)
        txtSL.ForeColor = VerifyWrite("SL ", blnEcho)
        If txtSL.ForeColor = Color.Black Then intSL = intSLnew
        ' The button stays disabled until another handler, such as cmdFindCom_Click, enables it
        ' again.
        cmdSL.Enabled = False
        clrVerifyCOL = Color.Blue
    End Sub

    ''' <summary>
    ''' Runs on click and on value change, copying the spinner into txtVF and iVFnew. Example: with
    ''' iVF 3, moving to 4 shows blue, and moving back to 3 shows black.
    ''' </summary>
    Private Sub nupdnVF_ValueChanged(sender As Object, e As EventArgs) Handles nupdnVF.Click, nupdnVF.ValueChanged
        txtVF.Text = Format(nupdnVF.Value)
        txtVF.ForeColor = Color.Blue
        iVFnew = Convert.ToInt16(nupdnVF.Value)
        If iVFnew = iVF Then txtVF.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same rule as the VF spinner, compared against iWT.
    ''' </summary>
    Private Sub nupdnWT_ValueChanged(sender As Object, e As EventArgs) Handles nupdnWT.Click, nupdnWT.ValueChanged
        txtWT.Text = Format(nupdnWT.Value)
        txtWT.ForeColor = Color.Blue
        iWTnew = Convert.ToInt16(nupdnWT.Value)
        If iWTnew = iWT Then txtWT.ForeColor = Color.Black
    End Sub

    Private Sub cboPort_Click(sender As Object, e As EventArgs) Handles cboPort.Click
        SyncPorts()
    End Sub

    ''' <summary>
    ''' Choosing another port closes an open one and resets the status bar. The new port is not
    ''' opened here.
    ''' </summary>
    Private Sub cboPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPort.SelectedIndexChanged
        Try
            If SerialPort1.IsOpen = True Then
                SerialPort1.Close()
                tsslblComStat.Text = "Closed"
                tsslblPic.Image = imgPortClosed
                strCyriRioStat = "Disconnected"
                tsslCyriRioStat.Text = " CyriRio status: " & strCyriRioStat
                If mnuHartBeatEnb.Checked = True Then tsslHartBeatInd.Image = imgBlankLED
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on KeyPress. Non-numeric text puts the spinner back on intSS. Setting Maximum
    ''' first makes the second assignment a real change, so ValueChanged fires even when the spinner
    ''' already showed intSS. A number outside SS_MIN to SS_MAX turns red and leaves the spinner
    ''' alone. A valid number is copied to the spinner.
    ''' </summary>
    Private Sub txtSS_TextChanged(sender As Object, e As EventArgs) Handles txtSS.TextChanged, txtSS.KeyPress
        txtSS.ForeColor = Color.Blue
        If IsNumeric(txtSS.Text) = False Then
            nupdnSS.Value = nupdnSS.Maximum
            nupdnSS.Value = intSS
        ElseIf Val(txtSS.Text) < CInt(SS_MIN) Or Val(txtSS.Text) > CInt(SS_MAX) Then
            txtSS.ForeColor = Color.Red : Exit Sub
        Else : nupdnSS.Value = Val(txtSS.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clears the drive's error register, flushes the reply, and reads the register back into
    ''' txtER. The tooltip is taken from strErrCodearray at the reply's numeric value; for example,
    ''' a reply of "3" uses element 3. A value outside the array throws and is reported by the
    ''' Catch.
    ''' </summary>
    Private Sub cmdERreset_Click(sender As Object, e As EventArgs) Handles cmdERreset.Click
        Try
            serWrite("ER=0" & Chr(iMsgTerm))
            msDelay(150)
            Garbage = serRead() 'Dump everything in buffer?
            msDelay(50)

            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            tooltip1.SetToolTip(txtER, strErrCodearray(Val(txtER.Text)))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the five baud menu items, each holding its rate in Tag and compared late bound.
    ''' The change is refused while the port is open. Example: the 19200 item with COM3 selected
    ''' sets lBaud to 19200 and shows "COM3:19200".
    ''' </summary>
    Sub mnuBaud4800_Click(sender As Object, e As EventArgs) Handles mnuBaud4800.Click, _
                                                             mnuBaud9600.Click, mnuBaud19200.Click, _
                                                            mnuBaud38400.Click, mnuBaud115200.Click

        Try
            If SerialPort1.IsOpen = True Then
                MsgBox("Close COM port before changing baud rate.", MsgBoxStyle.Critical, "COM port open")
                Exit Sub
            Else : mnuBaud4800.Checked = False : mnuBaud9600.Checked = False : mnuBaud19200.Checked = False : _
                   mnuBaud38400.Checked = False : mnuBaud115200.Checked = False
                If sender.tag = 4800 Then : lBaud = 4800 : mnuBaud4800.Checked = True
                ElseIf sender.tag = 9600 Then : lBaud = 9600 : mnuBaud9600.Checked = True
                ElseIf sender.tag = 19200 Then : lBaud = 19200 : mnuBaud19200.Checked = True
                ElseIf sender.tag = 38400 Then : lBaud = 38400 : mnuBaud38400.Checked = True
                ElseIf sender.tag = 115200 Then : lBaud = 115200 : mnuBaud115200.Checked = True
                End If
                tsslblBaud.Text = cboPort.Text & ":" & Format(sender.tag)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on KeyPress. A number within ±2147483647 is stored in lngC1new. Anything else
    ''' turns red and keeps the previous lngC1new. Example: 3000000000 shows red and is ignored.
    ''' </summary>
    Private Sub txtC1_TextChanged(sender As Object, e As EventArgs) Handles txtC1.TextChanged, txtC1.KeyPress
        txtC1.ForeColor = Color.Blue
        If IsNumeric(txtC1.Text) = False Or Val(txtC1.Text) > 2147483647 Or Val(txtC1.Text) < -2147483647 Then
            txtC1.ForeColor = Color.Red
        Else : lngC1new = Val(txtC1.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same checks as txtC1, storing into lngC2new.
    ''' </summary>
    Private Sub txtC2_TextChanged(sender As Object, e As EventArgs) Handles txtC2.TextChanged, txtC2.KeyPress
        txtC2.ForeColor = Color.Blue
        If IsNumeric(txtC2.Text) = False Or Val(txtC2.Text) > 2147483647 Or Val(txtC2.Text) < -2147483647 Then
            txtC2.ForeColor = Color.Red
        Else : lngC2new = Val(txtC2.Text)
        End If
    End Sub

    ''' <summary>
    ''' A double click re-enables Recall, and also Set unless chkPScan is checked.
    ''' </summary>
    Private Sub fraMain_DoubleClick(sender As Object, e As EventArgs) Handles fraMain.DoubleClick
        cmdRecall.Enabled = True
        If chkPScan.Checked = False Then cmdSet.Enabled = True
    End Sub

    ''' <summary>
    ''' Only a Yes answer touches the drive. The handler waits one second, sends FD, and allows two
    ''' seconds before flushing and querying the error register. cmdRecall stays disabled until the
    ''' readback, or until an error path enables it again.
    ''' </summary>
    Private Sub cmdFDb_Click(sender As Object, e As EventArgs) Handles cmdFDb.Click
        Dim sTemp As String = ""
        Try
            intPress = MsgBox("Are you sure you want to restore to defaults?" & vbCrLf & _
                              "       Previous data values will be lost.", _
                              MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, _
                               "Restore Defaults")
            If intPress = vbYes Then
                cmdRecall.Enabled = False
                msDelay(1000) 'Delay 1 second 
                serWrite("FD" & Chr(iMsgTerm))
                msDelay(2000) 'Delay 2 second 
                Garbage = serRead() 'Clear buffer
                msDelay(50)

                ' This query ends with the current message terminator.
                serWrite("PR ER" & Chr(iMsgTerm))
                msDelay(150)
                ' On "72" the handler returns without reading back, and cmdRecall is enabled again.
                If SendToScript(serRead, "PR ER", False, False) = "72" Then
                    MsgBox("Stop motion before setting factory default.", MsgBoxStyle.Exclamation, "Restore Defaults While in Motion Error")
                    cmdRecall.Enabled = True
                    Exit Sub
                End If

                cmdRecall_Click(0, e)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            cmdRecall.Enabled = True
        End Try
    End Sub

    Private Sub mnuOnlineManual_Click(sender As Object, e As EventArgs) Handles mnuOnlineManual.Click
        Dim PageLink As String = "https://manuals.example/dloads/product-literature/manuals-3/"
        Dim ps As New ProcessStartInfo(PageLink)
        ' Without a browser (on Mono, no xdg-open) Start throws; it is reported, not left to end the program.
        Try
            Process.Start(ps)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

#Region "Toolbar Strip Menu"
    ''' <summary>
    ''' Toolbar buttons call the menu handlers, so each action has a single code path.
    ''' </summary>
    Private Sub tbcmdOpen_Click(sender As Object, e As EventArgs) Handles tbcmdOpen.Click
        mnuSettingsOpen_Click(sender, e)
    End Sub

    Private Sub tbcmdSave_Click(sender As Object, e As EventArgs) Handles tbcmdSave.Click
        mnuSaveSettings_Click(sender, e)
    End Sub

    ''' <summary>
    ''' ShowDialog(Me) makes the About box modal to this form.
    ''' </summary>
    Private Sub tbcmdInfo_Click(sender As Object, e As EventArgs) Handles tbcmdInfo.Click
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub tbcmdHelp_Click(sender As Object, e As EventArgs) Handles tbcmdHelp.Click
        mnuOnlineManual_Click(sender, e)
    End Sub
#End Region

End Class
