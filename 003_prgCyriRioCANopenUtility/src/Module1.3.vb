' Builds and exchanges CANopen SDO frames with a node through the CANLight adapter object.
' Requests go out on identifier 1536 + node id (0x600 + node), with the 16-bit index split into a
' low and a high byte. Read_Index_Vstring runs a full upload. It sends the initiate request and
' polls CAN_Rx_Sdo for the reply. It then asks for segments with an alternating toggle bit until
' the byte count, the last-segment flag or command byte 0x80 ends the transfer. The CAN_Tx_*
' helpers fill a TCLightMsg, may echo it through Script_Check_And_Display and return the
' CANLight.Write code. The CAN_Read_* helpers poll CANLight.Read until a frame arrives or a
' millisecond limit passes, and the Verify_* functions compare received data with expected values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1

    ''' <summary>
    ''' Returns the entry's bytes as text, one Chr per byte. The result is empty if the first reply
    ''' times out, and partial if a segment reply times out.
    ''' </summary>
    Public Function Read_Index_Vstring(ByRef Index As Object, ByRef SubIndex As Object, ByRef bScript As Boolean) As Object

        Dim HEXstr As String
        Dim i1 As Object
        Dim K As Object

        Dim cob_id As Object
        Dim rtr As Object
        Dim errRet As Object
        Dim t As Object
        Dim T0 As Object
        Dim iByte As Object
        Dim ByteLen As Object
        Dim SegLen As Object
        Dim NumOfBytes As Object
        Dim result As Object
        Dim bGo As Object
        Dim TT As Object
        Dim iIndex As Object
        Dim iSubIndex As Object
        Dim DataGo As Object
        Dim dVal As Object
        Dim ErrMsg As String

        Dim sVal As String
        Dim rxMsg As New TCLightMsg

        ' Index is padded to four hex digits, so 0x1008 gives "1008". iSubIndex then holds the low
        ' byte 0x08 and iIndex the high byte 0x10, the little-endian order the request puts in
        ' data bytes 1 and 2.
        HEXstr = VB.Right("000" & Hex(Index), 4)

        iSubIndex = CShort("&H" & Mid(HEXstr, 3, 2))
        iIndex = CShort("&H" & Mid(HEXstr, 1, 2))

        'Send read request command for the index value requested.

        errRet = CAN_Tx_Msg0_7(1536 + glbNodeId, 0, bScript, 8, _
        &H40, iSubIndex, iIndex, SubIndex, 0, 0, 0, 0)
        If errRet <> 0 Then Display_Line("ErrRet=" & Str(errRet) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))

        ' VB.Timer counts seconds since midnight. Adding 86400000 ms when the difference goes
        ' negative covers a wait that crosses midnight.
        T0 = VB.Timer * 1000

        K = 0
        Do
            TT = (VB.Timer * 1000 - T0)
            If TT < 0 Then TT = TT + 86400000
            errRet = CAN_Rx_Sdo(glbNodeId, rxMsg)

            If TT >= 311 Then System.Windows.Forms.Application.DoEvents()

            K = K + 1 'Debug K
            ' Stops on the first SDO reply, or after 2311 ms once at least two polls were made.
            ' DoEvents keeps the window responsive only after 311 ms of waiting.
            If errRet = 0 Or (TT >= 2311 And K >= 2) Then Exit Do
        Loop

        If errRet <> 0 Then
            Display_Line("ErrRet=" & Str(errRet) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))
        Else
            ' A wait longer than the value shown in Text1Overtime replaces that value and adds one
            ' to glbRxOverTime.
            If TT > VB.Val(Form1.Text1Overtime.Text) Then
                Form1.Text1Overtime.Text = FormatNumber(TT, 0)
                glbRxOverTime = glbRxOverTime + 1
                Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
            End If

            ' The reply echoes the index little-endian in bytes 1 and 2 and the subindex in byte
            ' 3. A mismatch is only reported, and decoding carries on.
            iIndex = (rxMsg.DATA(2) * 256) + rxMsg.DATA(1)
            iSubIndex = rxMsg.DATA(3)

            If Index <> iIndex Or SubIndex <> iSubIndex Then Display_Line("Err=Mismatch, ExpIndex =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)) & _
            ", ActIndex =" & fHex(iIndex, 2) & "h." & Trim(Str(iSubIndex)))

            iByte = 0

            sVal = ""

            ' Bit 1 of the command byte marks an expedited reply with its data in bytes 4 to 7,
            ' and bits 2 and 3 hold the unused byte count. Example: 0x4F gives (0x4F And 0x0C)/4 =
            ' 3, so NumOfBytes = 1 and only byte 4 is read. iByte then equals NumOfBytes, so the
            ' segment loop is skipped.
            If (rxMsg.DATA(0) And 2) <> 0 Then
                NumOfBytes = 4 - (rxMsg.DATA(0) And &HC) / 4
                bGo = 0
                For DataGo = 4 To 3 + NumOfBytes
                    sVal = sVal & Chr(rxMsg.DATA(DataGo))
                    iByte = iByte + 1 'Debug iByte
                Next
            Else
                ' Bytes 4 to 7 hold the total length as a little-endian 32-bit count. For example,
                ' 0x0A,0,0,0 means 10 bytes to fetch in segments.
                NumOfBytes = rxMsg.DATA(7) * 256 + rxMsg.DATA(6)
                NumOfBytes = NumOfBytes * 256 + rxMsg.DATA(5)
                NumOfBytes = NumOfBytes * 256 + rxMsg.DATA(4)
                bGo = 0
            End If

            ByteLen = 0

            ' With 0x80 as the first reply's command byte, no segment is requested and sVal stays
            ' empty.
            Do Until iByte >= NumOfBytes Or bGo = 1 Or rxMsg.DATA(0) = &H80
                'Now read all other byte values (if any).
                errRet = CAN_Tx_Msg0_7(1536 + glbNodeId, 0, bScript, 8, _
                            &H60 + ByteLen, 0, 0, 0, 0, 0, 0, 0)
                ' ByteLen is the toggle bit, so segment requests alternate 0x60, 0x70, 0x60 and so
                ' on.
                ByteLen = ByteLen Xor &H10
                If errRet <> 0 Then Display_Line("ErrRet=" & Str(errRet) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))

                T0 = VB.Timer * 1000

                K = 0
                Do
                    TT = (VB.Timer * 1000 - T0)
                    If TT < 0 Then TT = TT + 86400000
                    errRet = CAN_Rx_Sdo(glbNodeId, rxMsg)

                    If TT >= 311 Then System.Windows.Forms.Application.DoEvents()

                    K = K + 1 'Debug K
                    If errRet = 0 Or (TT >= 2311 And K >= 2) Then Exit Do
                Loop

                ' A timeout here ends the transfer, keeping the bytes gathered so far.
                If errRet <> 0 Then
                    Display_Line("ErrRet=" & Str(errRet) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))
                    Exit Do
                End If
                If TT > VB.Val(Form1.Text1Overtime.Text) Then
                    Form1.Text1Overtime.Text = FormatNumber(TT, 0)
                    glbRxOverTime = glbRxOverTime + 1
                    Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
                End If

                ' Bits 1 to 3 of the segment command give the unused count out of seven bytes.
                ' Example: 0x0B gives (0x0B And 0x0E)/2 = 5, so SegLen = 2, read from bytes 1 and
                ' 2. Bit 0, set in 0x0B, marks the last segment.
                SegLen = 7 - (rxMsg.DATA(0) And &HE) / 2
                For DataGo = 1 To SegLen
                    sVal = sVal & Chr(rxMsg.DATA(DataGo))
                    iByte = iByte + 1 'Debug iByte
                Next
                bGo = rxMsg.DATA(0) And &H1

            Loop

        End If

        Read_Index_Vstring = sVal
    End Function

    ''' <summary>
    ''' Returns True only if the frame has identifier idx, the standard type, length lx, and first
    ''' lx data bytes equal to d0 onward. Each failed check clears the result, so every check runs.
    ''' </summary>
    Public Function Verify_Msg(ByRef pMsgBuff As TCLightMsg, ByRef idx As Object, ByRef lx As Object, ByRef d0 As Object, ByRef d1 As Object, ByRef d2 As Object, ByRef d3 As Object, ByRef d4 As Object, ByRef d5 As Object, ByRef d6 As Object, ByRef d7 As Object) As Object
        Dim i As Object
        Dim edata(7)
        edata(0) = d0
        edata(1) = d1
        edata(2) = d2
        edata(3) = d3
        edata(4) = d4
        edata(5) = d5
        edata(6) = d6
        edata(7) = d7
        Verify_Msg = True
        If pMsgBuff.ID <> idx Then Verify_Msg = False
        If pMsgBuff.MsgType <> PCAN_USB.MsgTypes.MSGTYPE_STANDARD Then Verify_Msg = False
        If pMsgBuff.Len <> lx Then Verify_Msg = False
        For i = 0 To lx - 1
            If pMsgBuff.DATA(i) <> edata(i) Then Verify_Msg = False
        Next
    End Function

    ''' <summary>
    ''' With a zero mask the whole values must be equal. Otherwise only the masked bits count:
    ''' expected 0x12 and actual 0x1F under mask 0xF0 both give 0x10, so the result is True.
    ''' </summary>
    Public Function Verify_Value(ByRef expVal, ByRef actVal, ByRef mask) As Object
        Verify_Value = True
        If mask <> 0 Then
            If (expVal And mask) <> (actVal And mask) Then Verify_Value = False
        Else
            If expVal <> actVal Then Verify_Value = False
        End If
    End Function

    ''' <summary>
    ''' Sends only the initiate-upload request (command 0x40) and does not wait for the reply.
    ''' iIndex holds the index's low byte and ibyte its high byte.
    ''' </summary>
    Public Function CAN_Tx_SDO_Request_Read(ByRef NodeId, ByRef Index, ByRef SubIndex, ByRef script) As Object
        Dim HEXstr As String
        Dim ibyte As Object
        Dim iIndex As Object
        Dim rc As Object
        Dim msg As New TCLightMsg

        HEXstr = VB.Right("000" & Hex(Index), 4)

        iIndex = CShort("&H" & Mid(HEXstr, 3, 2))
        ibyte = CShort("&H" & Mid(HEXstr, 1, 2))

        msg.ID = 1536 + NodeId
        msg.MsgType = PCAN_USB.MsgTypes.MSGTYPE_STANDARD
        msg.Len = 8
        msg.Data(0) = &H40
        msg.Data(1) = iIndex
        msg.Data(2) = ibyte
        msg.Data(3) = SubIndex
        msg.Data(4) = 0
        msg.Data(5) = 0
        msg.Data(6) = 0
        msg.Data(7) = 0

        If script Then Script_Check_And_Display(0, ">> ", msg, VB.Timer)

        rc = CANLight.Write(msg)
        CAN_Tx_SDO_Request_Read = rc
    End Function

    Public Function CAN_Tx_SDO_Request_Write(ByRef NodeId, ByRef Index, ByRef SubIndex, ByRef DataValue, ByRef DataLen) As Object

        Dim HEXstr As String
        Dim byt1 As Object
        Dim byt0 As Object
        Dim byt2 As Object
        Dim byt3 As Object
        Dim i1 As Object
        Dim J As Object
        Dim iIndex As Object
        Dim msg As New TCLightMsg

        Dim rc As Object

        HEXstr = VB.Right("000" & Hex(Index), 4)

        iIndex = CShort("&H" & Mid(HEXstr, 3, 2))
        i1 = CShort("&H" & Mid(HEXstr, 1, 2))

        '*********************************************************************
        'Create the SDO request message.

        msg.ID = 1536 + NodeId
        msg.MsgType = PCAN_USB.MsgTypes.MSGTYPE_STANDARD
        msg.Len = 8
        ' J is the number of unused data bytes, placed in bits 2 and 3 over the expedited-download
        ' command 0x23. Example: DataLen 2 gives J = 2 and command 0x23 Or 8 = 0x2B.
        J = 4 - DataLen

        msg.Data(0) = &H23 Or (J * 4)

        msg.Data(1) = iIndex
        msg.Data(2) = i1
        msg.Data(3) = SubIndex

        ' The hex text of DataValue is zero-padded to eight digits and split into pairs, placed
        ' low byte first in bytes 4 to 7. For example, "000012AB" gives AB, 12, 00, 00.
        HEXstr = VB.Right("0000000" & fHex(DataValue, 4), 8)

        byt0 = CShort("&H" & Mid(HEXstr, 7, 2))
        byt1 = CShort("&H" & Mid(HEXstr, 5, 2))
        byt2 = CShort("&H" & Mid(HEXstr, 3, 2))
        byt3 = CShort("&H" & Mid(HEXstr, 1, 2))

        msg.Data(4) = byt0
        msg.Data(5) = byt1
        msg.Data(6) = byt2
        msg.Data(7) = byt3

        ' Unlike the read request, this always echoes the frame, with no script flag to suppress
        ' it.
        Script_Check_And_Display(0, ">> ", msg, VB.Timer)

        rc = CANLight.Write(msg)

        '*********************************************************************
        'Return the final return code to the calling program.

        CAN_Tx_SDO_Request_Write = rc
    End Function

    ''' <summary>
    ''' Polls with DoEvents on every pass until a frame arrives (code 0) or 1311 ms pass. d0 takes
    ''' msg's first data byte even after a timeout.
    ''' </summary>
    Public Function CAN_Read_d0_Or_Timeout(ByRef d0) As Object

        Dim vt As Object
        Dim T0 As Object
        Dim rc As Object
        Dim msg As New TCLightMsg

        T0 = VB.Timer * 1000

        Do
            rc = CANLight.Read(msg)
            System.Windows.Forms.Application.DoEvents()
            vt = VB.Timer * 1000 - T0
            If vt < 0 Then vt = vt + 86400000
        Loop Until rc = 0 Or vt >= 1311

        CAN_Read_d0_Or_Timeout = rc
        d0 = msg.DATA(0)
    End Function

    ''' <summary>
    ''' d must hold at least dlc elements. The fields are copied whether or not the read succeeded.
    ''' </summary>
    Public Function CAN_Read_MsgItems_Or_Timeout(ByRef TimeoutMs As Object, ByRef cobid As Object, ByRef Rtr As Object, ByRef d() As Object, ByRef dlc As Object) As Object
        Dim i As Object
        Dim RxMsg As New TCLightMsg

        CAN_Read_MsgItems_Or_Timeout = CAN_Read_Msg_Or_Timeout(TimeoutMs, RxMsg)
        dlc = RxMsg.Len
        For i = 0 To dlc - 1
            d(i) = RxMsg.DATA(i)
        Next
        cobid = RxMsg.ID
        Rtr = RxMsg.MsgType
    End Function

    ''' <summary>
    ''' Uses the same polling as CAN_Read_d0_Or_Timeout, but with the caller's limit in
    ''' milliseconds. Msg is filled by CANLight.Read, and the last read code is returned.
    ''' </summary>
    Public Function CAN_Read_Msg_Or_Timeout(ByRef TimeoutMs As Object, ByRef Msg As TCLightMsg) As Object
        Dim rc As Object
        Dim vt As Object
        Dim T0 As Object
        T0 = VB.Timer * 1000

        Do
            rc = CANLight.Read(Msg)
            System.Windows.Forms.Application.DoEvents()
            vt = VB.Timer * 1000 - T0
            If vt < 0 Then vt = vt + 86400000
        Loop Until rc = 0 Or vt >= TimeoutMs
        CAN_Read_Msg_Or_Timeout = rc
    End Function

    ''' <summary>
    ''' All eight data bytes are filled whatever DataLen is, and DataLen only sets msg.Len. The
    ''' frame is echoed only when script is True, and the Write code is returned as a CANResult.
    ''' </summary>
    Public Function CAN_Tx_Msg0_7(ByRef CanId As Object, ByRef MsgTyp As Object, ByRef script As Boolean, ByRef DataLen As Object, ByRef d0 As Byte, ByRef d1 As Byte, ByRef d2 As Byte, ByRef d3 As Byte, ByRef d4 As Byte, ByRef d5 As Byte, ByRef d6 As Byte, ByRef d7 As Byte) As CANResult
        Dim msg As New TCLightMsg
        Dim rc As Object

        msg.ID = CanId
        msg.MsgType = MsgTyp
        msg.Len = DataLen
        msg.DATA(0) = d0
        msg.DATA(1) = d1
        msg.DATA(2) = d2
        msg.DATA(3) = d3
        msg.DATA(4) = d4
        msg.DATA(5) = d5
        msg.DATA(6) = d6
        msg.DATA(7) = d7

        If script Then Script_Check_And_Display(0, ">> ", msg, VB.Timer)

        rc = CANLight.Write(msg)
        CAN_Tx_Msg0_7 = rc
    End Function

End Module
