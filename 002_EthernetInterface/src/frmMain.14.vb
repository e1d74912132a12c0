Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdSetAsyObj_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetAsyObj.Click

        Dim ASbuf(93) As Byte
        Dim bi As Integer

        Try
            'back check all values to bytes are <= 254:
            Call VerifyASObjVals()

            ' Both buttons are disabled before sending. Only cmdGetAsyObj is turned back on at the
            ' end of this method, on success or failure.
            If cmdSetAsyObj.Enabled = True Then
                cmdGetAsyObj.Enabled = False
                cmdSetAsyObj.Enabled = False

                ASbuf(0) = 131
                ASbuf(1) = 58

                ' The forcing must happen before the buffer is filled so the forced entries are
                ' what get sent. Changing an index also fires the instance 112 change handler.
                If cboEIP_tggl.Text = "On" Then
                    'When EtherNet/IP toggle is on force EIP objects!
                    If cboAOins112_2.SelectedIndex <> 12 Then cboAOins112_2.SelectedIndex = 12
                    If cboAOins112_3.SelectedIndex <> 14 Then cboAOins112_3.SelectedIndex = 14
                    If cboAOins112_4.SelectedIndex <> 14 Then cboAOins112_4.SelectedIndex = 14
                    If cboAOins112_8.SelectedIndex <> 23 Then cboAOins112_8.SelectedIndex = 23
                End If

                ' The frame is 94 bytes: 131 and 58, then 4-byte slots from byte 3 (slot k of
                ' instance 100 starts at 3 + 4k). Filling with 0x20 first means any byte not set
                ' below goes out as a space, such as the fourth byte of each instance 100 slot.
                For bi = 2 To 93
                    ASbuf(bi) = &H20S
                Next bi

                ' instance 100 object values:
                ASbuf(3) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_0.Text, 1)))
                ' Only the first and last character of each combo's text are sent. A one-character
                ' text gives the same byte twice. Empty text makes Asc throw, so no frame is sent
                ' and the message box shows the exception.
                ASbuf(4) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_0.Text, 1)))
                ASbuf(5) = &H0S

                ASbuf(7) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_1.Text, 1)))
                ASbuf(8) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_1.Text, 1)))
                ASbuf(9) = &H0S

                ASbuf(11) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_2.Text, 1)))
                ASbuf(12) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_2.Text, 1)))
                ASbuf(13) = &H0S     'trigger needs to be 0x00!
                ASbuf(14) = &H0S
                ' cboAOins100_3 and cboAOins100_4 are never read. Their slots always go out as
                ' zeros, whatever the user picked.
                ASbuf(15) = &H0S
                ASbuf(16) = &H0S
                ASbuf(17) = &H0S
                ASbuf(18) = &H0S
                ASbuf(19) = &H0S    'ethernet reset needs to be false until reset is later called!
                ASbuf(20) = &H0S
                ASbuf(21) = &H0S

                ASbuf(23) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_5.Text, 1)))
                ASbuf(24) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_5.Text, 1)))
                ASbuf(25) = &H0S

                ASbuf(27) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_6.Text, 1)))
                ASbuf(28) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_6.Text, 1)))
                ASbuf(29) = &H0S
                ASbuf(31) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins100_7.Text, 1)))
                ASbuf(32) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins100_7.Text, 1)))
                ASbuf(33) = &H0S

                ' instance 112 Fault and Warning object values:
                ASbuf(35) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_0.Text, 1)))
                ASbuf(36) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_0.Text, 1)))

                ' Instance 112 slots start at 35, but only the first two bytes are set. The third
                ' and fourth keep the 0x20 fill, unlike instance 100.
                ASbuf(39) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_1.Text, 1)))
                ASbuf(40) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_1.Text, 1)))

                ASbuf(43) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_2.Text, 1)))
                ASbuf(44) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_2.Text, 1)))

                ASbuf(47) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_3.Text, 1)))
                ASbuf(48) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_3.Text, 1)))

                ASbuf(51) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_4.Text, 1)))
                ASbuf(52) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_4.Text, 1)))

                ASbuf(55) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_5.Text, 1)))
                ASbuf(56) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_5.Text, 1)))

                ASbuf(59) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_6.Text, 1)))
                ASbuf(60) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_6.Text, 1)))

                ASbuf(62) = &H0S    'command needs to be 0x00!
                ASbuf(63) = &H0S
                ASbuf(64) = &H0S
                ASbuf(65) = &H0S    'do not allow fault reset until fault reset is later called!

                ' When EtherNet/IP is on, this combo was forced to index 23 above, so its bytes
                ' come from that entry.
                ASbuf(67) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_8.Text, 1)))
                ASbuf(68) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_8.Text, 1)))

                ASbuf(71) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_9.Text, 1)))
                ASbuf(72) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_9.Text, 1)))

                ASbuf(75) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_10.Text, 1)))
                ASbuf(76) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_10.Text, 1)))

                ASbuf(79) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_11.Text, 1)))
                ASbuf(80) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_11.Text, 1)))

                ASbuf(83) = CByte(Asc(Microsoft.VisualBasic.Left$(cboAOins112_12.Text, 1)))
                ASbuf(84) = CByte(Asc(Microsoft.VisualBasic.Right$(cboAOins112_12.Text, 1)))

                ' cboAOins112_13 and cboAOins112_14 are never read. Bytes 86 to 93 are always
                ' zero.
                ASbuf(86) = &H0S
                ASbuf(87) = &H0S
                ASbuf(88) = &H0S
                ASbuf(89) = &H0S
                ASbuf(90) = &H0S
                ASbuf(91) = &H0S
                ASbuf(92) = &H0S
                ASbuf(93) = &H0S

                send_socket(ASbuf, 1, False)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        cmdGetAsyObj.Enabled = True

    End Sub
    ''' <summary>
    ''' cboAOins100_3 and cboAOins100_4 also trigger this, though their values are never sent.
    ''' </summary>
    Private Sub cboAOins100_0_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAOins100_6.SelectedIndexChanged, cboAOins100_5.SelectedIndexChanged, cboAOins100_4.SelectedIndexChanged, cboAOins100_3.SelectedIndexChanged, cboAOins100_2.SelectedIndexChanged, cboAOins100_1.SelectedIndexChanged, cboAOins100_0.SelectedIndexChanged, cboAOins100_7.SelectedIndexChanged

        Call VerifyASObjVals()

        fraIns100.ForeColor = Color.Blue

    End Sub
    Private Sub cboAOins112_0_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAOins112_0.SelectedIndexChanged, cboAOins112_1.SelectedIndexChanged, cboAOins112_14.SelectedIndexChanged, cboAOins112_13.SelectedIndexChanged, cboAOins112_12.SelectedIndexChanged, cboAOins112_11.SelectedIndexChanged, cboAOins112_10.SelectedIndexChanged, cboAOins112_9.SelectedIndexChanged, cboAOins112_8.SelectedIndexChanged, cboAOins112_7.SelectedIndexChanged, cboAOins112_6.SelectedIndexChanged, cboAOins112_5.SelectedIndexChanged, cboAOins112_4.SelectedIndexChanged, cboAOins112_3.SelectedIndexChanged, cboAOins112_2.SelectedIndexChanged

        Call VerifyASObjVals()

        fraIns112.ForeColor = Color.Blue

    End Sub

    ''' <summary>
    ''' This needs tab index 4. The O2T file is written before the T2O file.
    ''' </summary>
    Public Sub SaveUsrDataTypMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveUsrDataTypMenuItem.Click

        If Not tabMain.SelectedIndex = TABEIP_IDX Then
            MsgBox("EtherNet\IP tab must be selected!", MsgBoxStyle.Critical, "Select EIP Tab")
            Exit Sub
        End If

        Call CreatO2T_L5X_file()
        Call CreatT2O_L5X_file()

    End Sub

    ''' <summary>
    ''' Loops while chkClark is checked. Each pass sends cmdReadMotion_Click with tag "85", then
    ''' spins until iDbgWait becomes nonzero or the box is unchecked.
    ''' </summary>
    Private Sub zzzcmdClark_Click(sender As System.Object, e As System.EventArgs) Handles zzzcmdClark.Click

        Dim dblElberiaTime As Double = 0
        Dim dblElberiaMax As Double = 0
        Dim lngMax As Integer = 1000

        Try
            Do While chkClark.Checked = True
                dblClrkStrtTime = DateAndTime.Timer
                iDbgWait = 0
                sender.tag = "85"
                Call cmdReadMotion_Click(sender, e)
                Do While iDbgWait = 0 And chkClark.Checked = True
                    Application.DoEvents()
                    ' DateAndTime.Timer counts seconds since midnight, so lngMax of 1000 means a
                    ' wait longer than 1000 s.
                    dblElberiaTime = DateAndTime.Timer - dblClrkStrtTime
                    txtClrk1.Text = dblElberiaTime.ToString
                    If dblElberiaTime > dblElberiaMax Then
                        dblElberiaMax = dblElberiaTime
                        txtClrk2.Text = dblElberiaMax.ToString
                        ' Once the maximum passes lngMax, the loop holds here while chkclrkPSonMax
                        ' and chkClark stay checked.
                        If dblElberiaMax > lngMax Then
                            If chkclrkPSonMax.Checked = True Then
                                Do While chkclrkPSonMax.Checked And chkClark.Checked = True
                                    Application.DoEvents()
                                Loop
                            End If
                        End If
                    End If
                Loop
                Call msDelay(15)
            Loop

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub mnuGatewatSyncVisb_Click(sender As System.Object, e As System.EventArgs) Handles mnuGatewatSyncVisb.Click
        fraCC700.Visible = True
    End Sub
    Private Sub lblCloseGatewayVisb_Click(sender As System.Object, e As System.EventArgs) Handles lblCloseGatewayVisb.Click
        fraCC700.Visible = False
    End Sub
    ''' <summary>
    ''' Any exception while sending turns the frame caption red instead of showing a message.
    ''' </summary>
    Private Sub cmdBDsync_Click(sender As System.Object, e As System.EventArgs) Handles cmdBDsync.Click

        Dim BDbuf(4) As Byte

        Try
            fraCC700.ForeColor = Color.Blue
            BDbuf(0) = 132
            BDbuf(1) = 58
            BDbuf(2) = &H49S        'I
            BDbuf(3) = &H4ES        'N
            BDbuf(4) = &H49S        'I
            send_socket(BDbuf, 1, False)

        Catch ex As Exception
            fraCC700.ForeColor = Color.Red
        End Try

    End Sub
    Private Sub cmdGetIOtest_Click(sender As System.Object, e As System.EventArgs) Handles cmdGetIOtest.Click
        Call cmdIPaddyread_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The frame is 8 bytes: 134, 58, the four characters of "6102", 58, then a flag byte.
    ''' </summary>
    Private Sub cmdSetIOtest_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetIOtest.Click

        Dim str062IT As String = "6102"
        Dim IOstat(7) As Byte

        Try
            fraIOtest.ForeColor = Color.Blue
            fraIOtest.Text = "I/O Implicit connection test"

            IOstat(0) = 134     '&H86
            IOstat(1) = 58
            IOstat(2) = CByte(Asc(Mid$(str062IT, 1, 1)))
            IOstat(3) = CByte(Asc(Mid$(str062IT, 2, 1)))
            IOstat(4) = CByte(Asc(Mid$(str062IT, 3, 1)))
            IOstat(5) = CByte(Asc(Mid$(str062IT, 4, 1)))
            IOstat(6) = 58
            IOstat(7) = 0

            ' Bit 0 is set for any cboIOtest entry other than the first, and bit 1 likewise for
            ' cboNoImpWR. For example, both non-first gives 3.
            If cboIOtest.SelectedIndex = 0 Then
                IOstat(7) = 0
            Else
                IOstat(7) = 1
            End If
            If cboNoImpWR.SelectedIndex = 0 Then
                IOstat(7) = IOstat(7) Or 0
            Else
                IOstat(7) = IOstat(7) Or 2
            End If

            send_socket(IOstat, 1, False)

        Catch ex As Exception
            fraIOtest.ForeColor = Color.Red
        End Try

    End Sub
    Private Sub mnuTFTPserver_Click(sender As System.Object, e As System.EventArgs) Handles mnuTFTPserver.Click

        l_LocEPxfer = l_LocalEP
        frmTFTP.Show()
        System.Windows.Forms.Application.DoEvents()
        If frmTFTP.Tag = "ERROR" Then frmTFTP.Close()

    End Sub

    Private Sub mnuUpgrade_Click(sender As System.Object, e As System.EventArgs) Handles mnuUpgrade.Click

        Dim int2Read As Integer
        Dim int2Write As Integer
        Dim strReply As String = ""
        Dim strServAddy0 As String
        Dim strServAddy1 As String
        Dim strServAddy2 As String
        Dim strServAddy3 As String
        Dim strKinKEY As String = "2956102"
        Dim strTWR_KEY As String = "3653925"
        Dim strK64_KEY As String = "3653900"
        Dim arrUnlock(10) As Byte
        Dim strUnlockCode As String = ""

        Try
            'This routine will only allow the drive to be upgraded if the unlock sequence is successful.
            ' The image server IP is checked before enering unlock code. Then the input string must match
            ' the selected key before the unlock string is sent to the drive.

            'First make sure 'Congig' tab is selected!
            If tabMain.SelectedIndex <> TABCFG_IDX Then
                MsgBox("'Config' tab must be selected.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            'Select key based on application version:
            Call cmdReadAppVer_Click(sender, e)
            ' The key is chosen from whatever txtAppVer holds 350 ms after the read request.
            msDelay(350)
            If blnKinetis = False Or txtAppVer.Text = "0.1.0.0" Then
                strUnlockCode = strKinKEY
            Else
                If Microsoft.VisualBasic.Left(txtAppVer.Text, 3) = "0.2" Or Microsoft.VisualBasic.Left(txtAppVer.Text, 3) = "2.4" Then
                    strUnlockCode = strK64_KEY
                Else
                    strUnlockCode = strTWR_KEY
                End If
            End If

            'Verify selected key matches FTP server IP before entering code!
            If strUnlockCode <> strK64_KEY Then
                'Read images serever address!
                Call cmdLocalIP_Click(sender, e)
                msDelay(350)

                strServAddy0 = txtTFaddy0.Text
                strServAddy1 = txtTFaddy1.Text
                strServAddy2 = txtTFaddy2.Text
                strServAddy3 = txtTFaddy3.Text
                ' The boxes are set to "-" before reading, so a read that fills nothing fails the
                ' match below instead of comparing against stale text.
                txtTFaddy0.Text = "-"
                txtTFaddy1.Text = "-"
                txtTFaddy2.Text = "-"
                txtTFaddy3.Text = "-"
                Call cmdTFaddyread_Click(sender, e)
                ' A red frame after the server address read means the read failed, so the upgrade
                ' stops before any unlock.
                If fraTftpd.ForeColor = Color.Red Then
                    MsgBox("Connection error!", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
                msDelay(350)

                'strServAddy0, strServAddy1, strServAddy2, and strServAddy3 hold the local address; the text boxes now hold the TFTP server address read from flash!
                If strServAddy0 <> txtTFaddy0.Text Or strServAddy1 <> txtTFaddy1.Text Or strServAddy2 <> txtTFaddy2.Text Or strServAddy3 <> txtTFaddy3.Text Then
                    ' Only Yes continues. No and Cancel both abort.
                    strReply = MsgBox("Server IP saved in flash doesn't match local IP of this machine! " & vbCrLf & vbCrLf & " Are you sure you want to continue?" _
                                , MsgBoxStyle.YesNoCancel, "IP Mismatch!")
                    If strReply <> vbYes Then Exit Sub
                End If

                'Read file name already reserved in flash:
                txtTfFileName.Text = " 0 "
                Call cmdTfFileNMread_Click(sender, e)
                msDelay(350)
                ' The suffix check is case-sensitive, so a name ending ".s19" is rejected.
                If Microsoft.VisualBasic.Right$(txtTfFileName.Text, 4) <> ".S19" Then
                    MsgBox("*.S19 file image name not read from flash!" & vbCrLf & vbCrLf & _
                           "    Please set correct image name.", MsgBoxStyle.Critical, "Image File Name Error")
                    Exit Sub
                End If

                'If the reserved file name is correct then the user clicks ok:
                strReply = MsgBox("The file image name reserved in flash is: '" & txtTfFileName.Text _
                            & "'" & vbCrLf & vbCrLf & "Is this the name of the upgrade file desired?" & vbCrLf _
                            & vbCrLf & "If not click 'No' and set & write image file name.", MsgBoxStyle.YesNoCancel, "Verify correct file name")
                If strReply <> vbYes Then Exit Sub

                strReply = InputBox("Enter unlock code: " & strUnlockCode & " to enter upgrade mode: ", _
                "CAUTION: Entering upgrade mode is not reversible!")
                ' The typed code must match exactly. Cancel returns an empty string, which never
                ' matches.
                If strReply <> strUnlockCode Then
                    MsgBox("'" & strReply & "' is not the correct unlock code", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If

                ' l_LocEPxfer is assigned before frmTFTP is shown. Its Tag is checked only after
                ' DoEvents has let pending messages run.
                l_LocEPxfer = l_LocalEP
                frmTFTP.Show()
                System.Windows.Forms.Application.DoEvents()
                If frmTFTP.Tag = "ERROR" Then frmTFTP.Close() : Exit Sub    'This sets up the TFTP server on the drives's IP port.

                'For Kinetis and administration functions the first file transfer is the upgrade preset necessary to allow file download to the drive:
                arrUnlock(0) = &H7DS
                arrUnlock(1) = &H75S
                arrUnlock(2) = &H67S
                arrUnlock(3) = &H20S
                ' Bytes 4 to 10 take seven characters, one per key character. All three keys are
                ' seven characters long.
                arrUnlock(4) = CByte(Asc(Mid$(strUnlockCode, 1, 1)))
                arrUnlock(5) = CByte(Asc(Mid$(strUnlockCode, 2, 1)))
                arrUnlock(6) = CByte(Asc(Mid$(strUnlockCode, 3, 1)))
                arrUnlock(7) = CByte(Asc(Mid$(strUnlockCode, 4, 1)))
                arrUnlock(8) = CByte(Asc(Mid$(strUnlockCode, 5, 1)))
                arrUnlock(9) = CByte(Asc(Mid$(strUnlockCode, 6, 1)))
                arrUnlock(10) = CByte(Asc(Mid$(strUnlockCode, 7, 1)))

                frmTFTP.sslblConnInfo.Text = txtConnectBox.Text
                send_socket(arrUnlock, 1, False) 'Send the upgrade unlock string: 'ug ' followed by the unlock code

                int2Read = CInt(MsgBox("Select Ethernet firmware upgrade file?", _
                                       MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Firmware file"))
                If int2Read = vbYes Then
                    frmTFTP.cmdBrowse_Click(sender, e)
                    System.Windows.Forms.Application.DoEvents()
                End If

                'This flag is used to detect if the screen object to download the Ethernet firmware has already been used!
                strStringHoldingREG1 = ""
                strStringHoldingREG1 = frmTFTP.txtMessage.Text

                ' blnRemRST is cleared after the first reset. A later pass through here falls to
                ' the power-cycle message instead of resetting again.
                If blnRemRST = True Then
                    int2Read = CInt(MsgBox("Start upgrade now?" _
                        , MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Reset Drive"))
                    If int2Read = vbYes Then
                        Call ResetFirmware()
                        frmTFTP.txtMessage.Text = "Drive is resetting to start firmware download. Please wait." & vbCrLf
                        blnRemRST = False   'The drive is reset as part of the ethernet application firmware download routine. If the TFTP screen is closed then when re-entering the'
                        'Ethernet screen again to send a firmware file again, if this flag returns True and the drive is reset again after entering password to send the firnware
                        'I/O task is disabled and PingCommand task is not contacted - this would result in a fault!
                        'Notice that after the drive has been reset a Powercycle only is needed to initialize the non-volatile data write and to start the firmware download.
                    Else
                        frmTFTP.txtMessage.Text = "A power cycle to the drive, allowing supply to drain completely, while TFTP form is open will start upgrade." & vbCrLf
                    End If
                Else
                    frmTFTP.txtMessage.Text = "Please cycle power to drive allowing supply to drain completely to start upgrade." & vbCrLf
                End If

                'Disconnect if connected now that the I/O task is already disabled:
                If cmdConnect.Text = "Disconnect" Then cmdConnect_Click(sender, e) : Exit Sub

            Else
                strReply = InputBox("Enter unlock code: " & strUnlockCode & " to enable Ethernet application firmware download to flash. ", _
                "File transfer enable.")
                If strReply <> strUnlockCode Then
                    MsgBox("'" & strReply & "' is not the correct unlock code", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If

                ' Both upper- and lower-case extensions are listed so either form appears in the
                ' dialog.
                ofdOpenApp.Filter = "Ethernet Firmware Application Files(*.s28;*.srec;*.S28;*.SREC)|*.s28;*.srec;*.S28;*.SREC"
                ofdOpenApp.InitialDirectory = CurDir()
                If ofdOpenApp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    strDownloadFile = ofdOpenApp.FileName

                    'This is the unlock string for file transfer acceptance by the drive. It actually puts the drive in admin mode which can be used for other features too.
                    ' This string, when set to the drive, must be followed by a Powercycle supply of the drive.
                    ' This procedure doesn't release until the new firmware is completed, until CRC verification check is completed!
                    arrUnlock(0) = &H7DS
                    arrUnlock(1) = &H75S
                    arrUnlock(2) = &H67S
                    arrUnlock(3) = &H20S
                    arrUnlock(4) = CByte(Asc(Mid$(strUnlockCode, 1, 1)))
                    arrUnlock(5) = CByte(Asc(Mid$(strUnlockCode, 2, 1)))
                    arrUnlock(6) = CByte(Asc(Mid$(strUnlockCode, 3, 1)))
                    arrUnlock(7) = CByte(Asc(Mid$(strUnlockCode, 4, 1)))
                    arrUnlock(8) = CByte(Asc(Mid$(strUnlockCode, 5, 1)))
                    arrUnlock(9) = CByte(Asc(Mid$(strUnlockCode, 6, 1)))
                    arrUnlock(10) = CByte(Asc(Mid$(strUnlockCode, 7, 1)))
                    send_socket(arrUnlock, 1, False)

                    'Send tasks into upgrade state:
                    msDelay(1)

                    int2Write = DownloadENETFirmware()

                    frmMsg.Close()

                    'Disconnect if connected now that the I/O task is already disabled:
                    If cmdConnect.Text = "Disconnect" Then cmdConnect_Click(sender, e) : Exit Sub

                End If

            End If 'End of checking action accordant to Ethernet or system upgrade batches!

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub cmdSelectNIC_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectNIC.Click
        Dim locEP As IPEndPoint
        Dim temp() As Byte
        Dim temp4 As Byte
        Dim temp3 As Byte
        Dim temp2 As Byte
        Dim temp1 As Byte

        Try

            ' With no adapter selected, SelectedIndex is -1 and this throws before l_LocalEP
            ' changes.
            locEP = New IPEndPoint(addys(cboNICs.SelectedIndex), 0)
            ReDim temp(3)                                                   'arrary for IP adresss.
            temp = addys(cboNICs.SelectedIndex).GetAddressBytes            'Read the bytes fo the selected NIC.
            ' l_LocalEP is what the TFTP menu and upgrade copy into l_LocEPxfer. A new selection
            ' takes effect the next time either is used.
            l_LocalEP = locEP                                                   'Load in global endpoint IP from NIC.
            fraNIC.Text = "Adapter (NIC): " & l_LocalEP.ToString & " " & strNICnam(cboNICs.SelectedIndex)       'Displays connected edapter.
            lblNICdesc.Text = strNICdesc(cboNICs.SelectedIndex)

            'Apply the subnet mask to assign the broadcast destination IP for TFTP file transfers:
            temp1 = temp(0) Or Not (ucNicMask(cboNICs.SelectedIndex, 0))
            temp2 = temp(1) Or Not (ucNicMask(cboNICs.SelectedIndex, 1))
            temp3 = temp(2) Or Not (ucNicMask(cboNICs.SelectedIndex, 2))
            temp4 = temp(3) Or Not (ucNicMask(cboNICs.SelectedIndex, 3))

            txtBroadcastAddy.Text = temp1.ToString & "." & temp2.ToString & "." & temp3.ToString & "." & temp4.ToString
            ToolTip1.SetToolTip(txtBroadcastAddy, "Mask: " & strSubnets(cboNICs.SelectedIndex))

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
End Class
