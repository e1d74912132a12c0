' Holds the program's shared state (CAN queues, the object dictionary table, node and target
' values, counters shown on Form1) together with helpers that use it. msDelay waits on a form
' timer while still pumping window events. Code_To_Status turns CAN status bits into text.
' Display_Line appends to Form1's list up to a size cap. Read_Index reads one object from the node
' in glbNodeId with an SDO upload request. It polls for the reply, checks that the reply is for
' the requested index, retries, then decodes the data bytes into a signed or unsigned number.
Partial Module Module1
    ''' <summary>
    ''' The integer 41 is converted to the string "41" on assignment.
    ''' </summary>
    Public strNode_ID_gbl As String = 41
    Public iBaud_Idx_gbl As Short = 0
    'Globals
    '========
    Public strUSERappname As String ' used, because can not prevent AppName change in runtime
    Public tGlbSdoRx As CANque  'CAN interrupt-driven receapque
    Public tGlbMiscRx As CANque 'CAN interrupt-driven receapque
    Public tGlbAllTx As CANque  'CAN interrupt-driven transapque
    Public glbNodeId As Integer     'Node Id
    Public glbMyActualMsg As TCLightMsg

    ''' <summary>
    ''' Upper bound 300, so the table has 301 entries, 0 to 300.
    ''' </summary>
    Public tGlbObjDict(300) As typObjDict
    Private glbTms(50), glbPos(2, 50), glbVel(2, 50)
    Public lngGlbTimerMs As Integer
    Public glbIdx6040Wr As Short
    Public glbIdx6041old As Integer
    Public glbBackgroundOn As Boolean
    Public glbAppSoftVer As String
    Public glbBootSoftVer
    Public glbBootSoftVerPrefix = 0, glbBootSoftVerSuffix = 0
    Public glbUnitType As String   'like H23 EQxF
    Public glbUnitSize As String = "" 'like 34, 42, 57, etc.
    Public glbUpgradeFileMatchesUnitType As Boolean
    Public glbIdx5001h1 As Int64 = 0  'firmware s/n to be loaded with a new firmware.s19 or to be verified via read_signature
    Public glbSetNodeIdAndBaud As Boolean = False
    Public glbTgtPosition As Integer, glbTgtVelocity As Integer
    Public glbRelative As Byte, glbImmediate As Byte
    Public glbEngageTgtPosition As Boolean, glbEngageTgtVelocity As Boolean, glbCycleModeOfOperations As Boolean
    Public glbDesiredMode As Short
    Public glbUpgradeTxCOB As Short, glbUpgradeRxCOB As Short
    Public glbRetCanStatus As Object, glbTestNum As Short
    Public glbWrongIndexReply
    Public glbNoReplyTimeouts
    Public glbExecuteDir As String
    Public glbIdx60FDh0_Inputs

    ''' <summary>
    ''' Returns once iTimed_Out becomes nonzero, or at once if neither form is visible. iTik is
    ''' ByRef, so a caller's value of 0 or less is rewritten to 1.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer) 'Same as Windows Sleep function , only without the crash
        Dim TOut As Boolean
        iTimed_Out = 0
        If iTik <= 0 Then
            iTik = 1
        End If
        ' A WinForms Timer interval must be at least 1, which is why iTik is clamped above.
        frmCyriRioCANopenIntLIGHT.tDelay.Interval = iTik
        frmCyriRioCANopenIntLIGHT.tDelay.Enabled = True
        Do
            Application.DoEvents()
            TOut = (iTimed_Out = 0 And (frmCyriRioCANopenIntLIGHT.Visible = True Or Form1.Visible))
        Loop While TOut
        frmCyriRioCANopenIntLIGHT.tDelay.Enabled = False
        iTimed_Out = 0
    End Sub

    ''' <summary>
    ''' Each set bit puts its name in front of the text built so far, with no separator. For ErrCode
    ''' = 3 the result is "3h = OVERRUNTMXFULL ". Bits 1024 to 4096 have no name and add nothing.
    ''' </summary>
    Public Function Code_To_Status(ByRef ErrCode) As String
        Dim stMsg As String = ""
        If (ErrCode = 0) Then stMsg = "ok"
        If ((ErrCode And 1) = 1) Then stMsg = "TMXFULL " + stMsg
        If ((ErrCode And 2) = 2) Then stMsg = "OVERRUN" + stMsg
        If ((ErrCode And 4) = 4) Then stMsg = "BUSLIGHT" + stMsg
        If ((ErrCode And 8) = 8) Then stMsg = "BUSHEAVY" + stMsg
        If ((ErrCode And 16) = 16) Then stMsg = "BUSOFF" + stMsg
        If ((ErrCode And 32) = 32) Then stMsg = "QRCVEMPTY" + stMsg
        If ((ErrCode And 64) = 64) Then stMsg = "QOVERRUN" + stMsg
        If ((ErrCode And 128) = 128) Then stMsg = "QXMTFULL" + stMsg
        If ((ErrCode And 256) = 256) Then stMsg = "REGTEST" + stMsg
        If ((ErrCode And 512) = 512) Then stMsg = "NOVXD" + stMsg
        If ((ErrCode And 8192) = 8192) Then stMsg = "RESOURCE" + stMsg
        If ((ErrCode And 16384) = 16384) Then stMsg = "ILLPARAMTYPE" + stMsg
        If ((ErrCode And 32768) = 32768) Then stMsg = "ILLPARAMVAL" + stMsg
        If ((ErrCode And 65536) = 65536) Then stMsg = "Port Closed" + stMsg
        Code_To_Status = Hex(ErrCode) + "h = " + stMsg
    End Function

    Public Sub Inc_lngGlbTimerMs(ByRef dt)
        lngGlbTimerMs = lngGlbTimerMs + dt
    End Sub

    Public Sub Display_Results(ByRef PassYes As Object, ByRef pMsg As TCLightMsg)
        Dim rec, i
        If PassYes Then
            rec = "p  "
        Else
            rec = "F  "
        End If
        ' The ID is padded and cut to 6 hex digits, so 581h becomes "000581".
        rec = rec + "ID: x" + Microsoft.VisualBasic.Right("00000" + Hex(pMsg.ID), 6)
        rec = rec + "  LEN: " + Format(pMsg.Len, "#0 ")
        i = 0
        Dim n As Integer = pMsg.Len
        ' At most 8 data bytes are formatted, even if Len reports more.
        If n > 8 Then n = 8
        While (i <= n - 1)
            rec = rec + " x" + Microsoft.VisualBasic.Right("0" + Hex(pMsg.DATA(i)), 2)
            i = i + 1
        End While
    End Sub

    Public Sub Display_Line(ByRef sTitle)
        ' Below 32700 items each line is added and scrolled into view. The next 10 calls each add
        ' a warning line instead. After that, lines are dropped.
        If Form1.List1.Items.Count < 32700 Then
            Form1.List1.Items.Add(sTitle)
            Form1.List1.TopIndex = Form1.List1.Items.Count - 1
        ElseIf Form1.List1.Items.Count < 32710 Then
            Form1.List1.Items.Add("End of the list warning")
            Form1.List1.TopIndex = Form1.List1.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the decoded value, or 123456 when there is no reply, the reply is an abort, or the
    ''' index does not match.
    ''' </summary>
    Public Function Read_Index(ByRef Index, ByRef SubIndex, ByRef NumSigned)
        Dim T1, eDt, ErrRead
        Dim T0
        Dim MyMsg As New TCLightMsg
        Dim ErrOccurred, dt
        Dim hVal, k As Object
        Dim count, foo(), RR, RxIndex, RxSubIndex
        Dim Result, acc, i As Object
        Dim cMsg As String
        Dim ReplyNegative As Object
        Dim NumBytes As Object
        count = 0
        Do
            ' A request goes out only on passes 0 and 2. Passes 1 and 3 only listen again for a
            ' late reply, so at most 2 requests are sent in 4 passes.
            If Fix(count / 2) = count / 2 Then      ' Even numbers...
                ErrRead = CAN_Tx_SDO_Request_Read(glbNodeId, Index, SubIndex, False)
                If ErrRead <> 0 Then
                    cMsg = "ErrRet=" + Str(ErrRead) + ", Index =" + fHex(Index, 2) + "h." + Trim(Str(SubIndex))
                    Display_Line(cMsg)
                End If
            End If
            For RR = 1 To 1       ' one reply is all it should be !
                T0 = DateAndTime.Timer * 1000
                k = 0
                Do
                    eDt = DateAndTime.Timer * 1000 - T0
                    If eDt < 0 Then eDt = eDt + 86400000
                    ErrRead = CAN_Rx_Sdo(glbNodeId, MyMsg)
                    If eDt >= 311 Then Application.DoEvents()
                    k = k + 1
                Loop Until (ErrRead = 0) Or (ErrRead = 7200) Or ((eDt >= 2311) And (k >= 2))
                ' Records the longest wait seen and counts the waits that set a new maximum.
                If eDt > Val(Form1.Text1Overtime.Text) Then
                    Form1.Text1Overtime.Text = FormatNumber(eDt, 0)
                    glbRxOverTime = glbRxOverTime + 1
                    Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
                End If
                ' The index arrives low byte first. DATA(1)=41h and DATA(2)=60h give 6041h.
                RxIndex = MyMsg.DATA(2) * 256 + MyMsg.DATA(1)
                RxSubIndex = MyMsg.DATA(3)
            Next
            ' A timeout is counted but not retried here. The outer loop runs again until 4 passes
            ' are used.
            If ErrRead <> 0 Then
                glbNoReplyTimeouts = glbNoReplyTimeouts + 1
                Form1.LblNoReply.Text = glbNoReplyTimeouts
                Do
                    Application.DoEvents()
                Loop While False
            Else
                If RxIndex <> Index Or RxSubIndex <> SubIndex Then
                    glbWrongIndexReply = glbWrongIndexReply + 1
                    Form1.LblWrngIndx.Text = glbWrongIndexReply
                    cMsg = "Err=Mismatch, ExpIndex =" + fHex(Index, 2) + "h." + Trim(Str(SubIndex))
                    cMsg = cMsg + ", ActIndex =" + fHex(RxIndex, 2) + "h." + Trim(Str(RxSubIndex))
                    Display_Line(cMsg)
                    Do
                        Application.DoEvents()
                    Loop While False
                End If
            End If
            count = count + 1
        Loop Until (RxIndex = Index And RxSubIndex = SubIndex) Or count = 4
        ReplyNegative = False
        ' first byte data(0) = x42, byte#2& 1 increment Index to next; byte#3 = subIndex desired-1
        NumBytes = 4 - (MyMsg.DATA(0) And 12) / 4
        acc = 0
        ' Data starts at DATA(4) and is little-endian, so the loop walks from the most significant
        ' byte down.
        For i = NumBytes To 1 Step -1      ' only two most significant bits indicate # of dat bytes
            acc = acc * 256 + MyMsg.DATA(3 + i)
            If i = NumBytes Then                      ' find 1st most significant byte
                If MyMsg.DATA(3 + i) And 128 Then                   ' sign bit of the 1st most significant byte
                    If NumSigned Then ReplyNegative = True
                End If
            End If
        Next
        ' Two's complement: 2 bytes FFFEh = 65534, and 65534 - 65536 = -2.
        If ReplyNegative Then acc = acc - 256 ^ NumBytes
        ' A command byte of 80h is the CANopen SDO abort reply.
        If MyMsg.DATA(0) = 128 Then acc = 123456 ' Abort/Error/NoRespoce
        If ErrRead <> 0 Or RxIndex <> Index Or RxSubIndex <> SubIndex Then acc = 123456
        ' The last received frame is kept so callers can inspect the raw reply.
        glbMyActualMsg = MyMsg
        Read_Index = acc
    End Function

End Module
