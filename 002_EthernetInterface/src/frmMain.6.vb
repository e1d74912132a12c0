Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Function & Subroutine"

    ''' <summary>
    ''' Raised by csSock's Connected event with the connect state and the socket. On connect it
    ''' shows both endpoints, marks the link as fresh, locks cmdSetAsyObj, switches to the config
    ''' tab and starts a version read. On disconnect it only resets the connect controls.
    ''' </summary>
    Private Sub ProcConnected(ByVal blnConnected As Boolean, ByVal sock As Socket) Handles csSock.Connected
        Try
            If blnConnected = True Then
                Dim addr As IPAddress
                Dim LocalIP As String
                Dim LocalPort As String
                Dim RemoteIP As String
                Dim RemotePort As String
                ' The address goes through ToString and IPAddress.Parse and then ToString again,
                ' so the text shown is the normalised address form. The port is appended
                ' afterwards as ":port".
                addr = IPAddress.Parse(CType(sock.LocalEndPoint, IPEndPoint).Address.ToString)
                LocalIP = addr.ToString
                LocalIP &= ":" & CType(sock.LocalEndPoint, IPEndPoint).Port.ToString
                addr = IPAddress.Parse(CType(sock.RemoteEndPoint, IPEndPoint).Address.ToString)
                RemoteIP = addr.ToString
                RemotePort = CType(sock.RemoteEndPoint, IPEndPoint).Port.ToString
                txtConnectBox.Text = LocalIP & " Is connected to: " & RemoteIP & ":" & RemotePort
                blnFreshConn = True
                cmdSetAsyObj.Enabled = False
                tabMain.SelectedIndex = TABCFG_IDX
                ' The click handler is called directly, so the first request on a new link is the
                ' application version read, made as if the button had been pressed.
                cmdReadAppVer_Click(cmdReadAppVer, Nothing)
            Else
                cmdConnect.Text = "Connect"
                cmdConnect.ForeColor = Color.Black
                txtConnectBox.Text = ""
                btnRstDrive.Enabled = False
            End If
        Catch ex As Exception
            ' Any failure, such as a socket whose endpoints are no longer available, is shown in a
            ' message box and not rethrown to the event source.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a selector index to the byte sent to the drive and shows or hides the PNIO down
    ''' controls to match. For example, i = 2 returns 4 and shows the label, text box and help
    ''' button. Index 0 or 1 hides all four controls.
    ''' </summary>
    Private Function Build_ApplicationByte(i As Integer) As Byte

        Dim result As Byte

        Select Case i
            Case 0
                result = 0  'do not send any data to the drive
                Me.lblPNIOdn.Visible = False
                Me.cmdProfiDn.Visible = False
                Me.txtPNIOdn.Visible = False
                Me.cmdPNIO_dn_help.Visible = False
            Case 1
                result = 2  '0x02 - ODVA Exclusive Owner I/O in only
                Me.lblPNIOdn.Visible = False
                Me.cmdProfiDn.Visible = False
                Me.txtPNIOdn.Visible = False
                Me.cmdPNIO_dn_help.Visible = False
            Case 2
                result = 4  '0x04 - Profinet W/ direction bit enabled
                Me.lblPNIOdn.Visible = True
                Me.txtPNIOdn.Visible = True
                Me.cmdPNIO_dn_help.Visible = True
            ' An out-of-range index returns 0 and leaves the PNIO controls as they were.
            Case Else
                result = 0  'send 0x00 as undecidible 
        End Select

        Return result

    End Function

    ''' <summary>
    ''' Sends two Modbus function 43 / MEI 14 (Read Device Identification) requests and copies the
    ''' returned object strings into lblOds_00 to lblOds_06. cmdFC_2B is disabled for the whole
    ''' exchange and re-enabled after the Try block, even when an exception occurs.
    ''' </summary>
    Private Sub Build_DeviceID()
        ' FC 43
        ' Subfunction Code 14
        ' Dev iD (fc 43 u16)
        ' Object id (fc 43)
        Dim uiStart As Integer = 0
        Dim BinStartAddr As Integer
        Dim BinByteCnt As Integer
        Dim strTemp As String = ""

        Try
            cmdFC_2B.Enabled = False
            SetMBpacket(1, 0, 5, 1, &H2B, &HE, 1, 0, 0, 0, 0, 0, 0, 0)
            ' The reply is not awaited. ucRcvBufCpy is read after a fixed delay, so the parsing
            ' below assumes the response has been copied there within that time.
            cmdSend1_Click(0, Nothing)
            msDelay(150)
            ' Index 7 is the function code after the 7-byte Modbus TCP header. A value other than
            ' 0x2B means an exception reply, whose code is at index 8.
            If ucRcvBufCpy(7) = &H2B Then
                'Start Addr for FC 43
                'For Read Device ID code 01 
                '	Basic		002: Stream (basic)
                '	Regular		003: Stream (regular)
                '	Extended	129: Stream (extended)
                '	Extended	130: Stream (extended)
                'For Read Device ID code 02 
                '	All	000-255: Stream (individual objects)
                'For Read Device ID code 03 and 04 
                '	Specific	000-255: Stream (individual object)
                uiStart = &H10 '16
                ' The reply layout is: object count at 13, first object id at 14, its length at 15
                ' and its bytes from 16. For example, a length of 5 gives BinStartAddr 20, so
                ' bytes 16 to 20 are read.
                BinStartAddr = uiStart + (ucRcvBufCpy(15) - 1)
                While uiStart <= BinStartAddr
                    strTemp &= Chr(ucRcvBufCpy(uiStart))
                    uiStart += 1
                End While
                lblOds_00.Text = strTemp
                ' Labels for objects that the reply does not contain are not cleared and keep
                ' their earlier text.
                If ucRcvBufCpy(13) > 1 Then
                    ' The next object's id sits right after the first value and its length follows
                    ' it. With a first length of 5, the id is at 21, the length at 22 and the
                    ' value starts at 23 = 5 + 15 + 3.
                    BinByteCnt = (ucRcvBufCpy(15) + 15) + 3
                    strTemp = ""
                    uiStart = BinByteCnt
                    While uiStart <= (ucRcvBufCpy(BinByteCnt - 1) + (BinByteCnt - 1))
                        strTemp &= Chr(ucRcvBufCpy(uiStart))
                        uiStart += 1
                    End While
                    lblOds_01.Text = strTemp
                End If
                If ucRcvBufCpy(13) > 2 Then
                    ' After the previous loop, uiStart is one past the last value byte. Adding 2
                    ' skips the next object's id and length bytes, and that length is then read at
                    ' BinStartAddr - 1.
                    BinStartAddr = uiStart + 2
                    strTemp = ""
                    uiStart = BinStartAddr
                    While uiStart <= (ucRcvBufCpy(BinStartAddr - 1) + (BinStartAddr - 1))
                        strTemp &= Chr(ucRcvBufCpy(uiStart))
                        uiStart += 1
                    End While
                    lblOds_02.Text = strTemp
                End If
            Else
                MsgBox("Error Occurred: " & ucRcvBufCpy(8).ToString, MsgBoxStyle.Critical, ucRcvBufCpy(7).ToString)
            End If
            '***********
            SetMBpacket(2, 0, 5, 1, &H2B, &HE, 2, 0, 0, 0, 0, 0, 0, 0)
            cmdSend1_Click(0, Nothing)
            ' The second request, for the regular stream, gets a longer wait than the first, and
            ' its parsing repeats the same layout for up to four objects.
            msDelay(550)
            strTemp = ""
            ' A reply other than 0x2B to this second request is ignored without a message.
            If ucRcvBufCpy(7) = &H2B Then
                'Start Addr for FC 43
                'For Read Device ID code 01 
                '	Basic		002: Stream (basic)
                '	Regular		003: Stream (regular)
                '	Extended	129: Stream (extended)
                '	Extended	130: Stream (extended)
                'For Read Device ID code 02 
                '	All	000-255: Stream (individual objects)
                'For Read Device ID code 03 and 04 
                '	Specific	000-255: Stream (individual object)
                uiStart = &H10 '16
                BinStartAddr = uiStart + (ucRcvBufCpy(15) - 1)
                While uiStart <= BinStartAddr
                    strTemp &= Chr(ucRcvBufCpy(uiStart))
                    uiStart += 1
                End While
                lblOds_03.Text = strTemp
                If ucRcvBufCpy(13) > 1 Then
                    BinByteCnt = (ucRcvBufCpy(15) + 15) + 3
                    strTemp = ""
                    uiStart = BinByteCnt
                    While uiStart <= (ucRcvBufCpy(BinByteCnt - 1) + (BinByteCnt - 1))
                        strTemp &= Chr(ucRcvBufCpy(uiStart))
                        uiStart += 1
                    End While
                    lblOds_04.Text = strTemp
                End If
                If ucRcvBufCpy(13) > 2 Then
                    BinStartAddr = uiStart + 2
                    strTemp = ""
                    uiStart = BinStartAddr
                    While uiStart <= (ucRcvBufCpy(BinStartAddr - 1) + (BinStartAddr - 1))
                        strTemp &= Chr(ucRcvBufCpy(uiStart))
                        uiStart += 1
                    End While
                    lblOds_05.Text = strTemp
                End If
                If ucRcvBufCpy(13) > 3 Then
                    BinByteCnt = uiStart + 2
                    strTemp = ""
                    uiStart = BinByteCnt
                    While uiStart <= (ucRcvBufCpy(BinByteCnt - 1) + (BinByteCnt - 1))
                        strTemp &= Chr(ucRcvBufCpy(uiStart))
                        uiStart += 1
                    End While
                    lblOds_06.Text = strTemp
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        cmdFC_2B.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns uiValue as upper-case hex, zero-padded or cut to iSize * 2 digits. For example, 300
    ''' with iSize 2 gives "012C". 70000 (0x11170) with iSize 2 keeps only the low digits, giving
    ''' "1170".
    ''' </summary>
    Private Function ConvertAddress(ByVal uiValue As UInt32, ByVal iSize As Integer) As String
        Dim strTemp As String
        Dim strSize As String
        Dim buff As String = "00"
        Dim binResult As UInt32

        'user input a decimal value 
        'this needs to be stored in a 16-bit hex value 
        Try
            'ex. 0 - 65535 >> 0000 - ffff 
            Select Case iSize
                Case 2
                    strSize = "0000"
                Case 3
                    strSize = "000000"
                Case 4
                    strSize = "00000000"
                ' Any other size still pads with four zeros, but the width taken is iSize * 2, so
                ' iSize 1 gives two digits.
                Case Else
                    strSize = "0000"
            End Select
            'combine individual bytes 
            buff = Strings.Right(strSize & Hex(uiValue).ToString, iSize * 2)
        Catch ex As Exception
            strSize = "FFFFFFFF"
        End Try
        Return buff
    End Function

    ''' <summary>
    ''' Asks for a save path and writes an L5X user-defined data type for the outputs. Each member
    ''' takes its name from a combo box, following the XML layout sketched in the comment below.
    ''' </summary>
    Private Sub CreatO2T_L5X_file()
        Dim strData As String
        Dim strFileDefault As String = "CyriRio_Outputs_O2T.L5X"
        Dim strFileName As String = "C:\"
        Dim strFileType As String = "*.L5X"
        Dim strCreateData As String = ""

        '<?xml version="1.0" encoding="UTF-8"?>
        '<RSLogix5000Content SchemaRevision="1.0" SoftwareRevision="18.03" TargetName="O2T_Template" TargetType="Controller"
        '                    ContainsContext="true" ExportDate="Mon Apr 21 10:14:40 2014" ExportOptions="NoRawData L5KData DecoratedData ContextData Dependencies ForceProtectedEncoding">
        '    <Controller Use="Target" Name="O2T_Template">
        '        <DataTypes Use="Context">
        '            <DataType Name="CyriRio_Outputs_O2T" Family="NoFamily" Class="User">
        '                <Members>
        '                    <Member Name="i_data_0" DataType="SINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_1" DataType="SINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_2" DataType="SINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_3" DataType="SINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_4" DataType="INT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_5" DataType="INT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_6" DataType="DINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_7" DataType="DINT" Dimension="0" Radix="Decimal"/>
        '                    <Member Name="i_data_8" DataType="REAL" Dimension="0" Radix="Float"/>
        '                    <Member Name="i_data_9" DataType="REAL" Dimension="0" Radix="Float"/>
        '                </Members>
        '            </DataType>
        '        </DataTypes>
        '    </Controller>
        '</RSLogix5000Content>


        Try
            With sfdSaveFile
                .Reset()
                .Title = "Select Dir./Path to save CyriRioOutputs_O2T.L5X file"
                .CheckPathExists = True
                .Filter = "User Defined Data Type Files(" & strFileType & ")|" & strFileType
                .InitialDirectory = CurDir()
                .FileName = strFileDefault
            End With
            ' Cancelling the dialog returns without creating a file. File.CreateText then creates
            ' the chosen file or overwrites it.
            If (sfdSaveFile.ShowDialog() = DialogResult.OK) Then
                strFileName = sfdSaveFile.FileName
            Else
                Return
            End If

            Using sw As StreamWriter = File.CreateText(strFileName)
                ' The export date is the current UTC time in the "U" universal full date/time
                ' format, wrapped in double quotes to form the attribute value.
                strData = Chr(34) & Now.ToUniversalTime.ToString("U") & Chr(34)
                ' The strO2Tdata fields supply the XML header and the opening elements up to the
                ' DataType tag, split so that ExportDate can be inserted between strO2Tdata2 and
                ' strO2Tdata3.
                sw.WriteLine(strO2Tdata0)
                sw.WriteLine(strO2Tdata1 & strO2Tdata2 & "ExportDate=" & strData & strO2Tdata3)
                sw.WriteLine(strO2Tdata4)
                sw.WriteLine(strO2Tdata5)
                sw.WriteLine(strO2Tdata6)
                sw.WriteLine("<Members>")
                'Write config params
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_0.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_1.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_2.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_3.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_4.Text.Trim(" "c) & Chr(34) & strO2Tdata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_5.Text.Trim(" "c) & Chr(34) & strO2Tdata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_6.Text.Trim(" "c) & Chr(34) & strO2Tdata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_8.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_9.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_10.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_11.Text.Trim(" "c) & Chr(34) & strO2Tdata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_12.Text.Trim(" "c) & Chr(34) & strO2Tdata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins112_13.Text.Trim(" "c) & Chr(34) & strO2Tdata9)
                ' The closing tags must mirror the opening ones written from the strO2Tdata
                ' fields, or the file will not be well-formed XML.
                sw.WriteLine("</Members>")
                sw.WriteLine("</DataType>")
                sw.WriteLine("</DataTypes>")
                sw.WriteLine("</Controller>")
                sw.WriteLine("</RSLogix5000Content>")
                sw.Flush()
                sw.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the input-side counterpart of CreatO2T_L5X_file with the same dialog, date stamp and
    ''' closing structure. The member list comes from the cboAOins100 combos and starts with one
    ''' fixed hidden member.
    ''' </summary>
    Private Sub CreatT2O_L5X_file()
        Dim strData As String
        Dim strFileDefault As String = "CyriRio_Inputs_T2O.L5X"
        Dim strFileName As String = "C:\"
        Dim strFileType As String = "*.L5X"
        Dim strCreateData As String = ""

        Try
            With sfdSaveFile
                .Reset()
                .Title = "Select Dir./Path to save CyriRio_Inputs_T2O.L5X file"
                .CheckPathExists = True
                .Filter = "User Defined Data Type Files(" & strFileType & ")|" & strFileType
                .InitialDirectory = CurDir()
                .FileName = strFileDefault
            End With
            If (sfdSaveFile.ShowDialog() = DialogResult.OK) Then
                strFileName = sfdSaveFile.FileName
            Else
                Return
            End If

            Using sw As StreamWriter = File.CreateText(strFileName)
                strData = Chr(34) & Now.ToUniversalTime.ToString("U") & Chr(34)
                sw.WriteLine(strT2Odata0)
                sw.WriteLine(strT2Odata1 & strT2Odata2 & "ExportDate=" & strData & strT2Odata3)
                sw.WriteLine(strT2Odata4)
                sw.WriteLine(strT2Odata5)
                sw.WriteLine(strT2Odata6)
                sw.WriteLine("<Members>")
                'Reserved word. Add Special Member Here
                sw.WriteLine("<Member Name=""ZZZZZZZZZZMDrive0"" DataType=""SINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""true""/>")
                'Write parameters
                sw.WriteLine("<Member Name=""" & cboAOins100_0.Text.Trim(" "c) & """" & strT2Odata9 & """0""/>")
                sw.WriteLine("<Member Name=""" & cboAOins100_1.Text.Trim(" "c) & """" & strT2Odata9 & """1""/>")
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins100_2.Text.Trim(" "c) & Chr(34) & strT2Odata8)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins100_5.Text.Trim(" "c) & Chr(34) & strT2Odata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins100_6.Text.Trim(" "c) & Chr(34) & strT2Odata7)
                sw.WriteLine("<Member Name=" & Chr(34) & cboAOins100_7.Text.Trim(" "c) & Chr(34) & strO2Tdata7)
                sw.WriteLine("</Members>")
                sw.WriteLine("</DataType>")
                sw.WriteLine("</DataTypes>")
                sw.WriteLine("</Controller>")
                sw.WriteLine("</RSLogix5000Content>")
                sw.Flush()
                sw.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Parses 2 * iByteCnt hex characters of strData, starting at the 1-based position iStart, into
    ''' an unsigned value. For example, "0A1B2C" with iStart 3 and iByteCnt 2 reads "1B2C" and
    ''' returns 6956.
    ''' </summary>
    Private Function ConvertASCII2BIN(ByVal strData As String, ByVal iStart As Integer, Optional ByVal iByteCnt As Integer = 2) As UInt32
        Dim t1 As UInt32 = 0

        Try
            ' convert a letter of a given string data at a given starting position
            Select Case iByteCnt
                Case 1 '00 
                    t1 = Convert.ToUInt32(Mid(strData, iStart, 2), 16)
                Case 2 '00 00 
                    t1 = Convert.ToUInt32(Mid(strData, iStart, 4), 16)
                Case 3 '00 00 00 
                    t1 = Convert.ToUInt32(Mid(strData, iStart, 6), 16)
                Case 4 '00 00 00 00 
                    ' An iByteCnt outside 1 to 4 matches no case and returns 0 without a message.
                    t1 = Convert.ToUInt32(Mid(strData, iStart, 8), 16)
            End Select
        Catch ex As Exception
            ' Text that is not valid hex is reported in a message box and yields 0. Callers
            ' therefore cannot tell a failure from a real zero.
            MsgBox("f(x) ConvertASCII2BIN fail!", MsgBoxStyle.Critical, "File Error")
            t1 = 0
        End Try

        Return t1

    End Function

#End Region

End Class
