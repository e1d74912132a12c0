' Sends a firmware or program file from disk to the connected module over the socket connection,
' with progress shown on frmTFTP or frmMsg. The upgrade button asks for an unlock code, sends it,
' and then hands the chosen file to one of two senders. One parses S-records and repacks their
' data into addressed, checksummed "DA" blocks. The other sends the file in raw 384-byte chunks.
' Both senders prefix each packet with a 0xB5 byte and "UG", then wait up to 3 seconds on the
' shared blnUpgACK flag, which they clear after every packet. DownloadUSERpgm sends a text file
' line by line, each line ending in a carriage return.
Imports System.Net

Partial Public Class frmMain
    Inherits Form

#Region "Upgrade Ethernet Module Firmware"

    'Dev testing: unlock, then download the chosen file over the connection, in raw blocks where the version reply marks block firmware.
    Private Sub cmdRxUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRxUpgrade.Click
        ' InputBox returns an empty string on Cancel, so cancelling or entering nothing ends the
        ' upgrade before any file is chosen or anything is sent.
        Dim strReply As String = InputBox("Enter unlock code to enable Ethernet application firmware download to flash. ", "File transfer enable.")
        If strReply = "" Then Exit Sub
        ofdOpenUpgrade.InitialDirectory = CurDir()
        If ofdOpenUpgrade.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        strDownloadFile = ofdOpenUpgrade.FileName
        tabMain.SelectedIndex = TABCFG_IDX     'The acknowledgements are read on the 'Config' tab.
        ' The unlock command goes out as ASCII "}ug " plus the code; its send result is not
        ' checked, so a failed unlock only shows later as missing acknowledgements.
        send_socket(System.Text.Encoding.ASCII.GetBytes("}ug " & strReply), 1, False)
        msDelay(1)
        blnUpgACK = False                      'An acknowledgement an earlier download did not wait for must not count.
        ' The choice of sender depends on blnIsBlockENETfirm, taken from the module's earlier
        ' version reply. The download file path is passed through strDownloadFile, not as an
        ' argument.
        If blnIsBlockENETfirm Then DownloadENETFirmwareBlock() Else DownloadCompENETFirmware()
    End Sub

    'Download FWE file
    Private Function DownloadCompENETFirmware() As Integer
        '****************************************************
        ' This function downloads the contents of the Ethernet
        ' FW Eter file and sends it to ENET module via UDP
        '****************************************************
        Dim l_ClearData As String = "n"

        ' The result stays -1 unless the ProcessComplete path finds no error message; an exception
        ' also leaves it at -1.
        DownloadCompENETFirmware = -1
        Dim Index As Integer
        Dim tmpCs As Integer = 0
        Dim i As Integer
        Dim l_DecBuildAddr As UInt32 = 0
        Dim l_strDataLine As String
        Dim l_LineNumber As Long
        Dim l_strBlock As String = ""
        Dim l_strSendData As String = ""
        Dim l_bytArray(0) As Byte
        Dim l_bytBuffer(1) As Byte
        Dim l_bytDataCheckSum As Byte()
        Dim l_DataLineCheckSum As UInt16
        Dim l_LineLength As UInt16
        Dim l_ByteCount As UInt16
        Dim l_CheckSumStr As String
        ' The limit counts hex characters in l_strBlock, so a block carries at most 192 data bytes
        ' before it must be flushed.
        Dim l_BufferMax As Integer = 384
        Dim startTime As Double = 0.0
        Dim delta As Double = 0.0
        Dim l_UGRec As Boolean = False
        Dim l_Accumulate As Boolean = False
        ' l_Addr is the start address of the block being built. After each flush it is advanced by
        ' the flushed byte count, or jumps to a new line's address when a gap is found.
        Dim l_Addr As UInt32 = 0
        Dim l_strAddress As String = ""
        Dim l_WaitAck As Boolean = False
        Dim l_AddrDec As UInt32

        ' l_ClearData doubles as the error message; the sentinel "n" means no error occurred.
        Const l_UGcommand As String = "UG"
        Dim l_DataBlock As String = "DA"
        Dim fileNum As Short
        Try
            l_LocEPxfer = l_LocalEP

            frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!"
            Application.DoEvents()
            fileNum = FreeFile()
            Dim numOfLines As Long = 0
            Dim oldLineAddr As UInt32 = 0
            FileOpen(fileNum, strDownloadFile, OpenMode.Binary, , , )
            ' get the length of file in bytes
            Dim numBytes As Long = LOF(fileNum)
            lngNumOfBytes = 0
            blnUpgInProg = True

            frmTFTP.Show()
            Do While Not EOF(fileNum)
                numOfLines = numOfLines + 1
                Application.DoEvents()
                l_LineNumber = l_LineNumber + 1
                l_strDataLine = LineInput(fileNum)
                ' The byte count is estimated from line lengths plus a CR-LF each, then clamped to
                ' the file length so the progress bar cannot pass 100.
                lngNumOfBytes = lngNumOfBytes + Len(l_strDataLine) + 2 '+ 2 for <cr-lf>
                If lngNumOfBytes > numBytes Then
                    lngNumOfBytes = numBytes
                End If
                If lngNumOfBytes < 0 Then
                    lngNumOfBytes = 0
                End If
                frmTFTP.sspbFlood.Value = CInt((100 * (lngNumOfBytes / numBytes)))
                frmTFTP.sspbFlood.ToolTipText = Format(100 * (lngNumOfBytes / numBytes), "0.0") & "% Complete"
                frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!" & vbNewLine & _
                    vbNewLine & Format((100 * (lngNumOfBytes / numBytes)), "0.0").ToString & "% Complete" & vbNewLine
                ' If the first character in the data line is not an "S" then
                ' this in an invalid SREC file, clear the bytes read, break with message.
                If Strings.Left(l_strDataLine, 1) <> "S" And _
                    Strings.Left(l_strDataLine, 1) <> "s" Or _
                    Len(l_strDataLine) < 8 Then
                    l_ClearData = "File is not SRec type!"
                    GoTo ProcessComplete
                End If
                ' The type digit is converted implicitly; a non-digit throws, and the exception
                ' lands in the Catch block instead of at ProcessComplete.
                Dim SrecType As UInt16 = Mid(l_strDataLine, 2, 1)
                Dim AddrBytes As UInt16
                Select Case SrecType
                    Case 0
                        AddrBytes = 2
                    Case 1, 9
                        AddrBytes = 2
                    Case 2, 8
                        AddrBytes = 3
                    Case 3, 7
                        AddrBytes = 4
                    ' Type 5 sets no address width and matches no send case below, so its line is
                    ' only checksum-checked and never forwarded.
                    Case 5 '5 is nominally used for providing line count or number of lines of data in a file
                    Case Else
                        l_ClearData = "File is not a valid SRec type!"
                        GoTo ProcessComplete
                End Select
                ' The address field starts at character 5 and is two hex digits per address byte.
                ' The length field at characters 3-4 counts address, data and checksum bytes.
                l_AddrDec = CDec("&H" & Mid(l_strDataLine, 5, AddrBytes * 2))
                l_LineLength = CDec("&H" & Mid(l_strDataLine, 3, 2))
                ' Example: an S1 line with length 0x13 (19) and 2 address bytes carries 19 - 3 =
                ' 16 data bytes.
                l_ByteCount = l_LineLength - (AddrBytes + 1)
                ' If a line does not start where the previous one ended, the current block must be
                ' flushed first. A line at address 0 never triggers this.
                If oldLineAddr <> l_AddrDec And l_AddrDec <> Nothing Then
                    l_Accumulate = True
                End If
                ' Continuing the example, a line at 0x1000 with 16 bytes makes 0x1010 the expected
                ' start of the next contiguous line.
                oldLineAddr = l_AddrDec + l_ByteCount
                ' l_UGRec is False as declared here, so each record's own checksum is verified
                ' before use.
                If l_UGRec = False Then
                    ' The checksum sits in the last two characters. For length 19 the line is 42
                    ' characters long and Index is (19 + 2) * 2 - 1 = 41.
                    Index = ((l_LineLength + 2) * 2) - 1
                    l_DataLineCheckSum = CDec("&H" & Mid(l_strDataLine, Index, 2))

                    tmpCs = 0
                    For i = 3 To Index - 1 Step 2
                        tmpCs = tmpCs + CDec("&H" & Mid(l_strDataLine, i, 2))
                        Application.DoEvents()
                    Next
                    tmpCs = tmpCs And &HFF
                    ' As in the S-record format, the checksum is the one's complement of the low
                    ' byte of the sum of the count, address and data bytes.
                    tmpCs = Not tmpCs

                    ' Hex gives no leading zero, but the comparison is numeric, so the missing
                    ' padding does not matter here.
                    l_CheckSumStr = Hex(tmpCs And &HFF)
                    If l_DataLineCheckSum <> CDec("&H" & l_CheckSumStr) Then
                        l_ClearData = "Line checksum error at line: " & numOfLines.ToString & ". 0x" & l_CheckSumStr & " vs. " & Hex(l_DataLineCheckSum)
                        GoTo ProcessComplete
                    End If
                End If
                Select Case SrecType
                    Case 0
                        ' The header record is forwarded unchanged behind "UG" and the 0xB5 byte,
                        ' and then acknowledged like a data block.
                        l_strSendData = "UG" & l_strDataLine
                        l_bytDataCheckSum = System.Text.Encoding.UTF8.GetBytes(l_strSendData)

                        l_bytBuffer(0) = &HB5
                        Array.Resize(l_bytBuffer, 1 + l_bytDataCheckSum.Length)
                        l_bytDataCheckSum.CopyTo(l_bytBuffer, 1)
                        Index = send_socket(l_bytBuffer, 1, True)
                        l_WaitAck = True
                        If Index = 0 Then
                            l_ClearData = "Communication Error."
                            GoTo ProcessComplete
                        End If
                    Case 1, 2, 3                      ' only save the "S1" thru "S3 records
                        ' While the line fits in the block and no gap was found, its data bytes
                        ' are appended to the block.
                        If (Len(l_strBlock) + (l_ByteCount * 2)) <= l_BufferMax And l_Accumulate = False Then
                            ' The loop covers the data bytes only. For an S1 line with 16 bytes, i
                            ' runs from 9 to 39 and yields 16 two-digit hex pairs.
                            For i = ((2 * AddrBytes) + 5) To (l_ByteCount * 2) + ((2 * AddrBytes) + 3) Step 2
                                l_strBlock = l_strBlock & Strings.Right("00" & Hex(ConvertASCII2BIN(l_strDataLine, i, 1)), 2)
                            Next
                        Else
                            ' Flush path. The block's byte count is half its hex length. Its
                            ' address string is taken before l_Addr is advanced, so each block
                            ' carries its own start address.
                            l_DecBuildAddr = Len(l_strBlock) / 2
                            l_strAddress = ConvertAddress(l_Addr, AddrBytes)
                            l_Addr = l_Addr + (l_DecBuildAddr)

                            If l_strAddress = "FFFFFFFF" Then
                                l_ClearData = "Addressing error."
                                GoTo ProcessComplete
                            End If
                            ' The outgoing frame is "DA", then the address, then the data hex,
                            ' then a checksum pair appended below.
                            l_strBlock = l_DataBlock & l_strAddress & l_strBlock

                            ' The sum runs over hex pairs from character 3, just after "DA", and
                            ' stops before the final four characters of the frame.
                            Index = Len(l_strBlock) - 3
                            tmpCs = 0
                            For i = 3 To Index - 1 Step 2
                                tmpCs = tmpCs + CDec("&H" & Mid(l_strBlock, i, 2))
                                Application.DoEvents()
                            Next
                            tmpCs = tmpCs And &HFF
                            tmpCs = Not tmpCs

                            ' Unlike the line check, the block checksum is padded to two digits
                            ' because it becomes part of the transmitted text.
                            l_CheckSumStr = Strings.Right("00" & Hex(tmpCs And &HFF), 2)
                            l_strBlock = l_strBlock & l_CheckSumStr

                            l_strSendData = l_UGcommand & l_strBlock
                            l_bytDataCheckSum = System.Text.Encoding.UTF8.GetBytes(l_strSendData)

                            l_bytBuffer(0) = &HB5
                            Array.Resize(l_bytBuffer, 1 + l_bytDataCheckSum.Length)
                            l_bytDataCheckSum.CopyTo(l_bytBuffer, 1)
                            Index = send_socket(l_bytBuffer, 1, True)

                            l_WaitAck = True
                            If Index = 0 Then
                                l_ClearData = "Communication Error."
                                GoTo ProcessComplete
                            End If
                            ' When the flush was caused by a gap, the next block starts at the
                            ' address of the line that revealed the gap.
                            If l_Accumulate = True Then
                                l_Addr = l_AddrDec
                                l_Accumulate = False
                            End If
                            ' The new block is seeded with this line's data copied straight from
                            ' the file's hex text, without the re-encoding used when appending.
                            l_strBlock = Mid(l_strDataLine, ((2 * AddrBytes) + 5), (l_ByteCount * 2))
                        End If
                    ' An end record first flushes any partly built block, then forwards the end
                    ' record itself.
                    Case 7, 8, 9                ' endofdata
                        If l_strBlock <> "" Then
                            l_DecBuildAddr = Len(l_strBlock) / 2
                            l_strAddress = ConvertAddress(l_Addr, AddrBytes)
                            l_Addr = l_Addr + (l_DecBuildAddr)

                            ' Here a returned address of "00" aborts, where the mid-file flush
                            ' checks for "FFFFFFFF" instead.
                            If l_strAddress = "00" Then
                                l_ClearData = "Communication Error."
                                GoTo ProcessComplete
                            End If

                            l_strBlock = l_DataBlock & l_strAddress & l_strBlock
                            Index = Len(l_strBlock) - 3
                            tmpCs = 0
                            For i = 3 To Index - 1 Step 2
                                tmpCs = tmpCs + CDec("&H" & Mid(l_strBlock, i, 2))
                                Application.DoEvents()
                            Next

                            tmpCs = tmpCs And &HFF
                            tmpCs = Not tmpCs

                            l_CheckSumStr = Strings.Right("00" & Hex(tmpCs And &HFF), 2)
                            l_strBlock = l_strBlock & l_CheckSumStr

                            l_strSendData = l_UGcommand & l_strBlock
                            l_bytDataCheckSum = System.Text.Encoding.UTF8.GetBytes(l_strSendData)

                            l_bytBuffer(0) = &HB5
                            Array.Resize(l_bytBuffer, 1 + l_bytDataCheckSum.Length)
                            l_bytDataCheckSum.CopyTo(l_bytBuffer, 1)
                            Index = send_socket(l_bytBuffer, 1, True)

                            l_WaitAck = True
                            If Index = 0 Then
                                l_ClearData = "Communication Error."
                                GoTo ProcessComplete
                            End If
                        End If
                        l_strSendData = l_UGcommand & l_strDataLine

                        l_bytDataCheckSum = System.Text.Encoding.UTF8.GetBytes(l_strSendData)
                        l_bytBuffer(0) = &HB5
                        Array.Resize(l_bytBuffer, 1 + l_bytDataCheckSum.Length)
                        l_bytDataCheckSum.CopyTo(l_bytBuffer, 1)
                        Index = send_socket(l_bytBuffer, 1, True)

                        ' No acknowledgement is awaited for the final end record; the loop simply
                        ' reaches end of file.
                        l_WaitAck = False
                        If Index = 0 Then
                            l_ClearData = "Communication Error."
                            GoTo ProcessComplete
                        End If
                End Select
                ' The wait loop calls DoEvents so the acknowledgement can be handled while it
                ' spins. On a 3-second timeout it only shows a message and the download carries on
                ' with the next line.
                If l_WaitAck = True Then
                    l_WaitAck = False
                    startTime = DateAndTime.Timer
                    While (Not blnUpgACK)
                        Application.DoEvents()
                        delta = DateAndTime.Timer - startTime
                        If delta > 3.0 Then
                            MsgBox("Timeout", MsgBoxStyle.Critical, "Debug")
                            Exit While
                        End If
                    End While
                    ' Clearing the flag makes the next packet need a fresh acknowledgement.
                    blnUpgACK = False
                End If
            Loop
' Every validation or send failure jumps here with its message in l_ClearData, so the file is
' closed and the result set on one path.
ProcessComplete:
            '
            ' Clear the send buffer.
            '
            l_bytArray = New Byte(1) {}
            If l_ClearData <> "n" Then
                DownloadCompENETFirmware = -1
                MsgBox(l_ClearData, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Error")
                frmTFTP.txtMessage.Text = "Transfer NOT complete.  Click 'Close' to hide server form." & vbCrLf & _
                    vbCrLf & vbCrLf & Format((100 * (lngNumOfBytes / numBytes)), "0.0").ToString & "% Complete" & vbNewLine & _
                    "Error: " & l_ClearData & vbNewLine
            Else
                DownloadCompENETFirmware = 0
                frmTFTP.txtMessage.Text = "Transfer complete.  Click 'Close' to hide server form." & vbCrLf & _
                    vbCrLf & vbCrLf & Format((100 * (lngNumOfBytes / numBytes)), "0.0").ToString & " % Complete" & vbNewLine
                frmTFTP.sspbFlood.Value = 100
                frmTFTP.sspbFlood.ToolTipText = "100% Complete"
            End If
            ' The file is closed here on the normal and error-message paths, and in the Catch
            ' block when an exception occurs.
            FileClose(fileNum)

            msDelay(250)
        Catch ex As Exception
            If fileNum <> 0 Then FileClose(fileNum)
            MsgBox(ex.ToString)
        End Try
        ' The in-progress flag is cleared on every exit, including after an exception.
        blnUpgInProg = False
    End Function
    '
    'Download FWE file in block mode
    Private Function DownloadENETFirmwareBlock() As Integer
        '****************************************************
        ' This function downloads the contents of the Ethernet
        ' FW Eter file and sends it to ENET module via UDP
        '****************************************************
        Dim l_ClearData As String = "n"

        ' The result stays -1 unless no error message was recorded; exceptions also return -1.
        DownloadENETFirmwareBlock = -1
        Dim Index As Integer
        Dim tmpCs As Integer = 0
        Dim l_bytArray(0) As Byte
        Dim l_strDataLine As String = ""
        Dim l_strTemp As String = "Null"
        Dim l_bytBuffer(1) As Byte
        Dim l_bytDataCheckSum As Byte()
        Dim l_BufferMax As Integer = 384
        Dim startTime As Double = 0.0
        Dim delta As Double = 0.0

        Const l_UGcommand As String = "UG"
        Dim fileNum As Short
        Try
            l_LocEPxfer = l_LocalEP

            frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!"
            Application.DoEvents()
            fileNum = FreeFile()
            Dim numOfLines As Long = 0
            FileOpen(fileNum, strDownloadFile, OpenMode.Binary, , , )
            ' get the length of file in bytes
            Dim numBytes As Long = LOF(fileNum)
            lngNumOfBytes = 0
            blnUpgInProg = True

            frmTFTP.Show()
            Do While Not EOF(fileNum)
                numOfLines = numOfLines + 1
                Application.DoEvents()

                ' The file is read in 384-byte chunks, and the last chunk takes whatever remains.
                ' Example: a 1000-byte file goes out as 384, 384 and 232 bytes.
                If numBytes - Loc(fileNum) < l_BufferMax Then
                    ' FileGet fills a string up to its current length, so sizing it with Space
                    ' sets how many bytes are read.
                    l_strDataLine = Space(numBytes - Loc(fileNum))
                    l_strTemp = "Check end"
                    Dim tmp As Long = Loc(fileNum)
                    ' Progress advances by the chunk size, so the bar reaches exactly 100 after
                    ' the last chunk.
                    lngNumOfBytes = lngNumOfBytes + (numBytes - tmp)
                Else
                    l_strDataLine = Space(l_BufferMax)
                    l_strTemp = "Send"
                    Dim tmp As Long = Loc(fileNum)
                    lngNumOfBytes = lngNumOfBytes + l_BufferMax
                End If

                frmTFTP.sspbFlood.Value = CInt((100 * (lngNumOfBytes / numBytes)))
                frmTFTP.sspbFlood.ToolTipText = Format(100 * (lngNumOfBytes / numBytes), "0.0") & "% Complete"
                frmTFTP.txtMessage.Text = "Ethernet application firmware update in progress! Do not close or remove power!" & vbNewLine & _
                    vbNewLine & Format((100 * (lngNumOfBytes / numBytes)), "0.0").ToString & "% Complete" & vbNewLine

                FileGet(fileNum, l_strDataLine)

                ' The raw chunk is sent behind "UG" and the 0xB5 byte, with no address or checksum
                ' added.
                l_strDataLine = l_UGcommand & l_strDataLine
                l_bytDataCheckSum = System.Text.Encoding.UTF8.GetBytes(l_strDataLine)
                l_bytBuffer(0) = &HB5
                Array.Resize(l_bytBuffer, 1 + l_bytDataCheckSum.Length)
                l_bytDataCheckSum.CopyTo(l_bytBuffer, 1)
                frmMsg.Text = "Line " & numOfLines.ToString & " of "
                Index = send_socket(l_bytBuffer, 1, True)
                If Index = 0 Then
                    l_ClearData = "Communication Error."
                    GoTo ProcessComplete
                End If

                ' Each chunk waits up to 3 seconds for blnUpgACK. A timeout shows a message but
                ' does not stop the transfer.
                startTime = DateAndTime.Timer
                While (Not blnUpgACK)
                    Application.DoEvents()
                    delta = DateAndTime.Timer - startTime
                    If delta > 3.0 Then
                        MsgBox("Timeout", MsgBoxStyle.Critical, "Debug")
                        Exit While
                    End If
                End While
                blnUpgACK = False
            Loop
ProcessComplete:
            '
            ' Clear the send buffer.
            '
            l_bytArray = New Byte(1) {}
            If l_ClearData <> "n" Then
                DownloadENETFirmwareBlock = -1
                MsgBox(l_ClearData, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Error")
            Else
                DownloadENETFirmwareBlock = 0
                ' The completion text is placed above the existing progress text instead of
                ' replacing it.
                frmTFTP.txtMessage.Text = "Transfer complete.  Click 'Close' to hide server form." & vbCrLf & frmTFTP.txtMessage.Text
                frmTFTP.sspbFlood.Value = 100
                frmTFTP.sspbFlood.ToolTipText = "100% Complete"
            End If
            FileClose(fileNum)

            msDelay(250)
        Catch ex As Exception
            If fileNum <> 0 Then FileClose(fileNum)
            MsgBox(ex.ToString)
        End Try
        blnUpgInProg = False
    End Function

    ''' <summary>
    ''' Sends the file in strDownloadFile as text lines. When blnUGinProc is False, a break sequence
    ''' is sent first. The file is read once to count its lines for the progress caption, then read
    ''' again to send them.
    ''' </summary>
    Private Sub DownloadUSERpgm()

        Dim numLines As Long = 0
        Dim lineNum As Long = 0
        Dim packetSent As Boolean = False
        Dim l_End As Short
        Dim l_StrDataLine As String
        Dim l_ByteBuffer() As Byte = New Byte(0) {}
        Try
            Application.DoEvents()
            Dim l_FileNum As Short
            Dim Index As Integer
            Dim i As Integer
            l_StrDataLine = ""
            frmMsg.lblMsg.Text = "Program downloading" & vbNewLine & "Please wait..."
            frmMsg.Text = "Message"
            frmMsg.Show()

            If blnUGinProc = False Then
                ' Send Esc and ^C to place the qtouch module
                l_ByteBuffer(0) = &H1B
                ' Only this first send is checked; the repeated Esc and the Ctrl-C byte that
                ' follow are sent without checking the result.
                Index = send_socket(l_ByteBuffer, 1, False)
                '
                If Index = 0 Then
                    MsgBox("Communication Error.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Connection Error")
                    Exit Sub
                End If
                msDelay(275)      ' wait 275 milliseconds
                send_socket(l_ByteBuffer, 1, False)
                l_ByteBuffer(0) = &H3
                send_socket(l_ByteBuffer, 1, False)
            End If
            ' This settling delay applies whether or not the break sequence was sent.
            msDelay(1485)
            l_FileNum = FreeFile()

            FileOpen(l_FileNum, strDownloadFile, OpenMode.Input)
            Do While Not EOF(l_FileNum)
                numLines = numLines + 1
                l_StrDataLine = LineInput(l_FileNum)
            Loop
            FileClose(l_FileNum)
            msDelay(250)

            ' The same file number is reused after the counting pass closed it, so the second pass
            ' starts from the first line.
            FileOpen(l_FileNum, strDownloadFile, OpenMode.Input)
            msDelay(250)
            Do While Not EOF(l_FileNum)
                lineNum = lineNum + 1
                frmMsg.Text = "Line " & lineNum.ToString & " of " & numLines.ToString & " lines."
                Application.DoEvents()
                l_StrDataLine = LineInput(l_FileNum)
                ' A line containing "PG" anywhere earns an extra 700 ms pause after it is sent.
                l_End = InStr(l_StrDataLine, "PG")
                If l_End > 0 Then
                    packetSent = True
                End If
                ' blnByteBnage selects sending one character per send call, or the whole line in a
                ' single buffer.
                If blnByteBnage Then
                    For i = 1 To Len(l_StrDataLine)
                        l_ByteBuffer(0) = Asc(Mid(l_StrDataLine, i, 1))
                        Index = send_socket(l_ByteBuffer, 1, False)
                        If Index = 0 Then
                            MsgBox("Communication Error.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Connection Error")
                            Exit Sub
                        End If
                        Application.DoEvents()
                    Next
                Else
                    ' The buffer is resized to the line length, one byte per character from Asc.
                    ReDim l_ByteBuffer(Len(l_StrDataLine) - 1)
                    For i = 1 To Len(l_StrDataLine)
                        l_ByteBuffer(i - 1) = Asc(Mid(l_StrDataLine, i, 1))
                        Application.DoEvents()
                    Next
                    Index = send_socket(l_ByteBuffer, 1, False)
                    If Index = 0 Then
                        MsgBox("Communication Error.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Connection Error")
                        Exit Sub
                    End If
                    ' The buffer is resized back so element 0 can carry the carriage return.
                    ReDim l_ByteBuffer(1)
                End If
                ' Each line ends with a lone carriage return (0x0D), with no line feed, and this
                ' send is not checked.
                l_ByteBuffer(0) = &HD
                send_socket(l_ByteBuffer, 1, False)
                Application.DoEvents()
                ' A fixed 60 ms gap follows every line.
                msDelay(60)
                If packetSent Then
                    msDelay(700)
                    packetSent = False
                End If
            Loop
            FileClose(l_FileNum)
        Catch ex As Exception
            ' On an exception the message is shown and the method ends.
            MsgBox(ex.ToString)
            msDelay(500)
        End Try
    End Sub

#End Region

End Class
