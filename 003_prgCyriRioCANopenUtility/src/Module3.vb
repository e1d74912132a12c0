' Turns raw CAN frames into one-line script comments that name their CANopen meaning (SDO request,
' response or abort; NMT command; PDO; error-control state), and splits script lines into keyword
' operands. MsgDeceifer renders the data bytes as hex text, which FindIdx, FindSubIdx and
' FindRdOrWr then slice by character position. For PDOs from the current node it calls
' DeceiferStatusword, which compares against glbIdx6041old and then overwrites it, so each result
' depends on the previous call. ParseParam locates a keyword and hands its operand text to
' NthParam. SendSendMsgExecute drains the receive buffer into queues, transmits once, then
' displays replies.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module Module3
    Public glbScript_p1 As Integer
    Public glbScript_p2 As Integer
    Public glbScriptStage As Short '0..initial, 1..into script loop, 2..waiting for 60 ms
    Public glbLenOfScriptRtf
    Public glbWaitTimeMs As Integer
    Public glbWaitTimeStartMs As Integer
    Public glbScriptDelayTimeMs As Integer  'this delay time will scharing with the wait command and the "'Station delay time"
    Public glbScriptStop As Boolean
    Public glbTxMsgScript As TCLightMsg

    ''' <summary>
    ''' Returns a comment string for xMsg, or an empty result when no CANopen category matches. The
    ''' checks run in sequence and a later match overwrites an earlier one, but the COB-ID ranges
    ''' tested do not overlap.
    ''' </summary>
    Public Function MsgDeceifer(ByRef xMsg As TCLightMsg) As String
        Dim idx6041, j
        Dim i As Integer                'for index used
        Dim cobid As Integer
        Dim cobid1 As String
        Dim MsgTxt
        Dim IdxText, subIdxText, RdOrWrOrEm, scriptText As String

        j = 0
        MsgTxt = ""
        ' Builds a space-separated hex dump of the data bytes, so bytes 0, 1, 2 and 3 are expected
        ' to start at character positions 1, 4, 7 and 10. The SDO helpers below rely on that
        ' layout.
        Do While j < xMsg.Len
            If j = 0 Then
                MsgTxt = MsgTxt & fHex(xMsg.DATA(CInt(j)), 1)
            End If
            If j > 0 Then
                MsgTxt = MsgTxt & " " & fHex(xMsg.DATA(CInt(j)), 1)
            End If
            j = j + 1
        Loop

        cobid = xMsg.ID
        ' The low 7 bits of the COB-ID are the node number, used in the error-control text and in
        ' the statusword node check.
        i = cobid And &H7F
        cobid1 = fHex(i, 1)
        ' Example: ID &H601 with data 40 41 60 00 gives IdxText "6041" and subIdxText "00", and
        ' the result is "'Rd Idx6041h00".
        IdxText = FindIdx(cobid, MsgTxt)                  'first find this msg is Idx++ or not
        subIdxText = FindSubIdx(cobid, MsgTxt)
        If IdxText <> "" Then
            RdOrWrOrEm = FindRdOrWr(cobid, MsgTxt)    'if Idx++ then find the purpose
            If RdOrWrOrEm = "RdReq" Then
                MsgDeceifer = "'Rd Idx" & IdxText & "h" & subIdxText
            ElseIf RdOrWrOrEm = "WrReq" Then
                MsgTxt = Convert_d4to7_Value(xMsg, True)
                MsgDeceifer = "'Wr Idx" & IdxText & "h" & subIdxText & " = " & VB6.Format(MsgTxt)
            ElseIf RdOrWrOrEm = "RdResp" Then
                MsgTxt = Convert_d4to7_Value(xMsg, True)
                MsgDeceifer = "'" & VB6.Format(MsgTxt)
            ElseIf RdOrWrOrEm = "WrResp" Then
                MsgDeceifer = ""
            Else
                ' Covers SDO abort names and "NotExist" returned by FindRdOrWr. An unrecognised
                ' command byte yields just an apostrophe.
                MsgDeceifer = "'" & RdOrWrOrEm
            End If
        End If
        ' The NMT master command is on COB-ID 0. Byte 0 is the command and byte 1 is the target
        ' node.
        If cobid = 0 And xMsg.Len >= 2 Then 'dealing with network control command, len >= 2
            If xMsg.DATA(0) = 2 Then
                MsgDeceifer = "'Stop Node " & fHex(xMsg.DATA(1), 1)
            End If
            If xMsg.DATA(0) = 128 Then
                MsgDeceifer = "'Set PreOperational Node " & fHex(xMsg.DATA(1), 1)
            End If
            If xMsg.DATA(0) = 1 Then
                MsgDeceifer = "'Set Operational Node " & fHex(xMsg.DATA(1), 1)
            End If
            If xMsg.DATA(0) = 129 Then
                MsgDeceifer = "'Reset Application of Node " & fHex(xMsg.DATA(1), 1)
            End If
            If xMsg.DATA(0) = 130 Then
                MsgDeceifer = "'Reset Communication of Node " & fHex(xMsg.DATA(1), 1)
            End If
        End If
        If cobid = &H80 Then  'SYNC message
        End If
        If &H81 <= cobid And cobid <= &HFF Then   'Emergency Message
        End If
        If cobid = &H100 Then  'Time stamp message
        End If
        ' The PDO range runs from &H180 to &H57F. Example: &H181 gives Fix(&H101/&H100) = 1 with
        ' bit &H80 set, so "Pdo1 Produce". &H201 gives Fix(&H181/&H100) = 1 with bit &H80 clear,
        ' so "Pdo1 Consume".
        If &H180 <= cobid And cobid <= 5 * &H100 + &H7F Then   'it is PDO message
            j = Fix((cobid - &H80) / &H100)
            If (cobid And &H80) = &H80 Then
                MsgDeceifer = "'Pdo" & VB6.Format(j) & " Produce"
                If j = 1 Or j = 2 Or j = 3 Then
                    If glbNodeId = i Then
                        ' Bytes 0 and 1 are combined little-endian into a 16-bit statusword, which
                        ' is decoded only for produced PDOs 1 to 3 of glbNodeId.
                        idx6041 = xMsg.DATA(1) * 256 + xMsg.DATA(0)
                        scriptText = DeceiferStatusword(idx6041)
                        If scriptText <> "" Then
                            MsgDeceifer = MsgDeceifer & ",  " & scriptText
                        End If
                    End If
                End If
            Else
                MsgDeceifer = "'Pdo" & VB6.Format(j) & " Consume"
            End If
        End If
        If &H700 <= cobid And cobid <= &H77F Then   'Error control Message NMT service 0x700 nodeID
            If xMsg.DATA(0) = 0 Then
                MsgDeceifer = "'Bootup of Node " & cobid1
            End If
            If xMsg.DATA(0) = &H7F Then
                MsgDeceifer = "'NodeGuard Pre-Op of Node " & cobid1
            End If
            If xMsg.DATA(0) = &HFF Then
                MsgDeceifer = "'NodeGuard Pre-Op of Node " & cobid1
            End If
            If xMsg.DATA(0) = &H5 Then
                MsgDeceifer = "'NodeGuard Operational of Node " & cobid1
            End If
            If xMsg.DATA(0) = &H85 Then
                MsgDeceifer = "'NodeGuard Operational of Node " & cobid1
            End If
        End If

        If MsgDeceifer <> "" Then
            ' Left-pads the comment so it lines up after an 8-byte hex dump, at three characters
            ' per byte. Example: Len 8 gives 4 spaces and Len 2 gives (6*3)+4 = 22 spaces.
            MsgDeceifer = New String(CChar(" "), ((8 - xMsg.Len) * 3 + 4)) & MsgDeceifer
        End If
    End Function


    ''' <summary>
    ''' 1408..1663 is &amp;H580..&amp;H67F, covering both SDO responses and requests. The index is
    ''' bytes 2 and 1 read from the hex text, little-endian.
    ''' </summary>
    Public Function FindIdx(ByRef cobid, ByRef dataText)
        FindIdx = ""
        If (1408 <= cobid And cobid <= 1663) Then
            FindIdx = Mid(dataText, 7, 2) & Mid(dataText, 4, 2)
        End If
    End Function

    ''' <summary>
    ''' The subindex is byte 3, at character position 10 of the hex text.
    ''' </summary>
    Public Function FindSubIdx(ByRef cobid, ByRef dataText)
        FindSubIdx = ""
        If (1408 <= cobid And cobid <= 1663) Then
            FindSubIdx = Mid(dataText, 10, 2)
        End If
    End Function

    ''' <summary>
    ''' Classifies an SDO frame by its first byte. It uses the request range &amp;H600..&amp;H67F
    ''' and the response range &amp;H580..&amp;H5FF, and returns "" for anything unlisted.
    ''' </summary>
    Public Function FindRdOrWr(ByRef cobid, ByRef dataText)
        Dim RWorRR As String
        Dim sdsp As String
        FindRdOrWr = ""
        RWorRR = Mid(dataText, 1, 2)
        If (1536 <= cobid And cobid <= 1663) Then      'second find step
            If RWorRR = "23" Or RWorRR = "2B" Or RWorRR = "2F" Then
                FindRdOrWr = "WrReq"
            End If
            If RWorRR = "40" Or RWorRR = "40" Or RWorRR = "40" Then
                FindRdOrWr = "RdReq"
            End If
        End If
        ' A response command byte of "80" marks an abort. Its 32-bit code is tested against the
        ' names below, and any code not listed keeps the result "NotExist".
        If (1408 <= cobid And cobid <= 1535) Then
            If RWorRR = "60" Or RWorRR = "60" Or RWorRR = "60" Then
                FindRdOrWr = "WrResp"
            End If
            If RWorRR = "43" Or RWorRR = "4B" Or RWorRR = "4F" Then
                FindRdOrWr = "RdResp"
            End If
            If RWorRR = "80" Or RWorRR = "80" Or RWorRR = "80" Then
                FindRdOrWr = "NotExist"
                ' Bytes 7, 6, 5 and 4 (positions 22, 19, 16 and 13) are concatenated in that
                ' order, so the little-endian abort code reads as an 8-digit big-endian hex
                ' string.
                sdsp = Mid(dataText, 22, 2) & Mid(dataText, 19, 2) & Mid(dataText, 16, 2) & Mid(dataText, 13, 2)
                If sdsp = "05030000" Then
                    FindRdOrWr = "TOGGEL_BIT_ERROR"
                End If
                If sdsp = "05040000" Then
                    FindRdOrWr = "TIME_OUT"
                End If
                If sdsp = "05040001" Then
                    FindRdOrWr = "UNKNOWN_COMMAND_SPECIFIER"
                End If
                If sdsp = "05040002" Then
                    FindRdOrWr = "INVALID_BLOCK_SIZE"
                End If
                If sdsp = "05040003" Then
                    FindRdOrWr = "INVALID_SEQUENCE_NUMBER"
                End If
                If sdsp = "05040004" Then
                    FindRdOrWr = "CRC_ERROR"
                End If
                If sdsp = "05040005" Then
                    FindRdOrWr = "OUT_OF_MEMORY"
                End If
                If sdsp = "06010000" Then
                    FindRdOrWr = "UNSUPPORTED_ACCESS"
                End If
                If sdsp = "06010001" Then
                    FindRdOrWr = "READ_TO_WRITE_ONLY_OBJ"
                End If
                If sdsp = "06010002" Then
                    FindRdOrWr = "WRITE_TO_READ_ONLY_OBJ"
                End If
                If sdsp = "06020000" Then
                    FindRdOrWr = "OBJECT_NOT_EXIST"
                End If
                If sdsp = "06040041" Then
                    FindRdOrWr = "OBJECT_NOT_MAPPABLE"
                End If
                If sdsp = "06040042" Then
                    FindRdOrWr = "PDO_LENGTH_EXCEEDED"
                End If
                If sdsp = "06040043" Then
                    FindRdOrWr = "GEN_PARAM_INCOMPATIBILITY"
                End If
                If sdsp = "06040047" Then
                    FindRdOrWr = "GEN_INTERNAL_INCOMPATIBILITY"
                End If
                If sdsp = "06060000" Then
                    FindRdOrWr = "ACCESS_FAILED_DUE_HW_ERROR"
                End If
                If sdsp = "06070010" Then
                    FindRdOrWr = "DATA_TYPE_LENGTH_NOT_MATCH"
                End If
                If sdsp = "06070012" Then
                    FindRdOrWr = "DATA_TYPE_LENGTH_TOO_HIGH"
                End If
                If sdsp = "06070013" Then
                    FindRdOrWr = "DATA_TYPE_LENGTH_TOO_LOW"
                End If
                If sdsp = "06090011" Then
                    FindRdOrWr = "SUB_INDEX_NOT_EXIST"
                End If
                If sdsp = "06090030" Then
                    FindRdOrWr = "VALUE_RANGE_EXCEEDED"
                End If
                If sdsp = "06090031" Then
                    FindRdOrWr = "VALUE_RANGE_TOO_HIGH"
                End If
                If sdsp = "06090032" Then
                    FindRdOrWr = "VALUE_RANGE_TOO_LOW"
                End If
                If sdsp = "06090036" Then
                    FindRdOrWr = "MAX_VALUE_LESS_MIN_VALUE"
                End If
                If sdsp = "08000000" Then
                    FindRdOrWr = "GENERAL_ERROR"
                End If
                If sdsp = "08000020" Then
                    FindRdOrWr = "DATA_NOT_TRANSF_OR_STORED"
                End If
                If sdsp = "08000021" Then
                    FindRdOrWr = "DATA_NOT_TRANSF_DUE_LOCAL_CONTROL"
                End If
                If sdsp = "08000022" Then
                    FindRdOrWr = "DATA_NOT_TRANSF_DUE_DEVICE_STATE"
                End If
                If sdsp = "08000023" Then
                    FindRdOrWr = "OBJECT_DICTIONARY_NOT_EXIST"
                End If
            End If
        End If
    End Function

'parse the param and put them into the "param" array, if parameter is not in the parameter string, put empty string ""
    Public Function ParseParam(ByRef line As String, ByRef sym As String, ByRef param() As Object, ByRef NumOfOperands As Object)
        ' Returns the position of keyword sym in line, or 0 when sym is absent or not one of these
        ' keywords. It fills param(0..7) with the operands and sets NumOfOperands. On 0, param is
        ' left untouched and NumOfOperands is 0.
        Dim pKeywords() As Object = {"delay", "data", "stop", "wait", "rtr", "len", ">>", "<<", "id"}  'pKeywords defines all the possible parameters can be handle by this program

        Dim j      'counts the number of parameters being handled by this program
        Dim jstart
        Dim J2
        Dim Found
        Dim paramMaxIdx
        Dim Work As String
        Dim StartPos
        Dim EndPos
        Dim StrtupParam As String

        paramMaxIdx = 8
        Work = LCase(line)
        ' Everything from the first apostrophe onward is a script comment and is dropped before
        ' searching.
        Found = InStr(1, Work, "'")
        If Found > 0 Then Work = Left(Work, (Found - 1))
        j = -1
        Found = False
        ' Stops at the first keyword that both occurs in the line and equals sym. InStr finds the
        ' first occurrence anywhere, even inside a longer word.
        Do While j < paramMaxIdx And Not Found 'only match one param, such as for "rec", it doesnt prompt for "rec" ID
            j = j + 1
            jstart = InStr(1, Work, pKeywords(j))
            If jstart > 0 And sym = pKeywords(j) Then   'reason to set sym=pkey()
                Found = True
            End If
        Loop
        If Not Found Then
            ' Needed because the last iteration leaves jstart holding the position of "id" even
            ' when nothing matched.
            jstart = 0
        End If
        NumOfOperands = 0
        If Found Then
            ' An "=" after the keyword is preferred as the separator, and a space is used only
            ' when there is no "=". The operands end at the first comma after the keyword, or at
            ' the end of the line.
            J2 = InStr(jstart, Work, "=")
            If J2 = 0 Then J2 = InStr(jstart, Work, " ")
            EndPos = InStr(jstart, Work, ",")
            If EndPos = 0 Then EndPos = Len(Work) + 1
            EndPos = EndPos - 1
            StrtupParam = ""
            ' Example: "wr data=01 02 03, len=3" with sym "data" gives jstart 4, J2 8 and EndPos
            ' 16, so StrtupParam is "01 02 03". The separator must lie before the comma, otherwise
            ' no operands are taken.
            If J2 <> 0 And EndPos <> 0 And J2 < EndPos Then StrtupParam = Mid$(Work, J2 + 1, (EndPos - J2))
            ' Always writes eight entries, so param needs at least indices 0 to 7. Missing
            ' operands become "".
            For j = 0 To 7 ' dealing with parameters which are in the front of the input line of Sdo command
                param(j) = NthParam(StrtupParam, j + 1)
                If param(j) <> "" Then NumOfOperands = NumOfOperands + 1
            Next j
        End If
        ParseParam = jstart
    End Function

    ''' <summary>
    ''' Returns the Nth space-separated token of astring, or "" when there are fewer than Nth tokens
    ''' or Nth is 0. Repeated spaces are collapsed by the Trim on each pass.
    ''' </summary>
    Public Function NthParam(ByRef astring As String, ByRef Nth As Object) As String
        'Return the specified item within the string.
        Dim StartPos, EndPos
        Dim wrkstring As String
        Dim itemx
        itemx = 0

        wrkstring = astring
        NthParam = ""
        StartPos = 0
        ' Each pass trims, appends a space and cuts off the first token. Once the remainder is
        ' empty, the first space is at position 1, which ends the loop. Example: Nth 4 on "01 02
        ' 03" counts only 3 tokens, so the result is "".
        Do While itemx < Nth And StartPos <> 1
            wrkstring = Trim(wrkstring) & " "
            EndPos = 1
            StartPos = InStr(EndPos, wrkstring, " ")
            If EndPos < StartPos Then
                itemx = itemx + 1
                NthParam = Mid(wrkstring, EndPos, (StartPos - EndPos))
            End If
            wrkstring = Mid(wrkstring, StartPos) & " "
            ' Lets the UI process pending messages on every pass.
            System.Windows.Forms.Application.DoEvents()
        Loop
        If itemx = Nth Then
        Else
            NthParam = ""
        End If
    End Function

    ''' <summary>
    ''' Reports what changed between glbIdx6041old and the new statusword. The state-machine bits
    ''' under mask &amp;H6F produce one description, and each changed bit under mask &amp;HFF90 is
    ''' appended, separated by ", ".
    ''' </summary>
    Public Function DeceiferStatusword(ByRef Idx6041new) As String
        Dim i
        Dim flags
        Dim flagsold
        Dim Idx6041new2 As Integer
        Dim DSP402_State

        flagsold = glbIdx6041old And &H6F
        flags = Idx6041new And &H6F
        DeceiferStatusword = ""
        If flagsold <> flags Then
            DeceiferStatusword = DSP402_State_Description(Idx6041new)
        End If
        DSP402_State = 1
        ' Mask &HFF90 selects bit 4 and bits 7 to 15. Example: old &H0237 and new &H0637 give
        ' &H0210 Xor &H0610 = &H0400, so only bit 10 is described.
        flagsold = glbIdx6041old And &HFF90
        flags = Idx6041new And &HFF90
        Idx6041new2 = flagsold Xor flags
        ' No per-bit text is produced when the previous value had none of these bits set.
        If Idx6041new2 <> 0 And flagsold <> 0 Then
            For i = 15 To 4 Step -1 'first 4 bit, 1,2 and 3 bits has already deal: Ready to Swtich on, Switched On, and Operational
                ' Jumping from 6 to 4 skips bits 6 and 5, which belong to the &H6F state mask, so
                ' the bits visited are 15 to 7 and then 4.
                If i = 6 Then i = 4
                If (2 ^ i And Idx6041new2) <> 0 Then
                    If DeceiferStatusword <> "" Then
                        DeceiferStatusword = DeceiferStatusword & ", "
                    End If
                    DeceiferStatusword = DeceiferStatusword & DSP402_State_Bit_Describe(Idx6041new, i, DSP402_State)
                End If
            Next
        End If
        ' Stores the new value so the next call compares against it.
        glbIdx6041old = Idx6041new
    End Function

    Public Sub SendSendMsgExecute(ByRef iIndex)
        Dim rMsg As New TCLightMsg
        Dim dddstr As String
        Dim dddstr2 As String
        Dim i
        Dim nodeId
        Dim xIndex, xSubindex
        Dim xMsgTx As TCLightMsg
        Dim t, t2, w1, w2
        Dim data(7) As Byte

        ' Falls back to the node ID typed in the form, parsed as hex, when none is set.
        If glbNodeId = 0 Then
            glbNodeId = Val("&H0" + Form1.Text1_NodeId.Text)
        End If

        'Trying to rx
        i = 0
        t2 = DateAndTime.Timer * 1000
        ' DateAndTime.Timer counts seconds since midnight. The ">=" test ends the 100 ms wait if
        ' the clock wraps past midnight instead of waiting far longer.
        Do While DateAndTime.Timer * 1000 - t2 < 100 And DateAndTime.Timer * 1000 >= t2
            i = CANLight.Read(rMsg)
            If i = 0 Then
                ' A read result of 0 is taken as a received frame. IDs &H580..&H67F go to the SDO
                ' queue and everything else goes to the misc queue, each only while there is room.
                If &H580 <= rMsg.ID And rMsg.ID < &H680 Then
                    PushQueIfNotFull(tGlbSdoRx, rMsg) 'record sdo response
                Else
                    PushQueIfNotFull(tGlbMiscRx, rMsg) 'save the rest of the rx object
                End If
            End If
        Loop

        xMsgTx = rMsg
        ' Sends the ID, type and length of rMsg, which holds the last frame read above, together
        ' with all eight data bytes.
        i = CAN_Tx_Msg0_7(xMsgTx.ID, xMsgTx.MsgType, True, xMsgTx.Len, xMsgTx.DATA(0), xMsgTx.DATA(1), xMsgTx.DATA(2), xMsgTx.DATA(3), xMsgTx.DATA(4), xMsgTx.DATA(5), xMsgTx.DATA(6), xMsgTx.DATA(7))
        xMsgTx = Nothing

        'When SDO/Clissic/can issend:
        i = 0
        t2 = DateAndTime.Timer * 1000
        ' For 311 ms, each received frame is handed to Script_Check_And_Display, marked with the
        ' "<< " direction and a timestamp.
        Do While DateAndTime.Timer * 1000 - t2 < 311 And DateAndTime.Timer * 1000 >= t2
            i = CANLight.Read(rMsg)
            If i = 0 Then
                Script_Check_And_Display(1, "<< ", rMsg, DateAndTime.Timer)
            End If
        Loop

    End Sub

    Public Sub SendScriptExecute()
        Dim dddstr As String
        Dim dddstr2 As String
        Dim d(7) As Object
        Dim rMsg As TCLightMsg
        Dim xMsgTx As TCLightMsg
        Dim j, k, w1, w2
        Dim xIndex, xSubindex
        Dim j2, mtype, msgD
        Dim cb

    End Sub


End Module
