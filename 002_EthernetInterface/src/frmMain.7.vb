Imports System.Text
Imports System.Threading
Imports Ethernet_Interface.XMODEM
Imports System.Net
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Networking Functions"


    Private Function DownloadENETFirmware() As Integer
        '*****************************************************************************************
        'Procedure: This function initiates the procedure for firmware upgrade
        '           via the Ethernet interface.  First, it reads an s_record file
        '           as specified in strDownloadFile and assembles each character
        '           string in the file into a continuous text string for
        '           out-loading via the Ethernet interface.  It also computes
        '           the checksum of the s_record file.
        '
        'Revisions:
        '   12/12/2006-updated removed communication wait-delay (7.6)
        '   01/24/2011-added timer as export condition to avoid hang on download failure
        '   11/17/2011-added SRecord type assignments to support files between 64k and 16MB, and
        '               multi-record lines.
        '*****************************************************************************************
        Dim l_asci_record As String

        Dim l_record_type As UShort 'Status indicator of SRecord Types.  "0" indicates firmware Version, "1"
        'indicates a program record, and "9" is an End of File record.
        Dim dblNumOfBytes As Long

        Dim strTempSRec As UInt32

        ' "n" means no error. Any other value is the error text shown after the loop.
        Dim strErrMsg As String = "n"

        Dim i As Integer
        Dim TimeElapsed As Double = 0 'Timer initiator
        Dim TimeNow As Double = 0     'Timer initiator
        Dim CheckedCounter As Long
        Dim l_file_counter As Short
        Dim l_hex_char As String
        Dim blnSRecConnected As Boolean = False

        Dim strTempOut As String = ""
        Dim ByteReply() As Byte
        Dim intReply As Integer
        Dim intReturn As Integer = -1
        Dim intChecksum As Integer = 0
        Dim l_read_address_hex As String = ""
        Dim blnEmptyLine As Boolean = False
        Dim l_bytes_downloaded As Long
        Dim ByteBuffer(0) As Byte
        Dim TempStr As String = "Null"
        Dim l_line_length As UShort
        Dim l_read_length As UShort
        Dim l_last_read_address As UInt32

        ReDim ByteReply(1)
        Dim l_line_checksum As UShort
        Dim SendData() As Byte
        Dim l_hex_address As UShort
        Dim l_address As UShort
        Dim l_records_sent As UInt32 = 0
        Dim lngLastWriteAddress As UInt32 = &H0
        ' Limit on accumulated data text: 384 hex characters, which is 192 data bytes per packet.
        Dim MaxDataSize As Integer = 3 * &H80           'Maximum number of data characters accumulated per line.

        Dim strLineOfAddresses As String = ""
        Dim strPadding As String = "DA"
        Dim blnLinePresent As Boolean = False

        Try


            l_LocEPxfer = l_LocalEP

            frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!"
            frmTFTP.lblWarning.Text = ""
            Application.DoEvents()


            l_file_counter = FreeFile()

            l_bytes_downloaded = 0
            l_last_read_address = 0

            ' Opened in Binary mode so LOF gives the file size in bytes for the progress estimate.
            FileOpen(l_file_counter, strDownloadFile, OpenMode.Binary)

            dblNumOfBytes = LOF(l_file_counter)

            lngNumOfBytes = 0

            blnUpgInProg = True
            frmTFTP.Show()

            Do Until EOF(l_file_counter)
                l_bytes_downloaded += 1
                Application.DoEvents()
                CheckedCounter += 1

                l_asci_record = LineInput(l_file_counter)       'Read string of text, which is length until the carriage return/line feed.

                'Increment knowledge of bytes into file.  Add two to account for carriage return/line feed.
                lngNumOfBytes = lngNumOfBytes + Len(l_asci_record) + 2

                ' The +2 assumes CR/LF line endings, so the estimate can pass the file size.
                ' Clamping keeps the progress value between 0 and 100.
                If lngNumOfBytes > dblNumOfBytes Then lngNumOfBytes = dblNumOfBytes
                If lngNumOfBytes < 0 Then lngNumOfBytes = 0

                ' Percentage of the file read so far, for example 5000 of 20000 bytes gives 25.
                frmTFTP.sspbFlood.Value = 100 * (lngNumOfBytes / dblNumOfBytes)
                frmTFTP.sspbFlood.ToolTipText = Format(100 * (lngNumOfBytes / dblNumOfBytes), "0.0") & "% Complete"
                frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!" & vbNewLine & vbNewLine & Format(100 * (lngNumOfBytes / dblNumOfBytes), "0.0").ToString & "% Complete" & vbNewLine
                ' Any line that does not start with S or s, or is under 8 characters, ends the
                ' download with an error. This includes a blank line.
                If (Strings.Left(l_asci_record, 1) <> "S" And Strings.Left(l_asci_record, 1) <> "s") Or Len(l_asci_record) < 8 Then
                    'Each line of data that is an SREC record begins with S.
                    strErrMsg = "File is not SRec type!"
                    Exit Do
                Else
                    l_record_type = CStr(Mid(l_asci_record, 2, 1))  'Read record type.
                    ' l_hex_address is the number of address bytes: 2 for S0/S1/S9, 3 for S2/S8, 4
                    ' for S3/S7.
                    Select Case l_record_type
                        Case 0                                      'Header record.
                            l_hex_address = 2
                        Case 1, 9                                      'End of Sfile record or Program record.
                            l_hex_address = 2
                        Case 2, 8                                    'Also program record.  Contains extended addressing info.
                            l_hex_address = 3
                        Case 3, 7                                      'Programming record.
                            l_hex_address = 4
                        Case 5
                            'Do nothing.
                        Case Else                                   'Not a valid S-Record.
                            strErrMsg = "File is not a valid SRec type!"
                            Exit Do
                    End Select


                    ' Address field of 2, 3 or 4 bytes starts at character 5. Data then starts at
                    ' character 2*l_hex_address+5, for example character 9 for S1.
                    strTempSRec = CType(CType("&H" & Mid(l_asci_record, 5, l_hex_address * 2), Decimal), UInt32)  'Address begins after type and line length bytes.

                    'Record line length
                    l_line_length = CType(CType("&H" & Mid(l_asci_record, 3, 2), Decimal), UShort)

                    'Length to be read is recorded line length minus line ending checksum byte, and minus Hex_address bytes.
                    l_read_length = l_line_length - (l_hex_address + 1)

                    'A record that does not continue from the last read address begins a new line.
                    If Not (l_last_read_address = strTempSRec) And Not (strTempSRec = 0) Then
                        ' A record whose address does not continue from where the last one ended
                        ' forces the buffered data to be flushed. Address 0 is exempt.
                        blnLinePresent = True
                    End If


                    ' Expected address of the next contiguous record. For example, a record at
                    ' &H1000 with 16 data bytes gives &H1010.
                    l_last_read_address = strTempSRec + l_read_length    'Record last read address for finding a multi-record line.


                    If Not blnEmptyLine Then
                        ' Position of the checksum pair: the type and count take 4 characters,
                        ' then 2 per counted byte. For example, a count of &H13 gives 41, so the
                        ' sum covers characters 3 to 40.
                        intReply = ((CType(l_line_length, Integer) + 2) * 2) - 1
                        l_line_checksum = CType(CType("&H" & Mid(l_asci_record, intReply, 2), Decimal), UShort)
                        intChecksum = 0
                        For i = 3 To intReply - 1 Step 2
                            intChecksum += CType("&H" & Mid(l_asci_record, i, 2), Decimal)
                            Application.DoEvents()
                        Next i
                        intChecksum = intChecksum And &HFF
                        intChecksum = Not intChecksum
                        l_hex_char = Hex(intChecksum And &HFF)
                        If l_line_checksum <> CType("&H" & l_hex_char, Decimal) Then
                            strErrMsg = "Line checksum error at line: " & l_bytes_downloaded.ToString & ". 0x" & l_hex_char & " vs. " & Hex(l_line_checksum)
                            Exit Do
                        End If
                    End If


                    'If the line contains valid data, process the record accordingly.
                    If l_record_type = 0 Then

                        ' Right 18 then Left 16 drops the two-character line checksum and compares
                        ' the 16 characters before it. A match with either of the first two
                        ' strings is accepted at once. Otherwise only the third is accepted, and
                        ' anything else ends the download.
                        If Not (Strings.Left(Strings.Right(l_asci_record, 18), 16) = "4B36342E73726563" Or Strings.Left(Strings.Right(l_asci_record, 38), 36) = "4B36345F333262494F706E696F2E73726563") Then   'Check for incompatible demo files.

                            If Strings.Left(Strings.Right(l_asci_record, 18), 16) = "4B36352E73726563" Then  'Continue for K65 files.
                            Else
                                'Fail for non supported hardware.
                                strErrMsg = "Incompatible upgrade file for this device.."
                                Exit Do
                            End If

                        End If

                        ' The header record is forwarded unchanged behind the "UG" prefix.
                        strTempOut = "UG" & l_asci_record
                        SendData = System.Text.Encoding.UTF8.GetBytes(strTempOut)

                        ' Array.Resize keeps existing elements, so the &HB5 lead byte set before
                        ' the resize survives. The text is then copied in behind it.
                        ByteReply(0) = &HB5
                        Array.Resize(ByteReply, 1 + SendData.Length)
                        SendData.CopyTo(ByteReply, 1)

                        intReply = send_socket(ByteReply, 1, True)
                        ' Setting this makes the loop wait for an acknowledgment before reading
                        ' the next line.
                        blnSRecConnected = True

                        ' send_socket returning 0 is treated as a failed send.
                        If intReply = 0 Then
                            strErrMsg = "Communication Error."
                            Exit Do
                        End If
                    End If

                    '*=========================== Program record, and Multi-Record handling. ===============================*
                    If l_record_type = 1 Or l_record_type = 2 Or l_record_type = 3 Then
                        'Do we have room for this record?
                        If Len(strLineOfAddresses) + (l_read_length * 2) <= MaxDataSize And Not blnLinePresent Then
                            'Accumulate if we have a readable byte length that has an address <= MaxDataSize, and isn't processing a multi-record.
                            strLineOfAddresses = strLineOfAddresses & Mid(l_asci_record, ((2 * l_hex_address) + 5), l_read_length * 2)  'Data begins after Address
                        Else
                            ' Two hex characters per data byte, so 384 characters count as 192
                            ' bytes.
                            l_records_sent = CType(Len(strLineOfAddresses) / 2, UInt32)

                            'Address of Record.
                            l_read_address_hex = ConvertAddress(lngLastWriteAddress, l_hex_address)

                            ' The next packet's address follows on from the bytes just sent, so
                            ' contiguous packets stay contiguous on the device.
                            lngLastWriteAddress = lngLastWriteAddress + l_records_sent
                            ' ConvertAddress returning "FFFFFFFF" is treated as an addressing
                            ' failure.
                            If l_read_address_hex = "FFFFFFFF" Then
                                strErrMsg = "Addressing error."
                                Exit Do
                            End If

                            ' The packet is "DA", then the address hex, then the data hex, and the
                            ' checksum pair is appended below. The summation starts at character
                            ' 3, so the two-character prefix is never counted.
                            strLineOfAddresses = strPadding & l_read_address_hex & strLineOfAddresses
                            intReply = Len(strLineOfAddresses) - 3
                            intChecksum = 0

                            For i = 3 To intReply - 1 Step 2
                                intChecksum += CType("&H" & Mid(strLineOfAddresses, i, 2), Decimal)
                                Application.DoEvents()
                            Next i

                            intChecksum = intChecksum And &HFF
                            ' Not is applied to the whole Integer, so a masked sum of &H5A becomes
                            ' -91. That full negative value is added to the file checksum, while
                            ' only its low byte, "A5", is appended to the packet.
                            intChecksum = Not intChecksum

                            lngFileCkSum = lngFileCkSum + intChecksum

                            ' Padding keeps the checksum at two digits, for example &H5 becomes
                            ' "05".
                            l_hex_char = Strings.Right("00" & Hex(intChecksum And &HFF), 2)
                            strLineOfAddresses = strLineOfAddresses & l_hex_char
                            strTempOut = "UG" & strLineOfAddresses

                            SendData = System.Text.Encoding.UTF8.GetBytes(strTempOut)
                            ByteReply(0) = &HB5
                            Array.Resize(ByteReply, 1 + SendData.Length)
                            SendData.CopyTo(ByteReply, 1)

                            intReply = send_socket(ByteReply, 1, True)

                            blnSRecConnected = True 'We've made communcation with the target.
                            If intReply = 0 Then
                                strErrMsg = "Communication Error."
                                Exit Do
                            End If


                            If blnLinePresent Then
                                ' After a flush caused by a gap, the next packet starts at the new
                                ' record's address. The record that caused the gap then starts the
                                ' new buffer.
                                lngLastWriteAddress = strTempSRec
                                blnLinePresent = False
                            End If

                            'Start a new line with the data of this record.
                            strLineOfAddresses = Mid(l_asci_record, ((2 * l_hex_address) + 5), l_read_length * 2)
                        End If
                    End If
                    '*====================== END - Program record, and Multi-Record handling. =============================*

                    '*========== File End handling. ============*
                    If l_record_type = 7 Or l_record_type = 8 Or l_record_type = 9 Then
                        ' Flush the data buffer
                        If strLineOfAddresses <> "" Then
                            l_records_sent = CType(Len(strLineOfAddresses) / 2, UInt32)


                            l_read_address_hex = ConvertAddress(lngLastWriteAddress, l_hex_address)
                            lngLastWriteAddress = lngLastWriteAddress + l_records_sent
                            ' In the final flush, "00" from ConvertAddress is treated as a
                            ' failure.
                            If l_read_address_hex = "00" Then
                                strErrMsg = "Communication Error."
                                Exit Do
                            End If


                            strLineOfAddresses = strPadding & l_read_address_hex & strLineOfAddresses

                            intReply = Len(strLineOfAddresses) - 3
                            intChecksum = 0

                            For i = 3 To intReply - 1 Step 2
                                intChecksum += CType("&H" & Mid(strLineOfAddresses, i, 2), Decimal)
                                Application.DoEvents()
                            Next i

                            intChecksum = intChecksum And &HFF
                            intChecksum = Not intChecksum

                            lngFileCkSum = lngFileCkSum + intChecksum

                            l_hex_char = Strings.Right("00" & Hex(intChecksum And &HFF), 2)
                            strLineOfAddresses = strLineOfAddresses & l_hex_char
                            strTempOut = "UG" & strLineOfAddresses

                            SendData = System.Text.Encoding.UTF8.GetBytes(strTempOut)
                            ByteReply(0) = &HB5
                            Array.Resize(ByteReply, 1 + SendData.Length)
                            SendData.CopyTo(ByteReply, 1)

                            intReply = send_socket(ByteReply, 1, True)
                            blnSRecConnected = True            'We've made communcation with the target.
                            If intReply = 0 Then
                                strErrMsg = "Communication Error."
                                Exit Do
                            End If

                        End If
                        'Finish Updates
                        lngFileCkSum = Not lngFileCkSum
                        ' Not followed by adding one negates the running total, and its low 16
                        ' bits go out as four hex digits after the end record. For example, a
                        ' total of -91 becomes 91 and is sent as "005B".
                        lngFileCkSum = lngFileCkSum + 1L
                        l_hex_char = Strings.Right("0000" & Hex(lngFileCkSum And &HFFFFL), 4)   'Generate Checksum
                        ' Reset so a later end record starts a fresh file checksum.
                        lngFileCkSum = 0
                        strTempOut = "UG" & l_asci_record & l_hex_char
                        SendData = System.Text.Encoding.UTF8.GetBytes(strTempOut)
                        ByteReply(0) = &HB5
                        Array.Resize(ByteReply, 1 + SendData.Length)
                        SendData.CopyTo(ByteReply, 1)
                        intReply = send_socket(ByteReply, 1, True)
                        ' No acknowledgment is awaited after the end record.
                        blnSRecConnected = False
                        If intReply = 0 Then
                            strErrMsg = "Communication Error."
                            Exit Do
                        End If

                    End If
                    '*============= END - File End handling. ==============*
                End If

                '*===== Receive Acknowledge from target. ======*
                If blnSRecConnected Then
                    ' Cleared first so a line that sends nothing does not wait again.
                    blnSRecConnected = False
                    TimeNow = DateAndTime.Timer
                    ' DoEvents keeps the form responsive while blnUpgACK is polled. The flag is
                    ' only set outside this method.
                    While blnUpgACK = False
                        Application.DoEvents()
                        TimeElapsed = DateAndTime.Timer - TimeNow
                        'Timer avoids a download "hang" if no acknowledgment arrives.
                        If TimeElapsed > 3.0R Then
                            MsgBox("Acknowledgment timed out. Please disconnect, cycle power and try again. ", MsgBoxStyle.Critical, "Timeout")
                            Exit While
                        End If
                    End While

                    If blnUpgACK = False Then
                        strErrMsg = "ACK Error."
                        Exit Do
                    End If
                    ' Reset so every packet waits for its own acknowledgment.
                    blnUpgACK = False
                End If
                '*====== END - Receive Acknowledge from target. ======*
            Loop

            ReDim ByteBuffer(1)

            ' Every Exit Do above has first replaced "n" with an error message.
            If Not strErrMsg = "n" Then
                intReturn = -1
                MsgBox(strErrMsg, MsgBoxStyle.Critical, "Error")
                frmTFTP.txtMessage.Text = "Transfer NOT complete.  Click 'Close' to hide server form." & vbNewLine & _
                    vbNewLine & vbNewLine & Format(100 * (lngNumOfBytes / dblNumOfBytes), "0.0").ToString & "% Complete" & vbNewLine & _
                    "Error: " & strErrMsg & vbNewLine
            Else
                intReturn = 0
                frmTFTP.txtMessage.Text = "Transfer complete.  Click 'Close' to hide server form." & vbNewLine & _
                      vbNewLine & vbNewLine & Format(100 * (lngNumOfBytes / dblNumOfBytes), "0.0").ToString & " % Complete" & vbNewLine
                frmTFTP.sspbFlood.Value = 100

                frmTFTP.sspbFlood.ToolTipText = "100% Complete"

            End If

            FileClose(l_file_counter)

            'Allow time for user to read diagnostic.
            msDelay(250)
        Catch ex As Exception

            If l_file_counter <> 0 Then FileClose(l_file_counter)
            MsgBox(ex.ToString)

        End Try


        'End the upgrade in progress indicator.
        blnUpgInProg = False


        'Return the result.
        Return intReturn

    End Function


#End Region
End Class
