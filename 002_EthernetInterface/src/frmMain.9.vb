' Code in this part of the main form sends firmware and program files to a networked drive,
' decodes Modbus replies into the form's fields, and runs a repeating Modbus write-and-poll test.
' DownloadENETFirmwareSingleLine and UpgradeMCode push data to the device through send_socket and
' pause between steps with msDelay. msDelay waits on a flag that only the tDelay_Tick handler
' sets, so the timer and the delay routine have to be used as a pair. cmdTest_Click puts each
' request into the form's text boxes with SetMBpacket and then sends it through the Send button's
' handler. Replies are read back from the shared ucRespData buffer.
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Function DownloadENETFirmwareSingleLine() As Integer

        Dim e As System.EventArgs
        ' strMsg stays "n" only while no error has happened. Any other value after the loop means
        ' the download failed and iRet is -1.
        Dim strMsg As String = "n"
        Dim iRet As Integer = -1
        Dim iOldcheckSum As Integer = 0
        Dim strOldTemp As String
        Dim iFile As Short
        Dim line As String
        Dim iType As UShort
        Dim iCount As UShort
        Dim iChkSum As UShort
        Dim Address As UShort
        Dim lCount As Long
        Dim lByteCnt As Long
        Dim SendCmd As Object
        Dim aLineData() As Byte
        Dim iii As Integer
        ReDim aLineData(0)
        SendCmd = 0 'Allow to drop down to comm level with no command code set (0=Nothing).
        Try
            Application.DoEvents()
            frmMsg.lblMsg.Text = "Firmware downloading" & vbCrLf & "Please wait..."
            frmMsg.Text = "Message"
            frmMsg.Show()
            iFile = FreeFile()
            lCount = 0
            FileOpen(iFile, strDownloadFile, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Dim iptr As Integer
            Dim iClen As Integer


            ' Each S-record line is checked and then sent on its own as ASCII text. The first bad
            ' line, checksum mismatch or failed send ends the loop with a message.
            Do While Not EOF(iFile)
                lCount = lCount + 1
                Application.DoEvents()
                lByteCnt = lByteCnt + 1
                line = LineInput(iFile)
                ' A line needs at least the type character, type digit, two count characters and
                ' some payload. Anything shorter than 8 characters, or not starting with S or s,
                ' is rejected before any parsing.
                If (Strings.Left(line, 1) <> "S" And Strings.Left(line, 1) <> "s") Or Len(line) < 8 Then
                    strMsg = "File is not SRec type!"
                    Exit Do
                End If
                ' iType is the number of address bytes for the record type. Type 5 leaves it as it
                ' was, and a non-digit here throws, which the Catch reports while iRet stays -1.
                Select Case CUShort(Mid$(line, 2, 1))
                    Case 0
                        iType = 2
                    Case 1, 9
                        iType = 2
                    Case 2, 8
                        iType = 3
                    Case 3, 7
                        iType = 4
                    Case 5
                    Case Else
                        strMsg = "File is not a valid SRec type!"
                        Exit Do
                End Select
                iCount = CDec("&H" & Mid$(line, 3, 2))
                Address = iCount - (iType + 1)
                ' iClen is the 1-based position of the checksum characters. For example, count
                ' 0x13 gives (19+2)*2-1 = 41, so the checksum is characters 41-42 and the last
                ' payload byte ends at 40.
                iClen = (((iCount + 2) * 2)) - 1
                iChkSum = CDec("&H" & Mid$(line, iClen, 2))
                iOldcheckSum = 0

                ' The sum covers the count byte and every address and data byte, but not the
                ' checksum itself.
                For iptr = 3 To iClen - 1 Step 2
                    iOldcheckSum = iOldcheckSum + CDec("&H" & Mid$(line, iptr, 2))
                    Application.DoEvents()
                Next iptr
                iOldcheckSum = iOldcheckSum And &HFF
                ' The checksum is the ones' complement of the low byte of the sum. For example, a
                ' sum ending in 0x2C gives 0xD3 once masked back to 8 bits.
                iOldcheckSum = Not iOldcheckSum

                strOldTemp = Hex$(iOldcheckSum And &HFF)
                If iChkSum <> CDec("&H" & strOldTemp) Then
                    strMsg = "Line checksum error at line: " & lCount.ToString & ". 0x" & strOldTemp & " vs. " & Hex$(iChkSum)
                    Exit Do
                End If
                frmMsg.Text = "Line " & lCount.ToString & " of "

                ' The whole line, record characters included, is copied as ASCII bytes and sent
                ' unchanged. LineInput has already removed the line terminator.
                ReDim aLineData(Len(line) - 1)
                For iii = 1 To Len(line) Step 1
                    aLineData(iii - 1) = Asc(Mid$(line, iii, 1))
                    Application.DoEvents()
                Next

                iClen = send_socket(aLineData, 1, True)
                If iClen = 0 Then
                    strMsg = "Communication Error."
                    Exit Do 'End the loop.
                End If

            Loop
            ' If the button shows "Connect" after the download, TCP is selected and the connect
            ' handler runs. e is never assigned, so that handler receives Nothing.
            If cmdConnect.Text = "Connect" Then
                radProtoTCP.Checked = True
                cmdConnect_Click(SendCmd, e)
            End If
            ReDim aLineData(1)
            If strMsg <> "n" Then
                iRet = -1
                MsgBox(strMsg, MsgBoxStyle.Critical, "Error")
            Else
                iRet = 0
            End If
            FileClose(iFile)
            ' A short pause lets the device settle before the result is returned.
            msDelay(250)
        Catch ex As Exception
            If iFile <> 0 Then FileClose(iFile)
            MsgBox(ex.ToString)
        End Try
        Return iRet

    End Function
    ''' <summary>
    ''' This is the only place that sets iTimed_Out to -1, which is what ends the wait loop in
    ''' msDelay.
    ''' </summary>
    Private Sub tDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDelay.Tick

        iTimed_Out = -1
        tDelay.Enabled = False
    End Sub
    Private Sub SetAssyObjCombos()
        Dim iii As Integer

        ' Each combo receives the full list from its array. The default indexes set below require
        ' the arrays to be long enough; for example, index 27 on cboAOins112_10 needs at least 28
        ' entries in strI32ary112.
        For iii = 0 To strBITary100.Length - 1
            cboAOins100_0.Items.Add(strBITary100(iii))
            cboAOins100_1.Items.Add(strBITary100(iii))
        Next
        For iii = 0 To strU8ary100.Length - 1
            cboAOins100_2.Items.Add(strU8ary100(iii))
        Next
        For iii = 0 To strI32ary100.Length - 1
            cboAOins100_5.Items.Add(strI32ary100(iii))
            cboAOins100_6.Items.Add(strI32ary100(iii))
            cboAOins100_7.Items.Add(strI32ary100(iii))
        Next

        For iii = 0 To strU8ary112.Length - 1
            cboAOins112_4.Items.Add(strU8ary112(iii))
            cboAOins112_5.Items.Add(strU8ary112(iii))
            cboAOins112_6.Items.Add(strU8ary112(iii))
            cboAOins112_11.Items.Add(strU8ary112(iii))
            cboAOins112_12.Items.Add(strU8ary112(iii))
        Next
        ' cboAOins112_13 gets just this one item, so index 0 is its only valid selection.
        cboAOins112_13.Items.Add("Toggle_16_bit")

        For iii = 0 To strI32ary112.Length - 1
            cboAOins112_0.Items.Add(strI32ary112(iii))
            cboAOins112_1.Items.Add(strI32ary112(iii))
            cboAOins112_2.Items.Add(strI32ary112(iii))
            cboAOins112_3.Items.Add(strI32ary112(iii))
            cboAOins112_8.Items.Add(strI32ary112(iii))
            cboAOins112_9.Items.Add(strI32ary112(iii))
            cboAOins112_10.Items.Add(strI32ary112(iii))
        Next

        cboAOins100_0.SelectedIndex = 2
        cboAOins100_1.SelectedIndex = 11
        cboAOins100_2.SelectedIndex = 10

        cboAOins100_5.SelectedIndex = 2
        cboAOins100_6.SelectedIndex = 3
        cboAOins100_7.SelectedIndex = 12

        cboAOins112_0.SelectedIndex = 0
        cboAOins112_1.SelectedIndex = 4
        cboAOins112_2.SelectedIndex = 12
        cboAOins112_3.SelectedIndex = 14
        cboAOins112_4.SelectedIndex = 20
        cboAOins112_5.SelectedIndex = 12
        cboAOins112_6.SelectedIndex = 18

        cboAOins112_8.SelectedIndex = 23
        cboAOins112_9.SelectedIndex = 26
        cboAOins112_10.SelectedIndex = 27
        cboAOins112_11.SelectedIndex = 24
        cboAOins112_12.SelectedIndex = 9
        cboAOins112_13.SelectedIndex = 0

    End Sub

    Public Sub ReceiveMODBUS(ByVal strCaller As String)
        Try
            ' strCaller picks the field to fill from ucRespData. Index 9 is the first data byte
            ' when the buffer holds a Modbus TCP read reply (7-byte MBAP header, function code,
            ' byte count). Unknown callers fall to Case Else and change nothing.
            Select Case strCaller
                Case "00"
                    ' The two registers come low word first, each big-endian. For example, bytes
                    ' 00 10 00 01 give 0x00010010 = 65552. Through CLng this is never negative, so
                    ' FF FF FF FF shows 4294967295.
                    txtACCL.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16))
                Case "18"
                    txtDECL.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16))
                Case "89"
                    txtVI.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16))
                Case "8B"
                    txtVM.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16))
                Case "4A"
                    ' These cases read a single 16-bit register, high byte first.
                    txtMV.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10)))
                Case "57"
                    ' BAToInt32 uses the same word order but returns a signed value, so FF FF FF
                    ' FF shows as -1 here.
                    txtP.Text = BAToInt32(ucRespData, 9).ToString
                Case "85"
                    txtV.Text = BAToInt32(ucRespData, 9).ToString
                Case "21"
                    txtER.Text = Val((CLng(ucRespData(9)) << 8 Or ucRespData(10)))
                Case "rc"
                    ' The four low bits of the first data byte drive the checkboxes. For example,
                    ' 0x05 shows "5 dec." and checks the first and third boxes.
                    txtReadCoils.Text = Val(CLng(ucRespData(9))) & " dec."

                    chkC1.Checked = (ucRespData(9) And &H1) <> 0
                    chkC2.Checked = (ucRespData(9) And &H2) <> 0
                    chkC3.Checked = (ucRespData(9) And &H4) <> 0
                    chkC4.Checked = (ucRespData(9) And &H8) <> 0
                Case "ri"
                    txtIN.Text = Val(CLng(ucRespData(9))) & " dec."

                    chkIN1.Checked = (ucRespData(9) And &H1) <> 0
                    chkIN2.Checked = (ucRespData(9) And &H2) <> 0
                    chkIN3.Checked = (ucRespData(9) And &H4) <> 0
                    chkIN4.Checked = (ucRespData(9) And &H8) <> 0
                Case Else

            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Public Sub ResetFirmware()
        Dim strCmd5(4) As Byte
        Try


            strCmd5(0) = &H88
            strCmd5(1) = &H3A
            strCmd5(2) = &H52
            strCmd5(3) = &H53
            strCmd5(4) = &H54
            send_socket(strCmd5, 1, False)


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' The four bytes are reordered into little-endian order for BitConverter on a little-endian
    ''' host: the value is b[i+2]&lt;&lt;24 | b[i+3]&lt;&lt;16 | b[i]&lt;&lt;8 | b[i+1]. Only the
    ''' first four of tmpAry's five elements are read, and index+3 must lie inside bbytes.
    ''' </summary>
    Public Function BAToInt32(ByVal bbytes() As Byte, ByVal index As Integer) As Int32

        Dim tmpAry(4) As Byte
        tmpAry(0) = bbytes(index + 1)
        tmpAry(1) = bbytes(index)
        tmpAry(2) = bbytes(index + 3)
        tmpAry(3) = bbytes(index + 2)
        Dim res As Int32 = BitConverter.ToInt32(tmpAry, 0)
        Return res

    End Function
    ''' <summary>
    ''' iTik is ByRef, so a caller passing a variable of 0 or less gets it changed to 1. The wait
    ''' ends when the timer ticks or after 50000 message-pump passes, whichever comes first, so the
    ''' real delay can be shorter than asked. Because DoEvents runs inside the loop, other UI
    ''' handlers can run during the wait.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer)

        Dim lIdle As UInteger = 0
        iTimed_Out = 0
        If iTik <= 0 Then iTik = 1
        tDelay.Interval = iTik
        tDelay.Enabled = True
        'Wait for idle CPU or the end of timer.

        Do
            Application.DoEvents()
            lIdle = lIdle + 1
            If lIdle > 50000 Then
                Exit Do
            End If
        Loop While iTimed_Out = 0
        tDelay.Enabled = False
        ' Clearing iTimed_Out here means the next msDelay call starts with the flag cleared.
        iTimed_Out = 0
    End Sub
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click

        Dim uMSGcnt As UInteger = 0
        Dim blnRespRcvd As Boolean = False
        Dim uResendCnt As UInteger

        Dim aTest(4) As Byte
        txtTest.Text = ""
        ' One test cycle has several steps: write two registers starting at 0x43, poll register
        ' 0x4A until it reads zero, write zeros, poll again, then wait for chkRun. Unchecking
        ' chkAbort stops the test at any of the checks.
        For uLOOPcnt As UInteger = 1 To 32000 Step 1
            txtLoopCnt.Text = uLOOPcnt.ToString
            uMSGcnt = uLOOPcnt

            Try
                aTest(0) = CByte(255.0F * Rnd() + 1.0F)
                aTest(1) = CByte(255.0F * Rnd() + 1.0F)
                aTest(2) = CByte(4.0F * Rnd() + 0.0F)

            Catch
            End Try

            ' This is a function 0x10 write of 2 registers (4 bytes) at 0x43, with the MBAP length
            ' 11 = unit id + 10 PDU bytes. Register 0x43 gets aTest(1):aTest(0) and register 0x44
            ' gets aTest(2). The message counter is used as the transaction id.
            SetMBpacket(uMSGcnt, 0, 11, 1, &H10, 0, &H43, 0, 2, 4, "&H" & Hex(aTest(1)), "&H" & Hex(aTest(0)), 0, "&H" & Hex(aTest(2)))
            cmdSend1_Click(0, e)
            msDelay(1)
            txtTest.Text = txtTest.Text & txtRcvData.Text & vbCrLf

            uResendCnt = 0
            While blnRespRcvd = False
                ' Setting the byte to 1 first means a stale zero from an earlier reply cannot end
                ' the poll. Only a fresh reply that reads 0 can.
                ucRespData(10) = "1" 'Fubar the response data.
                ' Function 3 reads one register at 0x4A, so the MBAP length is 6.
                SetMBpacket(uMSGcnt, 0, 6, 1, 3, 0, &H4A, 0, 1, 0, 0, 0, 0, 0)
                cmdSend1_Click(0, e)
                msDelay(1)
                If chkAbort.Checked = False Then Exit Sub
                Application.DoEvents()
                txtTest.Text = txtTest.Text & txtRcvData.Text & vbCrLf
                If ucRespData(10) = "0" Then
                    blnRespRcvd = True
                End If
                ' Each poll also reads two registers at 7 and logs the reply, but these are not
                ' used to decide when the loop ends.
                SetMBpacket(uMSGcnt, 0, 6, 1, 3, 0, 7, 0, 2, 0, 0, 0, 0, 0)
                cmdSend1_Click(0, e)
                txtTest.Text = txtTest.Text & txtRcvData.Text & vbCrLf
                Application.DoEvents()
                If chkAbort.Checked = False Then Exit Sub
                uResendCnt = uResendCnt + 1
            End While
            blnRespRcvd = False
            SetMBpacket(uMSGcnt, 0, 11, 1, &H10, 0, &H43, 0, 2, 4, 0, 0, 0, 0)
            cmdSend1_Click(0, e)
            msDelay(1)
            txtTest.Text = txtTest.Text & txtRcvData.Text & vbCrLf

            While blnRespRcvd = False
                ucRespData(10) = "1" 'Fubar the response data.
                SetMBpacket(uMSGcnt, 0, 6, 1, 3, 0, &H4A, 0, 1, 0, 0, 0, 0, 0)
                cmdSend1_Click(0, e)
                msDelay(1)

                txtTest.Text = txtTest.Text & txtRcvData.Text & vbCrLf

                If ucRespData(10) = "0" Then
                    blnRespRcvd = True
                End If
                Application.DoEvents()
                If chkAbort.Checked = False Then Exit Sub
            End While
            blnRespRcvd = False
            ' Between cycles the test pauses in 500 ms steps while chkRun is unchecked.
            While chkRun.Checked = False
                Application.DoEvents()
                msDelay(500)
                If chkAbort.Checked = False Then Exit Sub
            End While
            ' The log is cleared once it passes 20000 characters, so a long run does not keep
            ' growing the text box.
            If txtTest.TextLength > 20000 Then txtTest.Text = ""
            If chkAbort.Checked = False Then Exit Sub
        Next
        txtTest.Text = txtTest.Text & "Done" & vbCrLf
    End Sub

    ''' <summary>
    ''' Each value is written to its text box in VB hex-literal form; for example, 67 becomes
    ''' "&amp;H43". The sending code reads the packet from these text boxes. Arguments left out
    ''' default to 0.
    ''' </summary>
    Private Sub SetMBpacket(Optional ByVal ulMB0 As UInteger = 0, Optional ByVal ulMB1 As UInteger = 0, Optional ByVal ulMB2 As UInteger = 0, Optional ByVal ucMB3 As Byte = 0, Optional ByVal ucPD00 As Byte = 0, Optional ByVal ucPD01 As Byte = 0, Optional ByVal ucPD02 As Byte = 0, Optional ByVal ucPD03 As Byte = 0, Optional ByVal ucPD04 As Byte = 0, Optional ByVal ucPD05 As Byte = 0, Optional ByVal ucPD06 As Byte = 0, Optional ByVal ucPD07 As Byte = 0, Optional ByVal ucPD08 As Byte = 0, Optional ByVal ucPD09 As Byte = 0)

        txtMBAP0.Text = "&H" & Hex(ulMB0).ToString
        txtMBAP1.Text = "&H" & Hex(ulMB1).ToString
        txtMBAP2.Text = "&H" & Hex(ulMB2).ToString
        txtMBAP3.Text = "&H" & Hex(ucMB3).ToString
        txtPDU_00.Text = "&H" & Hex(ucPD00).ToString
        txtPDU_01.Text = "&H" & Hex(ucPD01).ToString
        txtPDU_02.Text = "&H" & Hex(ucPD02).ToString
        txtPDU_03.Text = "&H" & Hex(ucPD03).ToString
        txtPDU_04.Text = "&H" & Hex(ucPD04).ToString
        txtPDU_05.Text = "&H" & Hex(ucPD05).ToString
        txtPDU_06.Text = "&H" & Hex(ucPD06).ToString
        txtPDU_07.Text = "&H" & Hex(ucPD07).ToString
        txtPDU_08.Text = "&H" & Hex(ucPD08).ToString
        txtPDU_09.Text = "&H" & Hex(ucPD09).ToString
    End Sub
    Private Sub UpgradeMCode()

        Dim aData(6) As Byte
        Dim TextColor As Drawing.Color


        Try
            ' The upgrade only runs from the port tab. blnUGinProc is set at once except in
            ' factory mode, and it is forced to True before DownloadUSERpgm in every case.
            If tabMain.SelectedIndex <> TABSEM_IDX Then
                MsgBox("Selected tab must be 'VELLENO Port', with unit in upgrade mode and connected to port 503 via TCP.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            If blnFACTORY = False Then blnUGinProc = True

            ofdOpenApp.FileName = "*.VELLENO"
            ofdOpenApp.InitialDirectory = CurDir()

            If ofdOpenApp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strDownloadFile = ofdOpenApp.FileName
                rtxtComWin.Text = rtxtComWin.Text & "PLEASE WAIT...." & vbCrLf

                ' The steps that follow are fixed command bytes sent in a set order, with pauses
                ' in between. msDelay can return before the full interval, so these gaps are not
                ' exact.
                aData(0) = &H7D : aData(1) = &H30 : aData(2) = &H32 : aData(3) = &H3A : aData(4) = &H31 : aData(5) = &H39
                send_socket(aData, 1, False)

                ReDim aData(1)
                aData(0) = &H3
                send_socket(aData, 1, False)

                msDelay(1500)

                ReDim aData(8)
                aData(0) = &H3A : aData(1) = &H49 : aData(2) = &H4D : aData(3) = &H53 : aData(4) = &H49 : aData(5) = &H6E : aData(6) = &H63 : aData(7) = &HD
                send_socket(aData, 1, False)

                msDelay(1000)

                ReDim aData(4)
                aData(0) = &H3A : aData(1) = &H3A : aData(2) = &H76 : aData(3) = &HD
                send_socket(aData, 1, False)
                msDelay(1000)

                aData(0) = &H3A : aData(1) = &H3A : aData(2) = &H63 : aData(3) = &HD
                send_socket(aData, 1, False)

                msDelay(1000)
                aData(0) = &H3A : aData(1) = &H3A : aData(2) = &H70 : aData(3) = &HD
                send_socket(aData, 1, False)
                msDelay(1000)

                aData(0) = &H3A : aData(1) = &H3A : aData(2) = &H73 : aData(3) = &HD
                send_socket(aData, 1, False)

                msDelay(1000)
                aData(0) = &H3A : aData(1) = &H3A : aData(2) = &H65 : aData(3) = &HD
                send_socket(aData, 1, False)
                msDelay(1000)

                blnUGinProc = True
                DownloadUSERpgm()

                ReDim aData(1)
                aData(0) = &H3
                send_socket(aData, 1, False)
                ReDim aData(6)
                aData(0) = &H7D : aData(1) = &H30 : aData(2) = &H32 : aData(3) = &H3A : aData(4) = &H31 : aData(5) = &H31
                send_socket(aData, 1, False)
                msDelay(1000)
                ReDim aData(1)
                msDelay(1000)
                ' The drive has to be power-cycled after the upgrade, so the connect button and
                ' connection box are reset to their disconnected look here.
                cmdConnect.Text = "Connect"
                cmdConnect.ForeColor = Color.Black
                txtConnectBox.Text = ""
                MsgBox("Cycle power on drive then reconnect.", MsgBoxStyle.Critical, "Cycle Power")
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
        ' This runs after the Try in every case, so the flag is cleared and "...COMPLETE" is
        ' logged even if the dialog was cancelled or an exception was shown.
        blnUGinProc = False

        rtxtComWin.Text = rtxtComWin.Text & "...COMPLETE" & vbCrLf
    End Sub

End Class
