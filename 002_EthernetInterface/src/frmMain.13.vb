' Handlers and helpers on the main form that build short byte commands and pass each to
' send_socket, and that copy the local endpoint and user input into the form's boxes. The write
' commands for the alternate port, gateway and application share one frame layout: a command byte,
' a colon (&H3A), four password characters, another colon, then payload bytes. Parse_hw_get and
' Parse_hw_set turn received bytes into text without line feeds and scan it for status markers;
' both set blnHWisFound, and Parse_hw_get does nothing once it is set. Frame colours show the
' outcome: blue when a send is attempted, red when an exception is caught.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Class Variables"


    ''' <summary>
    ''' Local Variables (Control)
    ''' </summary>

#End Region

    Private Sub cmdLocalIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalIP.Click

        Dim k As Short
        Dim iPos As Short
        Dim strIPaddr As String = ""
        Dim Str_temp As String
        Dim ipAdd As System.Net.IPAddress

        iPos = 0
        k = 0
        Try
            'Ethernet Address 
            strIPaddr = System.Net.IPAddress.Parse(l_LocalEP.Address.ToString).ToString
            ipAdd = System.Net.IPAddress.Parse(strIPaddr)
            Str_temp = ipAdd.ToString
            'First decimal point 
            iPos = InStr(Str_temp, ".")
            'Dectect if dot exist
            If iPos > 0 Then
                txtTFaddy3.Text = Mid(Str_temp, 1, iPos - 1)
                k = iPos
            Else
                ' The GoTo skips the remaining octets, but the tooltip is still set to the full
                ' address text.
                MsgBox("Correct ‘Dot-decimal notation’ not found.", MsgBoxStyle.Critical, "Error :1")
                GoTo SetIPToolTip
            End If
            'Second decimal point
            iPos = InStr(Mid(Str_temp, k + 1), ".")
            'Dectect if dot exist
            If iPos > 0 Then
                Me.txtTFaddy2.Text = Mid(Str_temp, k + 1, iPos - 1)
                k = k + iPos
            Else
                MsgBox("Correct ‘Dot-decimal notation’ not found.", MsgBoxStyle.Critical, "Error :2")
                GoTo SetIPToolTip
            End If
            'third decimal point
            iPos = InStr(Mid(Str_temp, k + 1), ".")
            'Dectect if dot exist
            If iPos > 0 Then
                Me.txtTFaddy1.Text = Mid(Str_temp, k + 1, iPos - 1)
                k = k + iPos
            Else
                MsgBox("Correct ‘Dot-decimal notation’ not found.", MsgBoxStyle.Critical, "Error :2")
                GoTo SetIPToolTip
            End If
            Me.txtTFaddy0.Text = Mid(Str_temp, k + 1, Len(Str_temp) - k)
            k = k + iPos
SetIPToolTip:
            'Loads IP Address into the ToolTip
            ToolTip1.SetToolTip(Me.cmdLocalIP, strIPaddr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .S19 file, starting in the current directory. It stores the bare name
    ''' in strTftpd_file and the full path in strTftpd_path. If the dialog is cancelled, both fields
    ''' and the text box keep their old values and frmMsg is left open.
    ''' </summary>
    Private Sub cmdTftpImageName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTftpImageName.Click
        Dim strPath As String = ""
        Try
            Me.fraTftpdFile.ForeColor = Color.Blue
            Me.txtTfFileName.ForeColor = Color.Blue
            ofdOpenTftpdFileName.Filter = "S-Record file(*.S19)|*.S19"
            ofdOpenTftpdFileName.InitialDirectory = CurDir()
            If ofdOpenTftpdFileName.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strPath = ofdOpenTftpdFileName.FileName
                Me.txtTfFileName.Text = System.IO.Path.GetFileName(ofdOpenTftpdFileName.FileName)
                strTftpd_file = System.IO.Path.GetFileName(ofdOpenTftpdFileName.FileName)
                strTftpd_path = ofdOpenTftpdFileName.FileName
                frmMsg.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdClearBroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearBroadcast.Click
        txtBroadcast.Text = ""
    End Sub

    Private Sub nupdnPort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnPort.ValueChanged
        txtPortNo.Text = nupdnPort.Value.ToString
    End Sub

    ''' <summary>
    ''' Sends the same buffer ten times, 1 ms apart. buf(6) holds seven bytes, and index 6 is never
    ''' written, so it stays zero.
    ''' </summary>
    Private Sub zzzDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzDebug.Click
        Dim k As Short
        Dim buf(6) As Byte
        k = 0
        Try
            For k = 0 To 9
                buf(0) = 80
                buf(1) = 82
                buf(2) = 32
                buf(3) = 67
                buf(4) = 50
                buf(5) = 13
                send_socket(buf, 1, False)
                msDelay(1)
            Next k
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the alternate port in the shared password frame. Bytes 7 and 8 are zero, and the port
    ''' goes high byte first in 9 and 10: for 5020 (&amp;H139C), buf(9)=19 and buf(10)=156. The text
    ''' handler below enables this button only for whole values from 1 to 65535 other than 502. If
    ''' an exception occurs, the frame turns red.
    ''' </summary>
    Private Sub cmdAltSEMportWR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAltSEMportWR.Click
        Dim buf(10) As Byte
        Dim strPASSWORD As String
        strPASSWORD = "6102"
        Try
            Me.fraIPaddy.ForeColor = Color.Blue
            Me.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"

            buf(0) = &HA2
            buf(1) = &H3A
            buf(2) = Asc(Mid(strPASSWORD, 1, 1))
            buf(3) = Asc(Mid(strPASSWORD, 2, 1))
            buf(4) = Asc(Mid(strPASSWORD, 3, 1))
            buf(5) = Asc(Mid(strPASSWORD, 4, 1))
            buf(6) = &H3A
            buf(7) = &H0
            buf(8) = &H0

            buf(9) = (CLng(Val(txtSEMaltPort.Text)) And &HFF00) \ &H100
            buf(10) = CLng(Val(txtSEMaltPort.Text)) And &HFF
            send_socket(buf, 1, False)
        Catch ex As Exception
            Me.fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Validates the port text on every change. The write button starts disabled and is re-enabled
    ''' only when the value passes. Because Or does not short-circuit, every Val call runs; Val of
    ''' non-numeric text is 0, so that text fails the range test instead of throwing.
    ''' </summary>
    Private Sub txtSEMaltPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSEMaltPort.TextChanged
        Try
            cmdAltSEMportWR.Enabled = False
            If Not IsNumeric(txtSEMaltPort.Text) Or Val(txtSEMaltPort.Text) <= 0 Or Val(txtSEMaltPort.Text) > 65535 Or Val(txtSEMaltPort.Text) = 502 Then
                txtSEMaltPort.ForeColor = Color.Red
            Else
                txtSEMaltPort.ForeColor = Color.Blue
                ' Writing the rounded value back raises TextChanged again, so "8080.6" becomes
                ' "8081" and is validated a second time. When the text is already whole, it does
                ' not change and no second event occurs.
                txtSEMaltPort.Text = Math.Round(Val(txtSEMaltPort.Text))
                cmdAltSEMportWR.Enabled = (txtSEMaltPort.ForeColor = Color.Blue)
            End If
        Catch
            txtSEMaltPort.ForeColor = Color.Red 'inform user a wrong value
        End Try

    End Sub


    ''' <summary>
    ''' Sends the four-byte version request. This is the same request ReadAppVer sends, so the
    ''' button and other callers produce the same bytes.
    ''' </summary>
    Private Sub cmdReadAppVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadAppVer.Click

        Dim bufE(3) As Byte  '4 bytes
        Try
            Me.fraEthVER.ForeColor = Color.Blue
            bufE(0) = &H40 '@ read version: @VER
            bufE(1) = &H56
            bufE(2) = &H45
            bufE(3) = &H52
            send_socket(bufE, 1, False)
        Catch ex As Exception
            Me.fraEthVER.ForeColor = Color.Red
        End Try

    End Sub
    Public Sub ReadAppVer()

        Dim bufE(3) As Byte  '4 bytes
        Try
            Me.fraEthVER.ForeColor = Color.Blue
            bufE(0) = &H40 '@ read version: @VER
            bufE(1) = &H56
            bufE(2) = &H45
            bufE(3) = &H52
            send_socket(bufE, 1, False)
        Catch ex As Exception
            Me.fraEthVER.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number written before a colon in the first four characters. For "12:Foo", the
    ''' loop stops at ctr=3 with strTemp "12" and returns 12. If no colon appears in positions 1 to
    ''' 4, the loop ends with ctr=5 and the result is -1. A colon at position 1, or non-numeric text
    ''' before the colon, makes CInt throw, which is caught, so the result is also -1. strTxt is
    ''' never modified.
    ''' </summary>
    Private Function Parse_cbo_Idx(ByRef strTxt As String) As Integer

        Dim ctr As Short
        Dim strTemp As String
        Dim rtnVal As Integer

        rtnVal = -1
        strTemp = ""
        Try
            For ctr = 1 To 4
                If Mid(strTxt, ctr, 1) = ":" Then
                    Exit For
                Else
                    strTemp = strTemp + Mid(strTxt, ctr, 1)
                End If
            Next ctr

            If ctr <= 4 Then
                rtnVal = CInt(strTemp)
            End If
        Catch ex As Exception

        End Try

        Return rtnVal

    End Function

    'Hardware enable/Enable Provisioning information
    Private Function Parse_hw_get(ByVal ucTmpBytes() As Byte, ByRef iLen As Integer) As String
        ' Turns the first iLen bytes into text, dropping line feeds, and trims it at status
        ' markers. Text with "IS = 4" is kept up to and including the first carriage return after
        ' the marker, and blnHWisFound is set. Text is cut just before "IS = 5" or "IS = 6". Each
        ' Do loop runs its body at most once, because it either exits on a hit or its condition
        ' fails on a miss.
        Dim i As Integer
        Dim iPos As Integer
        Dim strRtn As String
        Dim strHeaderArr As String
        strHeaderArr = ""
        strRtn = ""
        Try
            If blnHWisFound = True Then Return strRtn
            ' The loop bound includes iLen, but the test exits when i reaches iLen, so only bytes
            ' 0 to iLen-1 are read.
            For i = 0 To iLen
                If iLen > i Then
                    If ucTmpBytes(i) <> &HA Then
                        strHeaderArr = strHeaderArr + Chr(ucTmpBytes(i))
                    End If
                Else
                    Exit For
                End If
            Next i
            iPos = 0
            'IpModeEnable = 4
            Do
                iPos = InStr(strHeaderArr, "IS = 4", CompareMethod.Binary)
                Application.DoEvents()
                If (iPos <> 0) Then
                    For i = iPos To Len(strHeaderArr)
                        If Mid(strHeaderArr, i, 1) = Chr(&HD) Then Exit For
                    Next i
                    ' i is the carriage return's position, or Len+1 when there is none; Mid then
                    ' keeps the text to the end of the string.
                    strHeaderArr = Mid(strHeaderArr, 1, i)
                    blnHWisFound = True
                    Exit Do
                End If
            Loop While (iPos <> 0)
            iPos = 0
            'IpModeDisable = 5
            Do
                iPos = InStr(strHeaderArr, "IS = 5", CompareMethod.Binary)
                Application.DoEvents()
                If (iPos <> 0) Then
                    strHeaderArr = Mid$(strHeaderArr, 1, iPos - 1)
                    Exit Do
                End If
            Loop While (iPos <> 0)

            iPos = 0
            'IpModeAllCntrlCloseWebPages= 6
            Do
                iPos = InStr(strHeaderArr, "IS = 6", CompareMethod.Binary)
                Application.DoEvents()
                If (iPos <> 0) Then
                    strHeaderArr = Mid$(strHeaderArr, 1, iPos - 1)
                    Exit Do
                End If
            Loop While (iPos <> 0)

            strRtn = strHeaderArr

        Catch ex As Exception

        End Try
        Return strRtn
    End Function

    'Hardware enable/Enable Provisioning set
    Private Sub Parse_hw_set(ByVal ucTmpBytes() As Byte, ByRef iLen As Integer)
        ' Reads a reply to an I/O setting using the same byte collection as Parse_hw_get. "Er:0"
        ' is checked before the general "Er:" because "Er:" also matches it. On success, it
        ' reports, clears blnHWerChk, sets blnHWisFound and sends two follow-up keystroke pairs
        ' with delays. On any other code, it shows the code's description and clears blnHWerChk.
        Dim i As Integer
        Dim iPos As Integer
        Dim strError As String
        Dim strHeaderArr As String
        Dim buf(2) As Byte
        Dim j As Integer
        strError = ""
        strHeaderArr = ""
        Try
            For i = 0 To iLen
                If iLen > i Then
                    If ucTmpBytes(i) <> &HA Then
                        strHeaderArr = strHeaderArr + Chr(ucTmpBytes(i))
                    End If
                Else
                    Exit For
                End If
            Next i
            iPos = 0
            'IoEnable = 0
            Do
                iPos = InStr(strHeaderArr, "Er:0", CompareMethod.Binary)
                Application.DoEvents()
                If (iPos <> 0) Then
                    MsgBox("Success", 0 & &H40, "I/O set")
                    blnHWerChk = False
                    For i = iPos To Len(strHeaderArr)
                        If Mid(strHeaderArr, i, 1) = Chr(&HD) Then Exit For
                    Next i
                    ' The length i-iPos stops just before the carriage return. For "Er:0\r", the
                    ' status box shows "Er:0".
                    Me.rtxtStat.Text = Mid(strHeaderArr, iPos, i - iPos)
                    blnHWisFound = True
                    buf(0) = &HD 'Enter key
                    buf(1) = &H1B 'escape
                    ' buf holds three bytes, and the third is never set, so it stays zero in both
                    ' sends. The 250 ms and 1000 ms delays separate the two keystroke pairs.
                    send_socket(buf, 1, False)
                    msDelay(250)
                    buf(0) = &H53 'S
                    buf(1) = &HD 'Enter key
                    send_socket(buf, 1, False)
                    msDelay(1000)
                    Exit Sub
                End If
            Loop While (iPos <> 0)

            iPos = 0
            'Error=0
            Do
                iPos = InStr(strHeaderArr, "Er:", CompareMethod.Binary)
                Application.DoEvents()
                If (iPos <> 0) Then
                    ' Collects the characters after "Er:" up to a carriage return. For "Er:12\r",
                    ' strError is "12" and strWHerrCode(12) supplies the description. Non-numeric
                    ' text makes CInt throw, and the empty Catch then ends the method with no
                    ' message shown.
                    For j = iPos + 3 To Len(strHeaderArr)
                        If Mid(strHeaderArr, j, 1) = Chr(&HD) Then Exit For
                        strError = strError + Mid(strHeaderArr, j, 1)
                    Next j
                    strError = strError + vbCrLf + vbCrLf + "Error description: " + strWHerrCode(CInt(strError))
                    MsgBox("I/O Error" + strError, 0 & &H40, "I/O set error")
                    blnHWerChk = False
                    Me.rtxtStat.Text = Mid(strHeaderArr, iPos, j - iPos)
                    Exit Sub
                End If
            Loop While (iPos <> 0)

            iPos = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends the six-byte status request only when blnIsK64 is set; otherwise it returns without
    ''' sending. Exceptions are swallowed, so a failure leaves no visible sign.
    ''' </summary>
    Private Sub ReadSPIstat()
        Dim bufE(5) As Byte  '6 bytes
        Try
            If Not blnIsK64 Then Exit Sub
            bufE(0) = &H88 '@ read spi status:SPIr
            bufE(1) = &H3A
            bufE(2) = &H53
            bufE(3) = &H50
            bufE(4) = &H49
            bufE(5) = &H72

            send_socket(bufE, 1, False)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends the five-byte stack error request. Unlike the other senders, it changes no colour and
    ''' swallows any exception.
    ''' </summary>
    Private Sub ReadStackError()
        Dim bufE(4) As Byte
        Try
            bufE(0) = &H88 '@ read Stack Error: SKE
            bufE(1) = &H3A
            bufE(2) = &H53
            bufE(3) = &H4B
            bufE(4) = &H45

            send_socket(bufE, 1, False)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends a block of carriage-return-terminated text commands as raw bytes, as many times as
    ''' txtLoopCnt says, 100 ms apart. Val of empty or non-numeric text is 0, so nothing is sent
    ''' then.
    ''' </summary>
    Private Sub zzzDebugLoopPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzDebugLoopPK.Click
        Dim m As Integer
        Dim k As Integer
        Dim strBuf As String
        strBuf = "PR P" + vbCr + _
                "PR E" + vbCr + _
                "MR R1" + vbCr + _
                "PR MV" + vbCr + _
                "PR MV" + vbCr + _
                "PR MV" + vbCr + _
                "PR MV" + vbCr + _
                "PR PN" + vbCr + _
                "PR SN" + vbCr + _
                "PR VR" + vbCr + _
                "PR S1" + vbCr + _
                "R1=R1 * -1" + vbCr + _
                "PR S2" + vbCr + _
                "PR S3" + vbCr + _
                "PR S4" + vbCr
        ' The upper bound Len-1 gives one byte per character. AscW fits in a byte here because
        ' every character in strBuf is ASCII.
        Dim bufE(Len(strBuf) - 1) As Byte
        Try
            For k = 1 To Val(Me.txtLoopCnt.Text)
                For m = 0 To Len(strBuf) - 1
                    bufE(m) = AscW(Mid(strBuf, m + 1, 1))
                Next m
                m = 0
                send_socket(bufE, 1, False)
                msDelay(100)
            Next k
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the four gateway octets in the shared password frame, from txtGateWY3 to txtGateWY0.
    ''' Each box's text is converted to Byte implicitly, so text that is empty, non-numeric or above
    ''' 255 throws. The catch then turns the frame red, and nothing is sent.
    ''' </summary>
    Private Sub cmdGatwayWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGatwayWrite.Click
        Dim buf(10) As Byte
        Dim strPASSWORD As String
        strPASSWORD = "6102"
        Try
            Me.fraIPaddy.ForeColor = Color.Blue
            Me.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
            buf(0) = &HA3
            buf(1) = &H3A
            buf(2) = Asc(Mid(strPASSWORD, 1, 1))
            buf(3) = Asc(Mid(strPASSWORD, 2, 1))
            buf(4) = Asc(Mid(strPASSWORD, 3, 1))
            buf(5) = Asc(Mid(strPASSWORD, 4, 1))
            buf(6) = &H3A
            buf(7) = txtGateWY3.Text
            buf(8) = txtGateWY2.Text
            buf(9) = txtGateWY1.Text
            buf(10) = txtGateWY0.Text
            send_socket(buf, 1, False)
        Catch ex As Exception
            Me.fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' The three signature boxes can be edited only while the checkbox is ticked.
    ''' </summary>
    Private Sub chkEIPenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEIPenb.CheckedChanged
        If chkEIPenb.Checked Then
            Me.txtSigName.Enabled = True
            Me.txtSigCkSumH.Enabled = True
            Me.txtSigCkSumL.Enabled = True
        Else
            Me.txtSigName.Enabled = False
            Me.txtSigCkSumH.Enabled = False
            Me.txtSigCkSumL.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the application choice in the shared password frame. The payload byte comes from
    ''' Build_ApplicationByte, applied to the combo's selected index. The reset reminder appears
    ''' only after send_socket returns without an exception; otherwise the application frame turns
    ''' red instead.
    ''' </summary>
    Private Sub cmdSetApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetApp.Click
        Dim buf(7) As Byte
        Dim strPASSWORD As String
        strPASSWORD = "6102"
        Try
            Me.fraApp.ForeColor = Color.Blue
            Me.fraIPaddy.ForeColor = Color.Blue
            Me.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
            buf(0) = &H80
            buf(1) = &H3A
            buf(2) = Asc(Mid(strPASSWORD, 1, 1))
            buf(3) = Asc(Mid(strPASSWORD, 2, 1))
            buf(4) = Asc(Mid(strPASSWORD, 3, 1))
            buf(5) = Asc(Mid(strPASSWORD, 4, 1))
            buf(6) = &H3A
            buf(7) = Build_ApplicationByte(Me.cboApp.SelectedIndex)
            send_socket(buf, 1, False)
            MsgBox("Reset or cycle power on drive to activate application change.", MsgBoxStyle.Information, "Fieldbus application change")
        Catch ex As Exception
            Me.fraApp.ForeColor = Color.Red
        End Try

    End Sub

    ''' <summary>
    ''' Computes the 16-bit two's complement of the sum of three MAC boxes and splits it into two
    ''' bytes. For 1+2+3=6: Not gives -7, masking gives 65529, and adding 1 gives 65530
    ''' (&amp;HFFFA). So HiCk=255 and LowCk=250. A sum of 0 gives 65536 after the +1, and both bytes
    ''' come out 0. The signature name is always set to "79".
    ''' </summary>
    Private Sub cmdCalcCK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcCK.Click
        Dim atemp As Integer
        Dim LowCk As Byte
        Dim HiCk As Byte
        LowCk = 0
        HiCk = 0
        atemp = 0
        Try
            atemp = Val(txtMACaddy2.Text) + Val(txtMACaddy1.Text) + Val(txtMACaddy0.Text)
            atemp = Not (atemp)
            atemp = atemp And &HFFFF
            atemp = atemp + 1

            ' Integer division by &H100 moves the high byte down. &HFEFF has all low eight bits
            ' set, so the value keeps all eight bits and fits in HiCk.
            HiCk = ((atemp And &HFF00) \ &H100) And &HFEFF
            LowCk = atemp And &HFF


            txtSigName.Text = "79"
            txtSigCkSumH.Text = CStr(HiCk)
            txtSigCkSumL.Text = CStr(LowCk)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Debug button that sets the combo's text directly; the next button shows which index results.
    ''' </summary>
    Private Sub zzzzDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzzDebug.Click
        Me.cboAOins100_0.Text = "bb"
    End Sub

    Private Sub zzzButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzButton3.Click
        MsgBox(Me.cboAOins100_0.SelectedIndex.ToString)
    End Sub

    ''' <summary>
    ''' Sends a fixed three-byte request and shows any exception in full.
    ''' </summary>
    Private Sub cmdGetAsyObj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetAsyObj.Click
        Dim buf2(2) As Byte
        Try
            buf2(0) = &H83
            buf2(1) = &H3A
            buf2(2) = &H5C
            send_socket(buf2, 1, False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
