' Decodes each reply that arrives on the csSock socket and shows it on whichever tab of the main
' form is selected. A packet that passes the early exits is timestamped, counted and hex-logged to
' the traffic window. It is then routed by tabMain.SelectedIndex: a generic header dump, a running
' text window, hardware parsing, or a record dispatch keyed mostly on the first byte for the
' configuration, EtherNet/IP and Profinet tabs. Those records fill text and combo boxes, colour
' frames black on acknowledgement and mostly red otherwise, and set shared flags such as
' blnKinetis, blnIsK64, blnUpgACK and the crypto state. On the test and Modbus tabs the bytes are
' also copied into ucRespData for ReceiveMODBUS. An exception, such as reading past the end of a
' short packet, is reported in a message box instead of leaving the event.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' ucTmpBytes holds one received packet, and most branches index it directly from byte 0. Its
    ''' meaning depends on both the tab selected when it arrives and its first byte, so the same
    ''' bytes can be shown quite differently depending on where the user is.
    ''' </summary>
    Private Sub ProcReceive(ByVal ucTmpBytes() As Byte) Handles csSock.Receive

        ' While blnUGinProc is True the packet is dropped before any counter, log or display is
        ' touched.
        If blnUGinProc = True Then Exit Sub

        Dim objRissSender As Object
        Dim evtRissArgs As System.EventArgs
        Dim ctlLoop As System.Windows.Forms.Control 'for dynamic naming from tags
        Dim strTmp As String = ""
        Dim iShift As Integer = 0
        Dim iTmp As Short = 0
        Const cNegOne As Short = -1
        ' idx starts at -1 and is later reused for the return codes of DH_send_pub_key and
        ' DH_Shared_Sec in the crypto records.
        Dim idx As Integer = cNegOne
        Dim dblSRCtmp As Double = 0
        Dim dblDFTtmp As Double = 0
        Try
            ' Dropping here needs both the checkbox and blnFACTORY to be True; with either one
            ' False the packet is processed normally.
            If chkDontProc.Checked = True And blnFACTORY = True Then Exit Sub

            Dim iRvcLen As Integer
            Dim x As UShort
            Dim j As UShort
            ' The arrival time is taken before any display work, so the debug time shown later
            ' does not include the text updates below. Microsoft.VisualBasic.Timer returns seconds
            ' since midnight as a Double.
            dblEndTime = Microsoft.VisualBasic.Timer()
            iRvcLen = ucTmpBytes.Length

            ' During an upgrade the packet counter and hex log are skipped, so lblRxCnt stops
            ' advancing while blnUpgInProg is True.
            If blnUpgInProg = False Then
                lngRcvPktCnt = lngRcvPktCnt + 1
                frmTraffic.lblRxCnt.Text = lngRcvPktCnt.ToString
                ' Each log entry starts with the running count; the fifth packet, for example,
                ' begins with 5)- .
                frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & lngRcvPktCnt.ToString & ")- "
                For x = 0 To iRvcLen - 1
                    ' Every byte is written as two hex digits and a colon. PadLeft turns Hex(10) =
                    ' A into 0A, so the bytes 10 and 255 log as 0A:FF:.
                    frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & Hex(ucTmpBytes(x)).PadLeft(2, "0") & ":"
                Next x
                frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & vbNewLine & vbNewLine
            End If

            ' ucRcvBufCpy is pointed at the same array as ucTmpBytes, since array assignment
            ' copies the reference, which keeps the last packet reachable after this handler
            ' returns.
            ucRcvBufCpy = ucTmpBytes

            ' Any tab other than the five listed gets the generic header view; each of the five
            ' has its own branch below. The header fields are read at fixed offsets 0 to 7, so a
            ' packet shorter than 8 bytes raises IndexOutOfRangeException and ends in the Catch.
            If tabMain.SelectedIndex <> TABSEM_IDX And tabMain.SelectedIndex <> TABCFG_IDX And tabMain.SelectedIndex <> TABEIP_IDX And tabMain.SelectedIndex <> TABPNIO_IDX And tabMain.SelectedIndex <> TABHARDW_IDX Then
                txtRcvFnc.Text = "0x" & Hex(ucTmpBytes(7))

                ' Each half of a two-byte field is printed with Hex and no padding, so the bytes
                ' 0x00 and 0x05 show as 0x05.
                txtRcvData.Text = "TransID:0x" & Hex(ucTmpBytes(0)) & Hex(ucTmpBytes(1))
                txtRcvData.Text = txtRcvData.Text & "; Protocol:0x" & Hex(ucTmpBytes(2)) & Hex(ucTmpBytes(3))
                txtRcvData.Text = txtRcvData.Text & "; Length:0x" & Hex(ucTmpBytes(4)) & Hex(ucTmpBytes(5))
                txtRcvData.Text = txtRcvData.Text & "; Unit_ID:0x" & Hex(ucTmpBytes(6))
                txtRcvData.Text = txtRcvData.Text & "; Function_Code:0x" & Hex(ucTmpBytes(7))
                ' Data bytes are numbered from byte 8, so Data(n) is byte n + 7. Each label is
                ' added only if the packet is long enough to hold that byte.
                If iRvcLen > 8 Then txtRcvData.Text = txtRcvData.Text & "; Data(01):0x" & Hex(ucTmpBytes(8))
                If iRvcLen > 9 Then txtRcvData.Text = txtRcvData.Text & "; Data(02):0x" & Hex(ucTmpBytes(9))
                If iRvcLen > 10 Then txtRcvData.Text = txtRcvData.Text & "; Data(03):0x" & Hex(ucTmpBytes(10))
                If iRvcLen > 11 Then txtRcvData.Text = txtRcvData.Text & "; Data(04):0x" & Hex(ucTmpBytes(11))
                If iRvcLen > 12 Then txtRcvData.Text = txtRcvData.Text & "; Data(05):0x" & Hex(ucTmpBytes(12))
                If iRvcLen > 13 Then txtRcvData.Text = txtRcvData.Text & "; Data(06):0x" & Hex(ucTmpBytes(13))
                If iRvcLen > 14 Then txtRcvData.Text = txtRcvData.Text & "; Data(07):0x" & Hex(ucTmpBytes(14))
                If iRvcLen > 15 Then txtRcvData.Text = txtRcvData.Text & "; Data(08):0x" & Hex(ucTmpBytes(15))
                If iRvcLen > 16 Then txtRcvData.Text = txtRcvData.Text & "; Data(09):0x" & Hex(ucTmpBytes(16))
                ' Bytes from index 17 keep the same numbering, so byte 17 is Data(10). The loop
                ' stops at the first index past the packet end, or at byte 253, shown as
                ' Data(246).
                For x = 17 To 253
                    If iRvcLen > x Then
                        txtRcvData.Text = txtRcvData.Text & "; Data(" & (x - 7).ToString & "):0x" & Hex(ucTmpBytes(x))
                    Else
                        Exit For
                    End If
                Next

                ' The difference between dblEndTime and dblBeginTime is shown in seconds.
                ' lblMaxTime keeps the largest value seen, compared numerically through Val rather
                ' than as text.
                lblDebugTime.Text = (dblEndTime - dblBeginTime).ToString
                If Val(lblDebugTime.Text) > Val(lblMaxTime.Text) Then
                    lblMaxTime.Text = lblDebugTime.Text
                End If
                ' A function code of 0x80 or more has the high bit set, which Modbus uses for
                ' exception responses. With chkERpause on, DoEvents then lets pending window
                ' messages run before the handler continues.
                If chkERpause.Checked = True Then
                    If ucTmpBytes(7) >= &H80 Then Application.DoEvents()
                End If
            ElseIf tabMain.SelectedIndex = TABSEM_IDX Then
                ' On the text window tab each byte becomes one character. The loop bound is
                ' iRvcLen, but it leaves when the index equals the length, so the byte past the
                ' end is never read.
                For x = 0 To iRvcLen
                    If iRvcLen > x Then
                        ' Line feeds (10) are dropped, and while a remap is in progress nothing is
                        ' added to the window.
                        If ucTmpBytes(x) <> 10 And Not blnReMapInProc Then
                            ' A carriage return ends the line, as Windows' rich text box shows it.
                            rtxtComWin.Text = rtxtComWin.Text & IIf(ucTmpBytes(x) = 13, vbLf, Chr(ucTmpBytes(x)))
                        End If
                        ' Placing the caret at the end after each character keeps the box scrolled
                        ' to the newest text.
                        rtxtComWin.SelectionStart = rtxtComWin.Text.Length
                        ' Once the text reaches 32500 characters the window is emptied and starts
                        ' again, which keeps the control from growing without bound.
                        If rtxtComWin.TextLength >= 32500 Then rtxtComWin.Text = ""
                        ' During a remap, bytes other than 10 and 13 build up in strReMapStr
                        ' instead of the window.
                        If blnReMapInProc = True And ucTmpBytes(x) <> 10 And ucTmpBytes(x) <> 13 Then
                            strReMapStr = strReMapStr & Chr(ucTmpBytes(x))
                        End If
                    Else
                        Exit For
                    End If
                Next x
            ElseIf tabMain.SelectedIndex = TABHARDW_IDX Then
                ' blnHWerChk picks one of two parsers. False appends the text that Parse_hw_get
                ' builds to rtxtStat; True hands the packet to Parse_hw_set, and nothing is
                ' appended here.
                If blnHWerChk = False Then
                    ' A carriage return ends the line, as Windows' rich text box shows it.
                    rtxtStat.Text = rtxtStat.Text & Replace(Parse_hw_get(ucTmpBytes, iRvcLen), vbCr, vbLf)
                End If
                If blnHWerChk = True Then
                    Parse_hw_set(ucTmpBytes, iRvcLen)
                End If
            ElseIf tabMain.SelectedIndex = TABCFG_IDX Then
                ' On the configuration tab the first byte names the record, and each ElseIf below
                ' handles one record type; unmatched first bytes are ignored. Record 64 has two
                ' layouts: with bytes 1 to 3 equal to 86, 69, 82 it is the version reply,
                ' otherwise bytes 1 to 6 are the MAC address.
                If ucTmpBytes(0) = 64 Then
                    If ucTmpBytes(1) = 86 And ucTmpBytes(2) = 69 And ucTmpBytes(3) = 82 Then
                        ' The frames are reset to the layout that shows the Tftpd options. The
                        ' version checks further down hide and move them again for the 0.2, 2.4,
                        ' 0.3 and 2.5 prefixes.
                        fraTftpd.Visible = True
                        fraTftpdFile.Visible = True
                        fraIPaddy.Size = New System.Drawing.Size(288, 307)
                        fraIPaddy.Location = New Point(17, 82)
                        fraMAC.Location = New Point(17, 5)
                        lblStackErr.Text = ""
                        txtSNreq.Text = "S/N:"
                        txtSNreq.Visible = False
                        ' Bytes 4 to 10 form a seven-character version text. Every version test
                        ' below compares the start or end of this text, so changing these offsets
                        ' changes all of them.
                        txtAppVer.Text = Chr(ucTmpBytes(4)) & Chr(ucTmpBytes(5)) & Chr(ucTmpBytes(6)) & Chr(ucTmpBytes(7)) & Chr(ucTmpBytes(8)) & Chr(ucTmpBytes(9)) & Chr(ucTmpBytes(10))
                        fraEthVER.ForeColor = Color.Black
                        ' The crypto capability flag is reset on every version reply. It is set
                        ' only when byte 11 equals the character code of a lowercase c, and
                        ' mnuCryptoDisable follows it further down.
                        g_IsCryptoCapable = 0
                        If iRvcLen > 11 Then
                            If ucTmpBytes(11) = Convert.ToInt32("c"c) Then g_IsCryptoCapable = 1
                            If iRvcLen > 12 Then
                                txtSNreq.Visible = True
                                Try
                                    ' Bytes from index 12 up to a carriage return (13) are
                                    ' appended after S/N:, and each such byte sets the string
                                    ' register labels. A byte of 7 ends the scan and switches
                                    ' registers 70 and 71 to the four-byte U32 labels. For
                                    ' example, bytes 12 to 14 of 49, 50, 7 leave S/N:12 and
                                    ' blnIsBlockENETfirm True. If byte 12 is already 13, the
                                    ' labels keep their previous state. The empty Catch discards
                                    ' any error from this scan, so the version handling below
                                    ' still runs.
                                    For x = 1 To (iRvcLen - 12)
                                        If ucTmpBytes(x + 11) = Convert.ToInt32(Chr(13)) Then Exit For
                                        If ucTmpBytes(x + 11) = Convert.ToInt32(Chr(7)) Then
                                            blnIsBlockENETfirm = True
                                            Reg70.Text = "Register 70 (U32)"
                                            Reg71.Text = "Register 71 (U32)"
                                            ToolTip1.SetToolTip(Reg70, "Long - 4 byte, starting @address n+73.")
                                            ToolTip1.SetToolTip(lblI32, "Long - 4 byte, starting @address n+73.")
                                            ToolTip1.SetToolTip(Reg71, "Long - 4 byte, starting @address n+89.")
                                            ToolTip1.SetToolTip(lblI33, "Long - 4 byte, starting @address n+89.")
                                            Exit For
                                        End If
                                        blnIsBlockENETfirm = False
                                        Reg70.Text = "Register 70 (Str)"
                                        Reg71.Text = "Register 71 (Str)"
                                        ToolTip1.SetToolTip(Reg70, "String - 16 byte, starting @address n+73.")
                                        ToolTip1.SetToolTip(lblI32, "String - 16 byte, starting @address n+73.")
                                        ToolTip1.SetToolTip(Reg71, "String - 16 byte, starting @address n+89.")
                                        ToolTip1.SetToolTip(lblI33, "String - 16 byte, starting @address n+89.")
                                        txtSNreq.Text = txtSNreq.Text & Chr(ucTmpBytes(x + 11))
                                    Next x
                                Catch
                                End Try
                            End If
                        End If
                        ' btnRstDrive is disabled for version texts starting with 9.0 or 1. and
                        ' enabled for every other version.
                        If Strings.Left(txtAppVer.Text, 3) <> "9.0" And Strings.Left(txtAppVer.Text, 2) <> "1." Then btnRstDrive.Enabled = True Else btnRstDrive.Enabled = False
                        ' The current application choice is kept across the list rebuild. An index
                        ' above 2 becomes 0, and lists with only two entries also turn an index
                        ' above 1 into 0. For example, index 2 (Profinet IO) with a 0.3 version
                        ' resets to 0, because that list has no third entry.
                        iTmp = cboApp.SelectedIndex
                        If iTmp > 2 Then iTmp = 0
                        cboApp.Items.Clear()
                        ' Prefixes 0.1, 2.3, 0.2, 2.4, 0.3 and 2.5 get the MODBUS/TCP and
                        ' EtherNet/IP entries, plus Profinet IO except for 0.3 and 2.5, and set
                        ' blnKinetis. 3.0 or 0.0.3 offers only Profinet IO, and every other
                        ' version offers the first two entries.
                        If Strings.Left(txtAppVer.Text, 3) = "0.1" Or Strings.Left(txtAppVer.Text, 3) = "2.3" Or Strings.Left(txtAppVer.Text, 3) = "0.2" Or Strings.Left(txtAppVer.Text, 3) = "2.4" Or Strings.Left(txtAppVer.Text, 3) = "0.3" Or Strings.Left(txtAppVer.Text, 3) = "2.5" Then
                            cboApp.Items.Add("MODBUS/TCP")
                            cboApp.Items.Add("EtherNet/IP")
                            If Strings.Left(txtAppVer.Text, 3) = "0.3" Or Strings.Left(txtAppVer.Text, 3) = "2.5" Then
                                If iTmp > 1 Then iTmp = 0
                            Else
                                cboApp.Items.Add("Profinet IO")
                            End If
                            cboApp.SelectedIndex = iTmp
                            blnKinetis = True
                            ' ReadStackError is called only for this version group, after
                            ' blnKinetis has been set.
                            ReadStackError()
                            ' Val reads the last three characters as a number. A text ending in
                            ' 0.4 shows the write option, because 0.4 >= 0.3, while one ending in
                            ' 0.2 leaves its visibility unchanged.
                            If Val(Strings.Right(txtAppVer.Text, 3)) >= 0.3 Then
                                cboNoImpWR.Visible = True
                                lblImpWR.Visible = True
                            End If
                            blnIsK64 = False
                            ' This group hides the Tftpd frames, moves the IP and MAC frames into
                            ' the freed space, hides frmTFTP's help button, and sets blnIsK64 and
                            ' g_ucAppVersent = 1. blnIsK64 is cleared just before, so the other
                            ' versions in the outer group end with it False.
                            If Strings.Left(txtAppVer.Text, 3) = "0.2" Or Strings.Left(txtAppVer.Text, 3) = "2.4" Or Strings.Left(txtAppVer.Text, 3) = "0.3" Or Strings.Left(txtAppVer.Text, 3) = "2.5" Then
                                fraTftpd.Visible = False
                                fraTftpdFile.Visible = False
                                fraIPaddy.Location = New Point(190, 82)
                                fraMAC.Location = New Point(190, 5)
                                frmTFTP.cmdHelp.Visible = False
                                cboNoImpWR.Visible = True
                                lblImpWR.Visible = True
                                blnIsK64 = True
                                g_ucAppVersent = 1
                            End If
                        ElseIf Strings.Left(txtAppVer.Text, 3) = "3.0" Or Strings.Left(txtAppVer.Text, 5) = "0.0.3" Then
                            cboApp.Items.Add("Profinet IO")
                            cboApp.SelectedIndex = 0
                            blnKinetis = False
                        Else
                            If iTmp > 1 Then iTmp = 0
                            cboApp.Items.Add("MODBUS/TCP")
                            cboApp.Items.Add("EtherNet/IP")
                            cboApp.SelectedIndex = iTmp
                            blnKinetis = False
                        End If
                        ' The crypto menu item is enabled only when byte 11 of this same reply
                        ' marked crypto capability.
                        If g_IsCryptoCapable = 1 Then mnuCryptoDisable.Enabled = True Else mnuCryptoDisable.Enabled = False
                    Else
                        ' MAC bytes 1 to 6 fill the boxes from txtMACaddy5 down to txtMACaddy0, so
                        ' byte 1 lands in the box numbered 5. With Option Strict Off each Byte is
                        ' converted to its decimal text, so 171 shows as 171, not AB.
                        txtMACaddy5.Text = ucTmpBytes(1)
                        txtMACaddy4.Text = ucTmpBytes(2)
                        txtMACaddy3.Text = ucTmpBytes(3)
                        txtMACaddy2.Text = ucTmpBytes(4)
                        txtMACaddy1.Text = ucTmpBytes(5)
                        txtMACaddy0.Text = ucTmpBytes(6)
                        fraMAC.ForeColor = Color.Black
                    End If
                ElseIf ucTmpBytes(0) = 36 Then
                    ' On success, with bytes 1 and 2 equal to 79 and 75, the frame turns black and
                    ' shows the first three bytes as characters. Any other pair turns it red and
                    ' shows five bytes, so a failing reply needs at least five bytes. The 33, 96
                    ' and 126 acknowledgements below follow the same pattern.
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraMAC.ForeColor = Color.Black
                        fraMAC.Text = "MAC Address: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    Else
                        fraMAC.ForeColor = Color.Red
                        fraMAC.Text = "MAC Address: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                ElseIf ucTmpBytes(0) = 37 Then
                    ' Record 37 is the network settings read. It first restores defaults: the
                    ' Profinet name controls are hidden, the alternate port is editable, and the
                    ' application list is set to index 0 and locked. The optional sections below
                    ' may then change these.
                    txtPNIOdn.Visible = False
                    lblPNIOdn.Visible = False
                    cmdProfiDn.Visible = False
                    cmdPNIO_dn_help.Visible = False
                    txtSEMaltPort.Enabled = True
                    lblSEMport.Enabled = True
                    cmdAltSEMportWR.Enabled = True
                    txtIPaddy3.Text = ucTmpBytes(1).ToString
                    txtIPaddy2.Text = ucTmpBytes(2).ToString
                    txtIPaddy1.Text = ucTmpBytes(3).ToString
                    txtIPaddy0.Text = ucTmpBytes(4).ToString
                    cboApp.SelectedIndex = 0
                    fraApp.Enabled = False
                    lblEIPwarning.Enabled = True
                    ' The record grows in sections, and each is read only when the length allows.
                    ' Over 14 bytes adds the subnet mask (bytes 6 to 9) and port, over 15 the
                    ' gateway (16 to 19), over 20 the application bytes, over 22 the test options
                    ' and over 24 the Profinet section. A packet of exactly 15 bytes therefore
                    ' shows N/A for the gateway.
                    If iRvcLen > 14 Then
                        txtSubMsk3.Text = ucTmpBytes(6).ToString
                        txtSubMsk2.Text = ucTmpBytes(7).ToString
                        txtSubMsk1.Text = ucTmpBytes(8).ToString
                        txtSubMsk0.Text = ucTmpBytes(9).ToString
                        ' The alternate port is big-endian in bytes 13 and 14. For example, 0x01
                        ' and 0xF6 give 1 * 256 + 246 = 502. These bytes are read when the length
                        ' is over 14.
                        txtSEMaltPort.Text = (ucTmpBytes(13) * 256 + ucTmpBytes(14)).ToString
                        If iRvcLen > 15 Then
                            txtGateWY3.Text = ucTmpBytes(16).ToString
                            txtGateWY2.Text = ucTmpBytes(17).ToString
                            txtGateWY1.Text = ucTmpBytes(18).ToString
                            txtGateWY0.Text = ucTmpBytes(19).ToString
                            If iRvcLen > 20 Then
                                ' Byte 20 equal to 128 marks the application section, and byte 21
                                ' holds its flags; two low bits equal to 2 select EtherNet/IP. For
                                ' example, byte 21 = 6 gives 6 And 3 = 2, so index 1 is chosen
                                ' here, and its bit of value 4 is tested again further down.
                                If ucTmpBytes(20) = 128 Then
                                    fraApp.Visible = True
                                    fraApp.Enabled = True
                                    cboApp.SelectedIndex = 0
                                    If (ucTmpBytes(21) And 3) = 2 Then
                                        cboApp.SelectedIndex = 1
                                        fraApp.ForeColor = Color.Black
                                        lblEIPwarning.Enabled = False
                                    End If
                                End If
                                If iRvcLen > 22 Then
                                    ' Byte 22 equal to 134 marks the test options. Bit 0 of byte
                                    ' 23 sets cboIOtest and bit 1 sets cboNoImpWR. With Option
                                    ' Strict Off a non-zero And result counts as True, so byte 23
                                    ' = 3 turns both on.
                                    If ucTmpBytes(22) = 134 Then
                                        If ucTmpBytes(23) And 1 Then
                                            cboIOtest.SelectedIndex = 1
                                        Else
                                            cboIOtest.SelectedIndex = 0
                                        End If
                                        If ucTmpBytes(23) And 2 Then
                                            cboNoImpWR.SelectedIndex = 1
                                        Else
                                            cboNoImpWR.SelectedIndex = 0
                                        End If
                                        fraIOtest.ForeColor = Color.Black

                                    End If
                                End If
                                If iRvcLen > 24 Then
                                    ' The bit of value 4 in byte 21 means Profinet. Because this
                                    ' test comes after the EtherNet/IP one, byte 21 = 6 ends at
                                    ' index 2 when the list holds three entries. With only two
                                    ' entries the combo is disabled instead and the earlier choice
                                    ' stays shown. The alternate port controls are locked and the
                                    ' device name controls are shown.
                                    If ucTmpBytes(21) And 4 Then
                                        If Strings.Left(txtAppVer.Text, 3) = "3.0" Then fraApp.Visible = False Else fraApp.Visible = True
                                        If cboApp.Items.Count > 2 Then
                                            cboApp.SelectedIndex = 2
                                        Else
                                            cboApp.Enabled = False
                                        End If
                                        fraApp.ForeColor = Color.Black
                                        txtSEMaltPort.Enabled = False
                                        lblSEMport.Enabled = False
                                        cmdAltSEMportWR.Enabled = False
                                        txtPNIOdn.Visible = True
                                        lblPNIOdn.Visible = True
                                        cmdProfiDn.Visible = True
                                        cmdPNIO_dn_help.Visible = True
                                        Dim c(32) As Char
                                        ' The device name is 32 characters taken from bytes 25 to
                                        ' 56, so the packet needs at least 57 bytes; a shorter one
                                        ' shows the reset prompt instead.
                                        If ucTmpBytes.Length >= 57 Then
                                            For j = 0 To 31
                                                c(j) = Chr(ucTmpBytes(j + 25))
                                            Next j
                                            txtPNIOdn.Text = New String(c)
                                        Else
                                            txtPNIOdn.Text = "Please reset drive."
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            txtGateWY3.Text = "N/A"
                            txtGateWY2.Text = "N/A"
                            txtGateWY1.Text = "N/A"
                            txtGateWY0.Text = "N/A"
                        End If
                        fraIPaddy.ForeColor = Color.Black
                        txtSEMaltPort.ForeColor = Color.Black
                    End If
                ElseIf ucTmpBytes(0) = 123 Then
                    ' Record 123 carries only the subnet mask, in bytes 1 to 4, using the same box
                    ' order as record 37.
                    txtSubMsk3.Text = ucTmpBytes(1).ToString
                    txtSubMsk2.Text = ucTmpBytes(2).ToString
                    txtSubMsk1.Text = ucTmpBytes(3).ToString
                    txtSubMsk0.Text = ucTmpBytes(4).ToString
                    fraIPaddy.ForeColor = Color.Black
                ElseIf ucTmpBytes(0) = 33 Then
                    ' Record 33 acknowledges the IP settings write. The third byte may be 75 or
                    ' 107, and either counts as success, which also restores the colours of the
                    ' port and application frames.
                    If ucTmpBytes(1) = 79 And (ucTmpBytes(2) = 75 Or ucTmpBytes(2) = 107) Then
                        fraIPaddy.ForeColor = Color.Black
                        txtSEMaltPort.ForeColor = Color.Black
                        fraApp.ForeColor = Color.Black
                        fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    Else
                        fraIPaddy.ForeColor = Color.Red
                        fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                ElseIf ucTmpBytes(0) = 6 Then
                    ' Record 6 is a discovery reply. Every byte after the first is shown, while
                    ' strTmp also skips byte 1 and so starts at byte 2.
                    For x = 1 To iRvcLen - 1
                        'load display
                        txtBroadcast.Text = txtBroadcast.Text & Chr(ucTmpBytes(x))
                        'LOAD IP to pass back in combobox
                        If x > 1 Then strTmp = strTmp & Chr(ucTmpBytes(x))
                    Next x
                    txtBroadcast.Text = txtBroadcast.Text & vbNewLine
                    txtBroadcast.Text = txtBroadcast.Text & "**************************************" & vbNewLine
                    ' The text before the first colon is offered in cboIPAddy. InStr is 1-based,
                    ' so for abc:xyz it returns 4 and Left keeps 3 characters, abc. An entry is
                    ' added only while the list has fewer than 99 items and FindStringExact finds
                    ' no identical one, so repeated replies from one unit add it once. Text with
                    ' no colon is shown but not added.
                    iShift = InStr(strTmp, ":")
                    If iShift > 0 Then
                        strTmp = Strings.Left(strTmp, iShift - 1)
                        If cboIPAddy.Items.Count < 99 Then
                            iShift = cboIPAddy.FindStringExact(strTmp)
                            If iShift = -1 Then cboIPAddy.Items.Add(strTmp)
                        End If
                    End If
                ElseIf ucTmpBytes(0) = 96 Then
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraTftpd.ForeColor = Color.Black
                        fraTftpd.Text = "Tftpd Server IP: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    Else
                        fraTftpd.ForeColor = Color.Red
                        fraTftpd.Text = "Tftpd Server IP: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                ElseIf ucTmpBytes(0) = 125 Then

                    ' Record 125 returns the Tftpd server address in bytes 1 to 4, most
                    ' significant first, in the same layout as the IP address.
                    txtTFaddy3.Text = ucTmpBytes(1)
                    txtTFaddy2.Text = ucTmpBytes(2)
                    txtTFaddy1.Text = ucTmpBytes(3)
                    txtTFaddy0.Text = ucTmpBytes(4)
                    fraTftpd.ForeColor = Color.Black
                ElseIf ucTmpBytes(0) = 124 Then
                    ' Record 124 carries the upgrade file name from byte 1 to the end. The box is
                    ' cleared first, so the name replaces the old one instead of being appended to
                    ' it.
                    txtTfFileName.Text = ""
                    For x = 1 To iRvcLen - 1
                        'load display
                        txtTfFileName.Text = txtTfFileName.Text & Chr(ucTmpBytes(x)).ToString
                    Next x
                    fraTftpdFile.ForeColor = Color.Black
                    txtTfFileName.ForeColor = Color.Black
                ElseIf ucTmpBytes(0) = 126 Then
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraTftpdFile.ForeColor = Color.Black
                        txtTfFileName.ForeColor = Color.Black
                        fraTftpdFile.Text = "Ethernet Upgrade File Name: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    Else
                        fraTftpdFile.ForeColor = Color.Red
                        fraTftpdFile.Text = "Ethernet Upgrade File Name: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                ElseIf ucTmpBytes(0) = 35 Then
                    ' Record 35 reports entry into Ethernet firmware upgrade mode. When frmTFTP is
                    ' open the result goes to its message box, otherwise to message boxes. On
                    ' failure, byte 4 = 96 selects the unlock code message. On success in the
                    ' open-form path, byte 4 = 49 also sets blnRemRST.
                    If My.Application.OpenForms.Cast(Of Form).Contains(frmTFTP) Then
                        If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                            frmTFTP.txtMessage.Text = "Successfully entered Ethernet firmware upgrade mode."
                            If ucTmpBytes(4) = 49 Then blnRemRST = True
                        ElseIf ucTmpBytes(4) = 96 Then
                            frmTFTP.txtMessage.Text = "Incorrect unlock code error!" & vbNewLine & "Error entering Ethernet firmware upgrade mode!"
                        Else
                            frmTFTP.txtMessage.Text = "Error entering Ethernet firmware upgrade mode!"
                        End If
                    Else
                        If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                            MsgBox("Successfully entered Ethernet firmware upgrade mode.", , Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)))
                            MsgBox("Cycle power to upgrade Ethernet firmware via Tftpd server.", MsgBoxStyle.Information, "OK to cycle power now")
                        ElseIf ucTmpBytes(4) = 96 Then
                            MsgBox("Incorrect unlock code error!", MsgBoxStyle.Critical, "Verify version/file name")
                            MsgBox("Error entering Ethernet firmware upgrade mode.", MsgBoxStyle.Critical, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4)))
                        Else
                            MsgBox("Error entering Ethernet firmware upgrade mode.", MsgBoxStyle.Critical, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4)))
                        End If
                    End If
                ElseIf ucTmpBytes(0) = 132 Then
                    ' Record 132 reports the gateway COM port baud sync, and byte 4 picks the
                    ' rate. Because 56 is shared by two rates, byte 3 decides between them: 51
                    ' gives 38400 and anything else gives 4800. An unlisted byte 4 appends bytes 3
                    ' and 4 as characters. The lblGateway tooltip keeps the first five bytes.
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraCC700.ForeColor = Color.Black
                        fraCC700.Text = "MD-CC700 gateway COM port Baud sync:"
                        Select Case ucTmpBytes(4)
                            Case 49
                                fraCC700.Text = fraCC700.Text & " 115200"
                            Case 56
                                If ucTmpBytes(3) = 51 Then '38400
                                    fraCC700.Text = fraCC700.Text & " 38400"
                                Else
                                    fraCC700.Text = fraCC700.Text & " 4800"
                                End If
                            Case 57 ' "9"
                                fraCC700.Text = fraCC700.Text & " 19200"
                            Case 54
                                fraCC700.Text = fraCC700.Text & " 9600"
                            Case Else
                                fraCC700.Text = fraCC700.Text & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End Select
                        ToolTip1.SetToolTip(lblGateway, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4)))
                    Else
                        fraCC700.ForeColor = Color.Red
                        fraCC700.Text = "MD-CC700 gateway COM port Baud sync: " & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3))
                    End If

                ElseIf ucTmpBytes(0) = 136 Then
                    ' Record 136 has two forms. When bytes 1 to 3 are 83, 75, 69, byte 4 is a
                    ' stack error code: zero clears lblStackErr, 67 clears blnIsBlockMOTfirm and
                    ' warns of a mismatch, and 65 warns of a possible one. Any other non-zero code
                    ' only shows Err: with its decimal value, such as Err:12. ReadSPIstat follows
                    ' in every case of this form.
                    If ucTmpBytes(1) = 83 And ucTmpBytes(2) = 75 And ucTmpBytes(3) = 69 Then
                        If ucTmpBytes(4) <> 0 Then
                            lblStackErr.Text = "Err:" & ucTmpBytes(4)
                            If ucTmpBytes(4) = 67 Then
                                blnIsBlockMOTfirm = False
                                MsgBox("Ethernet and Motion firmware mismatch.", MsgBoxStyle.Critical, lblStackErr.Text)
                            ElseIf ucTmpBytes(4) = 65 Then
                                MsgBox("Possible Ethernet and Motion firmware mismatch.", MsgBoxStyle.Critical, lblStackErr.Text)
                            End If
                        Else
                            lblStackErr.Text = ""
                        End If
                        ReadSPIstat()
                    ElseIf ucTmpBytes(1) = 83 And ucTmpBytes(2) = 80 And ucTmpBytes(3) = 73 And ucTmpBytes(4) = 114 Then
                        If ucTmpBytes(5) = 49 Then
                            'enable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to on
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = False
                        ElseIf ucTmpBytes(5) = 48 Then
                            'disable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to off
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = True
                        Else
                        End If
                    Else
                    End If
                ElseIf ucTmpBytes(0) = 181 And ucTmpBytes(1) = 85 And ucTmpBytes(2) = 71 Then
                    ' Byte 3 = 6 sets blnUpgACK; any other value clears it and reports a NAK on
                    ' frmTFTP.
                    If ucTmpBytes(3) = 6 Then
                        blnUpgACK = True
                    Else
                        blnUpgACK = False
                        frmTFTP.lblWarning.Text = "NAK detected!"
                    End If
                ElseIf ucTmpBytes(0) = 146 And ucTmpBytes(1) = 58 Then
                    ' Every crypto reply unchecks mnuCryptoDisable before bytes 2 to 4 select the
                    ' sub-reply.
                    mnuCryptoDisable.Checked = False
                    If ucTmpBytes(2) = 79 And ucTmpBytes(3) = 79 And ucTmpBytes(4) = 66 Then
                        '"SET_PW_ACK"
                        ucCrypto_OOB = 1
                        ' ucCrypto_OOB = 1 sets up password setting: the confirm field and set
                        ' button are enabled and the AES send button is disabled. The prime and
                        ' key selections run before DH_send_pub_key. A return of -1 is treated as
                        ' success, and any other value shows the key exchange error.
                        frmCrypto.txtConfPW.Enabled = True
                        frmCrypto.pwLabel2.Enabled = True
                        frmCrypto.cmdSETpw.Visible = True
                        frmCrypto.cmdSendAES.Enabled = False
                        frmCrypto.DH_Primes_sel()
                        frmCrypto.DH_Keys_sel()
                        idx = DH_send_pub_key()
                        If idx = -1 Then
                            'do nothing
                        Else
                            MsgBox("Key exchange error!", MsgBoxStyle.Critical)
                        End If
                    ElseIf ucTmpBytes(2) = 67 And ucTmpBytes(3) = 82 And ucTmpBytes(4) = 89 Then
                        '"CRY_ACK"
                        ucCrypto_OOB = 2
                        ' Mode 2 is the reverse arrangement: the password controls are off and the
                        ' AES send button is on. The key exchange steps run in the same order as
                        ' in mode 1.
                        frmCrypto.txtConfPW.Enabled = False
                        frmCrypto.pwLabel2.Enabled = False
                        frmCrypto.cmdSETpw.Visible = False
                        frmCrypto.cmdSendAES.Enabled = True
                        frmCrypto.DH_Primes_sel()
                        frmCrypto.DH_Keys_sel()
                        idx = DH_send_pub_key()
                        If idx = -1 Then 'do nothing
                        Else
                            MsgBox("Key exchange error!", MsgBoxStyle.Critical)
                        End If
                    ElseIf ucTmpBytes(2) = 67 And ucTmpBytes(3) = 77 And ucTmpBytes(4) = 80 Then
                        '"CMP_ACK"
                        Try
                            ' If Close throws, the error is discarded and g_CryptoAuthIsGood keeps
                            ' its previous value, because the assignment comes after the Close.
                            frmCrypto.Close()
                            g_CryptoAuthIsGood = 1
                        Catch ex As Exception
                        End Try

                    ElseIf ucTmpBytes(2) = 78 And ucTmpBytes(3) = 65 And ucTmpBytes(4) = 75 Then
                        '"NAK"
                        MsgBox("Password is incorrect.", MsgBoxStyle.Critical)
                        ' A rejected password clears the authentication flag, while the serial
                        ' number mismatch below leaves it as it was.
                        g_CryptoAuthIsGood = 0
                    ElseIf ucTmpBytes(2) = 83 And ucTmpBytes(3) = 78 And ucTmpBytes(4) = 66 Then
                        '"SNB_ACK"
                        MsgBox("Serial number does not match.", MsgBoxStyle.Critical)
                    End If
                ElseIf ucTmpBytes(0) = 145 And ucTmpBytes(2) = 82 And ucTmpBytes(3) = 1 Then '"PRC1"
                    ' Record 145, with bytes 2 and 3 equal to 82 and 1, carries the unit's key
                    ' exchange values; byte 1 is not checked. Bytes 4 and 5 must match g_ucPbase
                    ' and g_ucPmodu, or the crypto form is closed and nothing is stored.
                    If ucTmpBytes(4) <> g_ucPbase Or ucTmpBytes(5) <> g_ucPmodu Then
                        MsgBox("Prime Number error 1", MsgBoxStyle.Critical, "Error")
                        frmCrypto.Close()
                    Else
                        ' Bytes 6 to 21, sixteen in all, are stored into g_aryDRVpubKy at indexes
                        ' 0 to 15 before DH_Shared_Sec runs. A return of 0 shows frmCrypto, and
                        ' any other value is shown in a message box.
                        For x = 6 To 21
                            g_aryDRVpubKy((x - 6)) = ucTmpBytes(x)
                        Next
                        idx = frmCrypto.DH_Shared_Sec() ' see if shared secrets match
                        If idx = 0 Then
                            frmCrypto.Show()
                        End If
                        If idx <> 0 Then
                            MsgBox("Debug .DH_Shared_sec. iRet = " & idx.ToString, MsgBoxStyle.Critical)
                        End If
                    End If
                Else
                End If

            ElseIf tabMain.SelectedIndex = TABEIP_IDX Then
                ' On the EtherNet/IP tab the records are tested with separate Ifs, so one packet
                ' may match more than one of them. In record 131, 58, the two characters of entry
                ' k are at bytes 3 + 4k and 4 + 4k. Instance 100 uses k from 0 to 7 and instance
                ' 112 continues from 8, so cboAOins112_0 reads bytes 35 and 36 and cboAOins112_8
                ' reads 67 and 68. Entries 3 and 4 of instance 100 and entry 7 of instance 112 are
                ' not loaded.
                If ucTmpBytes(0) = 131 And ucTmpBytes(1) = 58 Then
                    cboAOins100_0.Text = Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    cboAOins100_1.Text = Chr(ucTmpBytes(7)) & Chr(ucTmpBytes(8))
                    cboAOins100_2.Text = Chr(ucTmpBytes(11)) & Chr(ucTmpBytes(12))
                    cboAOins100_5.Text = Chr(ucTmpBytes(23)) & Chr(ucTmpBytes(24))
                    cboAOins100_6.Text = Chr(ucTmpBytes(27)) & Chr(ucTmpBytes(28))
                    cboAOins100_7.Text = Chr(ucTmpBytes(31)) & Chr(ucTmpBytes(32))
                    cboAOins112_0.Text = Chr(ucTmpBytes(35)) & Chr(ucTmpBytes(36))
                    cboAOins112_1.Text = Chr(ucTmpBytes(39)) & Chr(ucTmpBytes(40))
                    cboAOins112_2.Text = Chr(ucTmpBytes(43)) & Chr(ucTmpBytes(44))
                    cboAOins112_3.Text = Chr(ucTmpBytes(47)) & Chr(ucTmpBytes(48))
                    cboAOins112_4.Text = Chr(ucTmpBytes(51)) & Chr(ucTmpBytes(52))
                    cboAOins112_5.Text = Chr(ucTmpBytes(55)) & Chr(ucTmpBytes(56))
                    cboAOins112_6.Text = Chr(ucTmpBytes(59)) & Chr(ucTmpBytes(60))
                    cboAOins112_8.Text = Chr(ucTmpBytes(67)) & Chr(ucTmpBytes(68))
                    cboAOins112_9.Text = Chr(ucTmpBytes(71)) & Chr(ucTmpBytes(72))
                    cboAOins112_10.Text = Chr(ucTmpBytes(75)) & Chr(ucTmpBytes(76))
                    cboAOins112_11.Text = Chr(ucTmpBytes(79)) & Chr(ucTmpBytes(80))
                    cboAOins112_12.Text = Chr(ucTmpBytes(83)) & Chr(ucTmpBytes(84))
                    ' blnFreshConn is cleared once values have been read, and VerifyASObjVals runs
                    ' only after every combo has been filled.
                    blnFreshConn = False
                    fraIns100.ForeColor = Color.Black
                    fraIns112.ForeColor = Color.Black
                    VerifyASObjVals()
                End If
                ' The assembly object write result uses 79, 75 for success and 69, 82 for an
                ' error, which shows five bytes and turns both instance frames red.
                If ucTmpBytes(0) = 131 And ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                    fraIns100.ForeColor = Color.Black
                    fraIns112.ForeColor = Color.Black
                    fraAssyObj.Text = "Assembly Object (0x04) : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                ElseIf ucTmpBytes(0) = 131 And ucTmpBytes(1) = 69 And ucTmpBytes(2) = 82 Then
                    fraIns100.ForeColor = Color.Red
                    fraIns112.ForeColor = Color.Red
                    fraAssyObj.Text = "Assembly Object (0x04) : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                End If
                ' Record 37 uses the same byte 22 and 23 test option layout here as on the
                ' configuration tab. The frame turns black and the set button is enabled even when
                ' byte 22 is not 134. A record of 22 bytes or fewer resets the IO test and
                ' disables its set button. Byte 24 equal to 135 marks the timeout, and byte 25 is
                ' used directly as the combo index, so 3 selects the fourth entry.
                If ucTmpBytes(0) = 37 And iRvcLen > 22 Then
                    If ucTmpBytes(22) = 134 Then
                        If ucTmpBytes(23) And 1 Then
                            cboIOtest.SelectedIndex = 1
                        Else
                            cboIOtest.SelectedIndex = 0
                        End If
                        If ucTmpBytes(23) And 2 Then
                            cboNoImpWR.SelectedIndex = 1
                        Else
                            cboNoImpWR.SelectedIndex = 0
                        End If
                    End If
                    fraIOtest.ForeColor = Color.Black
                    cmdSetIOtest.Enabled = True
                    If iRvcLen > 24 Then ' TCP inactivity timeout value
                        If ucTmpBytes(24) = 135 Then
                            cboTCP_TMO.SelectedIndex = ucTmpBytes(25)
                            fraTCP_INAC_TMO.ForeColor = Color.Black
                        End If
                    End If
                ElseIf ucTmpBytes(0) = 37 And iRvcLen <= 22 Then
                    cboIOtest.SelectedIndex = 0
                    cmdSetIOtest.Enabled = False
                End If
                ' Record 33 acknowledges a write on this tab. A third byte of 75 confirms the IO
                ' test, 107 confirms the TCP timeout, and anything else turns both frames red. The
                ' set button is re-enabled in every case.
                If ucTmpBytes(0) = 33 Then
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraIOtest.ForeColor = Color.Black
                    ElseIf ucTmpBytes(1) = 79 And ucTmpBytes(2) = 107 Then
                        fraTCP_INAC_TMO.ForeColor = Color.Black
                    Else
                        fraIOtest.ForeColor = Color.Red
                        fraTCP_INAC_TMO.ForeColor = Color.Red
                    End If
                    cmdSetIOtest.Enabled = True
                End If
                ' Record 144, with 84, 71, 76, 114, reports the toggle option in byte 5. The value
                ' 1 selects the on entry and gives each instance 112 combo a tooltip with its bit,
                ' 1 shifted left by the number in its name, so entry 10 shows 0x0400. Other values
                ' select off and leave the tooltips as they were.
                If ucTmpBytes(0) = 144 Then
                    If ucTmpBytes(1) = 84 And ucTmpBytes(2) = 71 And ucTmpBytes(3) = 76 And ucTmpBytes(4) = 114 Then
                        If ucTmpBytes(5) = 1 Then
                            cboEIP_tggl.SelectedIndex = 1
                            fraEIPtggl.ForeColor = Color.Black
                            ToolTip1.SetToolTip(cboAOins112_0, "toggle value 0x0001")
                            ToolTip1.SetToolTip(cboAOins112_1, "toggle value 0x0002")
                            ToolTip1.SetToolTip(cboAOins112_2, "toggle value 0x0004")
                            ToolTip1.SetToolTip(cboAOins112_3, "toggle value 0x0008")
                            ToolTip1.SetToolTip(cboAOins112_4, "toggle value 0x0010")
                            ToolTip1.SetToolTip(cboAOins112_5, "toggle value 0x0020")
                            ToolTip1.SetToolTip(cboAOins112_6, "toggle value 0x0040")
                            ToolTip1.SetToolTip(cboAOins112_8, "toggle value 0x0100")
                            ToolTip1.SetToolTip(cboAOins112_9, "toggle value 0x0200")
                            ToolTip1.SetToolTip(cboAOins112_10, "toggle value 0x0400")
                            ToolTip1.SetToolTip(cboAOins112_11, "toggle value 0x0800")
                            ToolTip1.SetToolTip(cboAOins112_12, "toggle value 0x1000")
                        Else
                            cboEIP_tggl.SelectedIndex = 0
                            fraEIPtggl.ForeColor = Color.Black
                        End If
                    End If
                End If
            ElseIf tabMain.SelectedIndex = TABPNIO_IDX Then
                ' Record 131, 59 fills the Profinet IO labels. Only labels whose Tag starts with l
                ' take part, and the rest of the Tag is a number n. Output labels read bytes 2n +
                ' 68 and 2n + 69, so Tag l5 reads bytes 78 and 79. The eight lblO names listed are
                ' skipped.
                If ucTmpBytes(0) = 131 And ucTmpBytes(1) = 59 Then
                    For Each ctlLoop In tabIOouts.Controls
                        If TypeOf ctlLoop Is System.Windows.Forms.Label Then
                            If (InStr(Strings.Left(ctlLoop.Tag, 1), "l") > 0) And ctlLoop.Name <> "lblO27" And ctlLoop.Name <> "lblO29" And ctlLoop.Name <> "lblO30" And ctlLoop.Name <> "lblO31" And ctlLoop.Name <> "lblO34" And ctlLoop.Name <> "lblO35" And ctlLoop.Name <> "lblO36" And ctlLoop.Name <> "lblO37" Then
                                ctlLoop.Text = Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)) + (68 + CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1))))) & Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)) + (69 + CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)))))

                                ' With cboRISS at index 1, lblO11 shows a fixed text instead of
                                ' its bytes, and the null substitution is not applied to it.
                                If (cboRISS.SelectedIndex = 1) And (ctlLoop.Name = "lblO11") Then
                                    ctlLoop.Text = "Reg 1-10"
                                Else
                                    If ctlLoop.Text = "" Then ctlLoop.Text = "null"
                                End If
                                ctlLoop.ForeColor = Color.Black
                            End If
                        End If
                    Next ctlLoop
                    For Each ctlLoop In tabIOins.Controls
                        If TypeOf ctlLoop Is System.Windows.Forms.Label Then
                            If (InStr(Strings.Left(ctlLoop.Tag, 1), "l") > 0) Then
                                ' Input labels read bytes 2n - 76 and 2n - 75, since n - (76 - n)
                                ' = 2n - 76. Tag l40 reads bytes 4 and 5, and Tag l38 reads bytes
                                ' 0 and 1.
                                ctlLoop.Text = Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)) - (76 - CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1))))) & Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)) - (75 - CInt(Microsoft.VisualBasic.Right(ctlLoop.Tag, Microsoft.VisualBasic.Len(ctlLoop.Tag) - 1)))))
                                If ctlLoop.Text = "" Then ctlLoop.Text = "null"
                                ctlLoop.ForeColor = Color.Black
                            End If
                        End If
                    Next ctlLoop

                    ' The frame title changes to Rcv. only after both label loops have finished
                    ' without an exception.
                    fraPNIOdata.ForeColor = Color.Black
                    fraPNIOdata.Text = "IO Data : Rcv."
                End If
                ' Acknowledgements on this tab use the pair 111, 107 for success and 101, 114 for
                ' an error, and the error form shows five bytes.
                If ucTmpBytes(0) = 131 And ucTmpBytes(1) = 111 And ucTmpBytes(2) = 107 Then
                    fraPNIOdata.ForeColor = Color.Black
                    fraPNIOdata.Text = "IO Data : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                End If
                If ucTmpBytes(0) = 131 And ucTmpBytes(1) = 101 And ucTmpBytes(2) = 114 Then
                    fraPNIOdata.ForeColor = Color.Red
                    fraPNIOdata.Text = "IO Data : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                End If
                If ucTmpBytes(0) = 37 And iRvcLen > 22 Then
                    If ucTmpBytes(22) = 134 Then
                        ' Unlike on the EtherNet/IP tab, byte 23 must equal 1 exactly here, so a
                        ' value of 3 selects the off entry.
                        If ucTmpBytes(23) = 1 Then
                            cboPNIOtest.SelectedIndex = 1
                        Else
                            cboPNIOtest.SelectedIndex = 0
                        End If
                    End If
                    fraPNIOtest.ForeColor = Color.Black
                    cmdSetPNIOtest.Enabled = True
                ElseIf ucTmpBytes(0) = 37 And iRvcLen <= 22 Then
                    cboPNIOtest.SelectedIndex = 0
                    cmdSetPNIOtest.Enabled = False
                End If
                If ucTmpBytes(0) = 33 Then
                    ' Only 79, 75 counts as success here, so a third byte of 107, which the
                    ' configuration tab accepts, turns this frame red.
                    If ucTmpBytes(1) = 79 And ucTmpBytes(2) = 75 Then
                        fraPNIOtest.ForeColor = Color.Black
                    Else
                        fraPNIOtest.ForeColor = Color.Red
                    End If
                    cmdSetPNIOtest.Enabled = True
                End If
                ' Record 137, with 82, 73, 83, 114, reports the RISS option in byte 5. The value 1
                ' selects index 1 and anything else selects 0, and SetPNIO_RISS is called with the
                ' same value. objRissSender and evtRissArgs are never assigned, so Nothing is
                ' passed for both.
                If ucTmpBytes(0) = 137 Then
                    If ucTmpBytes(1) = 82 And ucTmpBytes(2) = 73 And ucTmpBytes(3) = 83 And ucTmpBytes(4) = 114 Then
                        If ucTmpBytes(5) = 1 Then
                            cboRISS.SelectedIndex = 1
                            fraRISSslot.ForeColor = Color.Black
                            SetPNIO_RISS(1, objRissSender, evtRissArgs)
                        Else
                            cboRISS.SelectedIndex = 0
                            fraRISSslot.ForeColor = Color.Black
                            SetPNIO_RISS(0, objRissSender, evtRissArgs)
                        End If
                    End If
                Else
                End If
            Else
                ' On all remaining tabs only the legacy mode form of record 136 is handled. Here
                ' any byte 5 other than 49 shows the menu checked, whereas the configuration tab
                ' ignores values other than 48 and 49.
                If (ucTmpBytes(0) = 136) Then
                    If ucTmpBytes(1) = 83 And ucTmpBytes(2) = 80 And ucTmpBytes(3) = 73 And ucTmpBytes(4) = 114 Then
                        If ucTmpBytes(5) = 49 Then
                            'enable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to on
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = False
                        Else
                            'disable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to off
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = True
                        End If
                    End If
                End If
                If (ucTmpBytes(0) = 136) Then
                    If ucTmpBytes(1) = 83 And ucTmpBytes(2) = 80 And ucTmpBytes(3) = 73 And ucTmpBytes(4) = 114 Then
                        If ucTmpBytes(5) = 49 Then
                            'enable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to on
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = False
                        Else
                            'disable EIP_PNIO hybrid mode toggle since in Legacy mode option was set to off
                            mnuEIPPNIOLegacyMode.Visible = True
                            mnuEIPPNIOLegacyMode.Checked = True
                        End If
                    End If
                End If
            End If

            ' On the test and Modbus tabs the packet is also copied into ucRespData, after the
            ' generic header view above has run. Array.Copy throws if ucRespData is shorter than
            ' the packet.
            If tabMain.SelectedIndex = TABTEST_IDX Or tabMain.SelectedIndex = TABMODBUS_IDX Then
                Array.Copy(ucTmpBytes, ucRespData, ucTmpBytes.Length)
                If tabMain.SelectedIndex = TABMODBUS_IDX Then
                    ' strCaller is cleared after ReceiveMODBUS, so a later reply does not pass the
                    ' same value again.
                    ReceiveMODBUS(strCaller)
                    strCaller = ""
                End If
                ' With chkClark on, a separate end time is recorded and iDbgWait is set to 1.
                If chkClark.Checked = True Then
                    dblClrkEndTime = Microsoft.VisualBasic.Timer()
                    iDbgWait = 1
                End If
            End If
        Catch ex As Exception
            ' The full exception text is shown and the event returns normally. Controls updated
            ' before the failure keep their new values.
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
