' Drives a CANopen device through SDO transfers. Write_Index does an expedited write and checks
' the reply, and Write_Index_Vstring sends a string as a segmented download. The setpoint, homing
' and enable routines all read the controlword (0x6040) or statusword (0x6041) through Read_Index
' and write them back through Write_Index. Each wait is a busy poll that calls DoEvents, so the
' form stays responsive while it waits. Write_Index stores every reply in glbMyActualMsg, which
' Display_Results later reads.
Option Strict Off
Option Explicit On

Partial Module Module1
    ''' <summary>
    ''' Counts the waits that set a new maximum wait time. It is shown in Lbl1RxOverTime.
    ''' </summary>
    Public glbRxOverTime As Object


    ''' <summary>
    ''' Returns 0 when the reply confirms the write. A nonzero result is the code of the last check
    ''' that failed: 8 for a bad command byte, 2 for index, 3 for subindex, or 4–7 for the highest
    ''' nonzero data byte. For example, a reply with byte 0 = 0x80 and byte 7 nonzero returns 7.
    ''' </summary>
    Public Function Write_Index(ByRef Index As Object, ByRef SubIndex As Object, ByRef DataValue As Object, ByRef DataLen As Object)

        Dim i, TxResult, Timeout, Result As Object
        Dim LocalMSecCount As Object
        Dim RxMsg As TCLightMsg
        RxMsg = New TCLightMsg

        'DataLen=1, 2, or 4 bytes, does not include (potentially) 1 byte for COB-ID
        Result = CAN_Tx_SDO_Request_Write(glbNodeId, Index, SubIndex, DataValue, DataLen)
        TxResult = Result
        ' Timer counts seconds since midnight. When the difference goes negative, adding a day of
        ' milliseconds corrects it across midnight.
        LocalMSecCount = DateAndTime.Timer * 1000

        Do
            Result = CAN_Rx_Sdo(glbNodeId, RxMsg)
            System.Windows.Forms.Application.DoEvents()
            Timeout = DateAndTime.Timer * 1000 - LocalMSecCount
            If Timeout < 0 Then Timeout = Timeout + 86400000
        Loop Until (Result = 0 Or (Timeout >= 1311))
        Dim RxIndex As Object = RxMsg.DATA(2) * 256 + RxMsg.DATA(1)
        Dim RxSubindex As Object = RxMsg.DATA(3)

        Dim cnt As Object = 0
        ' 0x60 is the command byte of a download (write) acknowledgement.
        If RxMsg.DATA(0) <> &H60 Then cnt = 8

        If (RxIndex <> Index) Then cnt = 2
        If (RxSubindex <> SubIndex) Then cnt = 3

        For i = 4 To 7
            If (RxMsg.DATA(i) <> 0) Then cnt = i
        Next i

        glbMyActualMsg = RxMsg
        Write_Index = cnt
    End Function
    Public Function Write_Index_Vstring(ByRef Index As Object, ByRef SubIndex As Object, ByRef txtMsg As String)

        Dim DataLen As Integer

        Dim KeepAlive, loopCNT, i, timeout, LocalMSecCount, Result As Object
        Dim Test As Integer
        Dim IndexLow, IndexHigh As Object
        Dim ojTCLightMsg As TCLightMsg
        Dim RxMsg As TCLightMsg
        ojTCLightMsg = New TCLightMsg
        RxMsg = New TCLightMsg
        Dim DATA(7) As Byte
        Dim msgStr As String

        ' Pads the index to four hex digits and splits it into bytes. For example, 0x1008 gives
        ' "1008", so low = 0x08 and high = 0x10.
        msgStr = Right("000" & Hex(Index), 4)
        IndexLow = CShort("&H" & Mid(msgStr, 3, 2))
        IndexHigh = CShort("&H" & Mid(msgStr, 1, 2))
        DataLen = Len(txtMsg)
        Test = DataLen

        ' Puts the string length into bytes 4–7, least significant byte first. For example, a
        ' length of 300 gives 2C 01 00 00.
        For i = 4 To 7
            DATA(i) = Test And &HFF
            Test = Test \ 256
        Next i

        ' Command 0x21 starts a segmented download with the size given in the data bytes.
        Result = CAN_Tx_Msg0_7((&H600 + glbNodeId), &H0, 1, 8, &H21, IndexLow, IndexHigh, SubIndex, DATA(4), DATA(5), DATA(6), DATA(7)) 'Tell p to send msg

        If (Result <> 0) Then
            Display_Line("ErrRet=" & Str(Result) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))
        End If

        LocalMSecCount = DateAndTime.Timer * 1000
        loopCNT = 0
        ' Polls at least twice for up to 2311 ms. It pumps UI events only after 311 ms.
        Do
            timeout = DateAndTime.Timer * 1000 - LocalMSecCount
            If timeout < 0 Then timeout = timeout + 86400000
            Result = CAN_Rx_Sdo(glbNodeId, RxMsg)  'Check for message Response
            If (timeout >= 311) Then
                System.Windows.Forms.Application.DoEvents()
            End If
            loopCNT = loopCNT + 1
        Loop Until (Result = 0 Or (timeout >= 2311 And loopCNT >= 2))


        ' When this wait beats the recorded maximum, it updates that record and bumps the counter.
        If (timeout > Val(Form1.Text1Overtime.Text)) Then
            Form1.Text1Overtime.Text = FormatNumber(timeout, 0)
            glbRxOverTime = glbRxOverTime + 1
            Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
        End If

        Dim RxIndex As Object = RxMsg.DATA(2) * 256 + RxMsg.DATA(1)
        Dim RxSubindex As Object = RxMsg.DATA(3)
        Dim msgIndex As Object = 0
        Dim cntNextMsg As Object = 0
        Dim LoopDataLen As Object
        Dim loopVar As Object
        Dim Unused As Object

        ' Sends one segment of up to 7 characters each pass. The pass whose remainder fits in 7
        ' characters sets the last-segment flag, and that ends the loop.
        Do
            'Establish the number of data bytes used...
            If Len(txtMsg) <= 7 Then
                cntNextMsg = 1
                loopVar = Len(txtMsg)
            Else
                loopVar = 7
            End If

            For i = 1 To loopVar
                ' Bytes after loopVar keep their earlier contents. The unused-byte count in the
                ' command byte tells the receiver to skip them.
                DATA(i) = Asc(Mid(txtMsg, i, 1))
            Next i

            'Now, we may chop off the delivered portion and send another command...
            Unused = 14 And (7 - loopVar) * 2
            txtMsg = Mid(txtMsg, loopVar + 1, Len(txtMsg))

            'We must set Bit 4 to toggle the bit and bit 0 to indicate last message...
            Result = CAN_Tx_Msg0_7((&H600 + glbNodeId), &H0, 1, 8, &H0 + msgIndex + Unused + cntNextMsg, DATA(1), DATA(2), DATA(3), DATA(4), DATA(5), DATA(6), DATA(7)) 'Tell p to send msg
            ' The toggle bit (bit 4) alternates 0, 16, 0, ... on successive segments.
            msgIndex = msgIndex Xor 16

            If (Result <> 0) Then
                Display_Line("ErrRet=" & Str(Result) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex)))
            End If

            LocalMSecCount = DateAndTime.Timer * 1000
            loopCNT = 0
            Do
                timeout = DateAndTime.Timer * 1000 - LocalMSecCount
                If timeout < 0 Then timeout = timeout + 86400000
                Result = CAN_Rx_Sdo(glbNodeId, RxMsg)  'Check for message Response
                If (timeout >= 311) Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                loopCNT = loopCNT + 1
            Loop Until (Result = 0 Or (timeout >= 2311 And loopCNT >= 2))

            If (timeout > Val(Form1.Text1Overtime.Text)) Then
                Form1.Text1Overtime.Text = FormatNumber(timeout, 0)
                glbRxOverTime = glbRxOverTime + 1
                Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
            End If

        Loop While (cntNextMsg <> 1)

        ' Returns the last CAN_Rx_Sdo result, so the reply contents are not checked here.
        Write_Index_Vstring = Result
    End Function
    Public Sub New_Position_Setpoint(ByRef TgtPosition As Object, ByRef relative As Object, ByRef immediate As Object)
        Dim Result, Value, Status, SetpointAck As Object

        ' Clearing with 0xFE9F drops bits 5, 6 and 8 and everything above bit 15. The relative,
        ' immediate and halt options then start from zero.
        Value = Read_Index(&H6040, 0, 1) And (&HFE9F)
        'Need to flip the relative bit if we are
        ' to jog relative
        If relative <> 0 Then Value = Value Or (&H40)
        'End of bit flipping.


        If (immediate <> 0) Then
            Value = Value Or 32
        End If

        ' Any caption other than "Motion" sets the halt bit (bit 8).
        If (Form1.cmdHalt.Text <> "Motion") Then
            Value = Value Or (256)
        End If
        ' The target position must be in place before bit 4 rises, because that edge hands the
        ' setpoint to the drive.
        Result = Write_Index(&H607A, 0, TgtPosition, 4)
        Value = Value Or (&H10)
        Result = Write_Index(&H6040, 0, Value, 2)
        ' Statusword bit 12 is the setpoint acknowledge.
        Status = Read_Index(&H6041, 0, 1)
        SetpointAck = Status And (&H1000)

        ' return to operational as well
        Value = Value And (&HFFFFFFEF)
        Result = Write_Index(&H6040, 0, Value, 2)
        Status = Read_Index(&H6041, 0, 1)
        SetpointAck = Status And (&H1000)
    End Sub
    Public Sub New_Velocity_Setpoint(ByRef TgtVelocity As Object, ByRef relative As Object, ByRef immediate As Object)
        Dim Result, Value As Object

        ' Writes the target velocity first, then writes the controlword with bit 8 set or cleared
        ' according to the halt button caption.
        Result = Write_Index(&H60FF, 0, TgtVelocity, 4)
        Value = Read_Index(&H6040, 0, 1) And (&HFEFF)

        If (Form1.cmdHalt.Text <> "Motion") Then
            Value = Value Or 256
        Else
            Value = Value And (&HFEFF)
        End If
        Result = Write_Index(&H6040, 0, Value, 2)
    End Sub


    ' Use the Controlword bit 4 to start the homing process
    Public Sub Homing_Protocal_Start()
        Dim Result, Value As Object

        ' Clears bit 4 and sets it again before the write.
        Value = Read_Index(&H6040, 0, 1) And (&HFFEF)
        Value = Value Or &H10
        Result = Write_Index(&H6040, 0, Value, 2)
    End Sub


    ' To stop the homing process, bit 4 of the Controlword is set to 0.
    Public Sub Homing_Protocal_Stop()
        Dim Result, Value As Object

        Value = Read_Index(&H6040, 0, 1) And (&HFFEF)
        Result = Write_Index(&H6040, 0, Value, 2)
    End Sub

    ''' <summary>
    ''' Moves the device state machine one step per call, so a caller repeats it to reach Operation
    ''' Enabled. StateBits masks the statusword with 111 (0x6F). Each transition is checked with
    ''' Verify_Value against the expected state, and the result is shown from the last reply.
    ''' </summary>
    Public Sub Device_Control_Operation_Enable()
        Dim Result, Status, ret As Object
        Status = Read_Index(&H6041, 0, 1)
        Dim StateBits As Object = Status And (111)
        ' 64 and 96 are Switch On Disabled, with bit 6 set and bit 5 either off or on.
        If (StateBits = 64 Or StateBits = 96) Then
            Result = Write_Index(&H6040, 0, 6, 2) '0x06 Disable voltage, Rapid Stop Transition
            Status = Read_Index(&H6041, 0, 1)
            ret = Verify_Value(&H21, Status, 111)
            Call Display_Results(ret, glbMyActualMsg)
        Else
            Select Case StateBits
                Case 33 'Swtich On Disable Transition
                    Result = Write_Index(&H6040, 0, 7, 2) '0x07 Disable Voltage Transition
                    Status = Read_Index(&H6041, 0, 1)
                    ret = Verify_Value(&H23, Status, 111)
                    Call Display_Results(ret, glbMyActualMsg)
                Case 35 'Ready To Switch On Transition 
                    Result = Write_Index(&H6040, 0, &HF, 2) '0x0F Switch On, Enable Operation 
                    Status = Read_Index(&H6041, 0, 1)
                    ret = Verify_Value(&H27, Status, 111)
                    Call Display_Results(ret, glbMyActualMsg)
                Case 39 'Operation Enabled Transition
                    Result = Write_Index(&H6040, 0, &HB, 2) '0x0B Enable Operation 
                    Status = Read_Index(&H6041, 0, 1)
                Case 7 'Quick Stop Active Transition ***Either 0x02 or 0x07 both OK to enable operation
                    Result = Write_Index(&H6040, 0, &H9, 2) '0x09 Enable Operation 
                    Status = Read_Index(&H6041, 0, 1)
                ' Writing 0x00, 0x80 and then 0x00 produces a rising edge on bit 7, which requests
                ' a fault reset.
                Case 8, 40 'Fault Reaction Active Transition
                    '0x00, 0x80, 0x00 for Enable Operation and/or Fault Reset Command 
                    Result = Write_Index(&H6040, 0, &H0, 2)
                    Result = Write_Index(&H6040, 0, &H80, 2)
                    Result = Write_Index(&H6040, 0, &H0, 2)
                    Status = Read_Index(&H6041, 0, 1)
            End Select
        End If
    End Sub

End Module
