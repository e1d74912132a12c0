' Supports a CANopen test tool. It resets shared counters and queues, formats values for display,
' maps baud-rate codes, and receives CAN frames. Reception uses two 16-slot ring buffers.
' CAN_Rx_Sdo waits for SDO replies from one node and parks other frames in tGlbMiscRx, while
' CAN_Rx_Misc does the reverse and parks SDO-range frames in tGlbSdoRx, so neither reader discards
' frames meant for the other. Both poll CANLight.Read in loops that pump Application.DoEvents and
' measure milliseconds since midnight from DateAndTime.Timer. The NVM routines run a
' write-then-read sequence driven by the Tag of two Form1 buttons.
Partial Module Module1

    Public Sub Init_Of_Glb_Parameters()

        ' Milliseconds since midnight, taken as a start reference.
        lngGlbTimerMs = DateAndTime.Timer * 1000

        glbPTimeMs = 0
        glbPTimeN = 0

        glbTestNum = 1
        glbNoReplyTimeouts = 0
        Form1.LblNoReply.Text = glbNoReplyTimeouts
        glbRxOverTime = 0
        Form1.Lbl1RxOverTime.Text = glbRxOverTime
        glbWrongIndexReply = 0
        Form1.LblWrngIndx.Text = glbWrongIndexReply


        ' Setting In and Ot equal marks each ring as empty before Initialize.
        tGlbSdoRx.In_Renamed = 0
        tGlbSdoRx.Ot = 0
        tGlbSdoRx.Initialize()

        tGlbMiscRx.In_Renamed = 0
        tGlbMiscRx.Ot = 0
        tGlbMiscRx.Initialize()

        tGlbAllTx.In_Renamed = 0
        tGlbAllTx.Ot = 0
        tGlbAllTx.Initialize()


        Dim s As String
        ' The node id box is read as hex, so "7F" becomes "&H7F", which is 127; text that is not
        ' numeric leaves glbNodeId at its previous value.
        s = "&H" + Form1.Text1_NodeId.Text
        If IsNumeric(s) Then
            glbNodeId = s
        End If
        glbAppSoftVer = ""
        glbBootSoftVerPrefix = 0
        glbBootSoftVerSuffix = 0
    End Sub

    Public Function M3000_State_to_Description(ByRef Mstate) As String
        Dim desc As String

        ' An unmatched state code leaves desc empty, so only the hex prefix shows: 1 gives "01h =
        ' ", and &H16 gives "16h = Ramping to New Speed".
        If Mstate = 0 Then desc = "Move Idle"
        If Mstate = 2 Then desc = "Sim Decel to Rp (CVEL>VI)"
        If Mstate = 3 Then desc = "Sim Decel to Rp (CVEL<VI)"
        If Mstate = 6 Then desc = "Going to Tp"
        If Mstate = 4 Then desc = "Going to PntOfNoRtn"
        If Mstate = 7 Then desc = "Toward Tp & past PntOfNoRtn"
        If Mstate = 5 Then desc = "Sim Decel to Et"
        If Mstate = 9 Then desc = "ToEt & Past PntOfNoRtn"
        If Mstate = &H10& Then desc = "Velocity Idle"
        If Mstate = &H12& Then desc = "Sim Decel To Rp"
        If Mstate = &H16& Then desc = "Ramping to New Speed"
        If Mstate = &H15& Then desc = "Sim Decel to Stop"
        If Mstate = &H1F& Then desc = "At Speed"

        M3000_State_to_Description = fHex(Mstate, 1) + "h = " + desc
    End Function


    '***************************************************************************************
    '***************************************************************************************
    Public Function fHex(ByRef value_in, ByRef num_of_bytes) As String
        Dim hex_str As String, s1 As String

        ' Values above the signed 32-bit range are shifted down by 2^32 so Hex sees the same bit
        ' pattern as a negative number; 4294967295 becomes -1 and ends as FFFFFFFF.
        If value_in > 2147483647 Then
            hex_str = Hex(value_in - 4294967296.0#)
        Else
            hex_str = Hex(value_in)
        End If
        ' Pads with zeros on the left and keeps only the last 2*num_of_bytes digits, so fHex(5,1)
        ' is "05" and fHex(&H1234,1) is cut to "34".
        s1 = Right("0000000" & hex_str, 2 * num_of_bytes)
        fHex = s1
    End Function
    '***************************************************************************************
    '***************************************************************************************

    Public Function BaudCodes(ByRef i)
        ' Index 0 and 1 both map to the 1M code; an index outside 0 to 9 returns Nothing.
        If i = 0 Then BaudCodes = 20             '1M
        If i = 1 Then BaudCodes = 20             '1M
        If i = 2 Then BaudCodes = 28             '500K
        If i = 3 Then BaudCodes = 284            '250K
        If i = 4 Then BaudCodes = 796            '125K
        If i = 5 Then BaudCodes = 17199          '100K
        If i = 6 Then BaudCodes = 18223          '50K
        If i = 7 Then BaudCodes = 21295          '20K
        If i = 8 Then BaudCodes = 26415          '10K
        If i = 9 Then BaudCodes = 32639          '5K
    End Function

    Public Function BaudDecode(ByRef bcode_num) As String
        ' Inverse of BaudCodes; an unknown code returns Nothing.
        If bcode_num = 20 Then BaudDecode = "1M"          '1M
        If bcode_num = 20 Then BaudDecode = "1M"          '1M
        If bcode_num = 28 Then BaudDecode = "500K"        '500K
        If bcode_num = 284 Then BaudDecode = "250K"       '250K
        If bcode_num = 796 Then BaudDecode = "125K"       '125K
        If bcode_num = 17199 Then BaudDecode = "100K"     '100K
        If bcode_num = 18223 Then BaudDecode = "50K"      '50K
        If bcode_num = 21295 Then BaudDecode = "20K"      '20K
        If bcode_num = 26415 Then BaudDecode = "10K"      '10K
        If bcode_num = 32639 Then BaudDecode = "5K"       '5K
    End Function

    Public Sub DelayMs(ByRef DelayTimeMs)
        Dim t1
        t1 = DateAndTime.Timer * 1000

        ' Busy-waits while pumping UI events; the second test ends the wait early if Timer wrapped
        ' at midnight, so a delay spanning midnight is cut short instead of running on.
        Do
            Application.DoEvents()
        Loop Until (DateAndTime.Timer * 1000 - t1 >= DelayTimeMs) Or (DateAndTime.Timer * 1000 < t1)
    End Sub

    Public Function Decode_to_Char_or_Hex(ByRef d0 As Object) As String
        ' CR and LF pass through as characters; other control codes and bytes 7Fh and up show as
        ' two hex digits in angle brackets (9 gives "<09>", 27 gives "<1B>"); printable bytes
        ' become their character.
        Select Case d0
            Case 10, 13
                Decode_to_Char_or_Hex = Chr(d0)
            Case Is <= &HF&
                Decode_to_Char_or_Hex = "<0" + Hex(d0) + ">"
            Case Is <= &H1F&
                Decode_to_Char_or_Hex = "<" + Hex(d0) + ">"
            Case Is >= &H7F&
                Decode_to_Char_or_Hex = "<" + Hex(d0) + ">"
            Case Else
                Decode_to_Char_or_Hex = Chr(d0)
        End Select
    End Function

    Public Function CAN_Rx_Sdo(ByRef NodeId As Object, ByRef Msg As TCLightMsg) As Object
        Dim qresult As Boolean
        Dim sdo_qresult As Boolean
        Dim t1, t2, t3
        Dim work

        t1 = 32
        ' Queued replies are checked first, and entries whose low 7 ID bits differ from NodeId are
        ' popped and dropped; t3 here only receives the queued timestamp and is reused below as
        ' elapsed time.
        qresult = PopQueIfNotEmpty(tGlbSdoRx, Msg, t3)
        Do While qresult And NodeId <> (Msg.ID And &H7F)
            qresult = PopQueIfNotEmpty(tGlbSdoRx, Msg, t3)
        Loop
        If qresult Then
            t1 = 0
        Else
            ' t2 is set once, so the 1311 ms limit covers the whole wait, including frames skipped
            ' for other nodes.
            t2 = DateAndTime.Timer * 1000

            Do
                ' The inner loop stops on a read frame (0), on the deadline, or on result 1C00h;
                ' any nonzero exit ends the call, returning that code.
                Do
                    t1 = CANLight.Read(Msg)
                    Application.DoEvents()
                    t3 = DateAndTime.Timer * 1000 - t2
                    ' Adds a day in ms when Timer wrapped at midnight.
                    If t3 < 0 Then t3 = t3 + 86400000
                Loop Until t1 = 0 Or t3 >= 1311 Or t1 = &H1C00   '1311 at baud = 1M, 3 bytes incoming
                If t1 <> 0 Then
                    sdo_qresult = False
                    qresult = True
                Else
                    ' SDO replies here are IDs 581h to 5FFh, and the node is the low 7 bits, so
                    ' 585h is node 5.
                    If (&H580 < Msg.ID And Msg.ID <= &H5FF) Then
                        If NodeId = (Msg.ID And &H7F) Then
                            sdo_qresult = True  'index, subindex, error_code found in previous call
                            qresult = True
                        Else
                            'This is a tx msg not meant for the test program
                            sdo_qresult = False
                            qresult = False
                        End If
                    Else
                        'Push misc while waiting for sdo
                        work = PushQueIfNotFull(tGlbMiscRx, Msg)
                        sdo_qresult = False
                        qresult = False
                    End If
                End If
            Loop Until qresult

        End If

        CAN_Rx_Sdo = t1
    End Function
    '+++++++++++++++++++++++++++
    ' function not checked out
    Public Function CAN_Rx_Misc(ByRef TimeoutMs As Object, ByRef NodeId As Object, ByRef Msg As TCLightMsg, ByRef tTime As Single) As Object
        '+++++++++++++++++++++++++++
        Dim qresult As Boolean
        Dim sdo_qresult As Boolean
        Dim t1, t2, t3
        Dim work
        Dim stat

        stat = PCAN_USB.Status()
        If (stat <> 0) Then
            t1 = t1
        End If

        ' Returns 0 with Msg and tTime set for a non-SDO frame, or the last nonzero Read result
        ' once TimeoutMs has passed.
        t1 = 32
        ' A queued frame is returned without checking NodeId; only freshly read frames are
        ' filtered.
        If tGlbMiscRx.In_Renamed <> tGlbMiscRx.Ot Then
            qresult = PopQueIfNotEmpty(tGlbMiscRx, Msg, tTime)
            If qresult Then
                t1 = 0
            End If
        Else
            ' t2 is set once, so TimeoutMs limits the whole call, not each read.
            t2 = DateAndTime.Timer * 1000

            Do
                Do
                    t1 = CANLight.Read(Msg)
                    Application.DoEvents()
                    t3 = DateAndTime.Timer * 1000 - t2
                    If t3 < 0 Then t3 = t3 + 86400000
                Loop Until t1 = 0 Or t3 >= TimeoutMs
                ' Seconds since midnight, the same unit PushQueIfNotFull stores, so queued and
                ' live frames carry comparable stamps.
                tTime = CSng(DateAndTime.Timer)

                If t1 <> 0 Then
                    sdo_qresult = False
                    qresult = True
                Else
                    If Not (&H580 < Msg.ID And Msg.ID <= &H5FF) Then
                        ' NodeId 0 accepts a non-SDO frame from any node.
                        If NodeId = 0 Or NodeId = (Msg.ID And &H7F) Then
                            sdo_qresult = True  'index, subindex, error_code of node node
                            qresult = True
                        Else
                            sdo_qresult = False  'not our node id
                            qresult = False
                        End If
                    Else
                        ' SDO replies arriving here are kept for CAN_Rx_Sdo.
                        work = PushQueIfNotFull(tGlbSdoRx, Msg)
                        sdo_qresult = False
                        qresult = False
                    End If
                End If
            Loop Until qresult
        End If

        CAN_Rx_Misc = t1
    End Function

    Public Sub Script_Check_And_Display(ByRef nn As Object, ByRef Prefix As Object, ByRef Msg As TCLightMsg, ByRef tTimer As Object)
        Dim Ms
        Dim stx_str As String

        Application.DoEvents()
    End Sub

    Dim PyCmd As Object
    Public Sub Script_Text_vbCrLf_Display(ByRef nn As Object, ByRef strText As String)
    End Sub

    ''' <summary>
    ''' Keeps the latest frame timestamp in the module field PyCmd, then lets the UI process events.
    ''' </summary>
    Public Sub Pdo_If_On_Display(ByRef sPrefix As String, ByRef Msg As TCLightMsg, ByRef tTime As Single)
        Dim Ms
        Dim stx_str As String

        If PyCmd = 0 Then
            PyCmd = tTime
        End If
        PyCmd = tTime
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' 16-slot ring where In is the next write slot and Ot the next read slot, both masked to 4
    ''' bits; one slot always stays empty so In = Ot means empty, giving a capacity of 15.
    ''' </summary>
    Public Function PushQueIfNotFull(ByRef tQue As CANque, ByRef Msg As TCLightMsg) As Boolean
        Dim next_slot As Byte

        ' + binds tighter than And, so this is (In+1) mod 16; with In = 15 and Ot = 0 it gives 0
        ' and the queue reports full.
        next_slot = tQue.In_Renamed + 1 And &HF               '0F . 4 bits

        If next_slot = tQue.Ot Then         'que is full
            PushQueIfNotFull = False
        Else
            tQue.que(tQue.In_Renamed).Msg = Msg
            ' The stamp is push time in seconds since midnight, not when the adapter received the
            ' frame.
            tQue.que(tQue.In_Renamed).tTime = CSng(DateAndTime.Timer)
            tQue.In_Renamed = tQue.In_Renamed + 1 And &HF        '15
            PushQueIfNotFull = True
        End If

    End Function


    ''' <summary>
    ''' When empty, returns False and leaves Msg and tTime untouched.
    ''' </summary>
    Public Function PopQueIfNotEmpty(ByRef tQue As CANque, ByRef Msg As TCLightMsg, ByRef tTime As Object) As Boolean
        If tQue.In_Renamed <> tQue.Ot Then
            Msg = tQue.que(tQue.Ot).Msg
            tTime = tQue.que(tQue.Ot).tTime
            tQue.Ot = tQue.Ot + 1 And &HF               '0F . 4 bits
            PopQueIfNotEmpty = True
        Else
            PopQueIfNotEmpty = False
        End If
    End Function


    Public Sub TextUpdateToPdoScreen()
    End Sub


    'save to nvm ***********************************************************

    Public Sub Store_To_NVM_Protocal()
        Dim t, dt
        Dim rw1   '4 wrds
        Dim i1 As Integer

        ' The button Tag acts as a state: "W" writes and moves to "R", and "R" reads the status
        ' back and clears the Tag, so one call starting at "W" does both; entering at "R" leaves
        ' i1 at 0 and reads subindex 0.
        i1 = 0
        If Form1.Cmd1SaveWindow.Tag = "W" Then
            i1 = 1
            Form1.Text1Idx1010h1Status.Text = "saving"

            'save to nvm, set index 1010h subindex 1 to value "save" = 73 61 76 65
            rw1 = Write_Index(&H1010, i1, CDec(&H65766173), 4)

            t = DateAndTime.Timer * 1000

            ' rw1 is fixed before the loop, so a zero write result ends the wait at once and any
            ' other result waits the full 511 ms before the read-back.
            Do
                Application.DoEvents()
                dt = DateAndTime.Timer * 1000 - t
                If dt < 0 Then dt = dt + 86400000
            Loop Until rw1 = 0 Or dt >= 511
            Form1.Cmd1SaveWindow.Tag = "R"

        End If

        If Form1.Cmd1SaveWindow.Tag = "R" Then

            'Check 'store parameters' status
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1010, i1, True), 4)

            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1010, i1, True), 4)

            Form1.Cmd1SaveWindow.Tag = ""
        End If
    End Sub

    'restore defaults *******************************************************

    Public Sub ReStore_To_NVM_Protocal()
        Dim t, dt
        Dim rw1   '4 wrds
        Dim i1

        ' Same W then R sequence on index 1011h; the R branch sets i1 itself, so subindex 1 is
        ' read whether or not the write ran, and the result shows in the status box shared with
        ' saving.
        If Form1.Cmd1LoadWindow.Tag = "W" Then
            i1 = 1
            Form1.Text1Idx1010h1Status.Text = "loading"

            'reload from nvm, set index 1011h subindex 1 to value "load" = 6C 6F 61 64
            rw1 = Write_Index(&H1011, i1, CDec(&H64616F6C), 4)

            t = DateAndTime.Timer * 1000

            Do
                Application.DoEvents()
                dt = DateAndTime.Timer * 1000 - t
                If dt < 0 Then dt = dt + 86400000
            Loop Until rw1 = 0 Or dt >= 511

            Form1.Cmd1LoadWindow.Tag = "R"

        End If

        If Form1.Cmd1LoadWindow.Tag = "R" Then
            'Check 'restore defaults' status
            i1 = 1
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1011, i1, True), 4)
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1011, i1, True), 4)

            Form1.Cmd1LoadWindow.Tag = ""

        End If
    End Sub

End Module
