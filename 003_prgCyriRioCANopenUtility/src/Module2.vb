' Performs single CANopen SDO reads and writes with a device and decodes the reply, and also
' builds test-report lines and sorts parameter files by name. A read sends a request and waits for
' one message. The reply's control byte, COB-ID, index and subindex are then checked before the
' data bytes are turned into a value. Reads and writes return 0 on success and 4 when the reply's
' first byte is 128, and they pass any other nonzero receive result through unchanged. Mismatched
' replies increment the shared glbWrongIndexReply counter, which is shown on Form1.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility


Module Module2

    Function Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx(ByRef Msg As TCLightMsg, ByRef cobid As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef NumSigned As Boolean, ByRef RetValue As Object) As Object
        Dim retval, b1, DLC, b0_ControlByte, cob, IdxLsb, IdxMsb, idx, SIdx
        retval = 0

        cob = Msg.ID
        IdxLsb = Msg.DATA(1)
        IdxMsb = Msg.DATA(2)
        ' The index travels little-endian, so DATA(1)=18h and DATA(2)=60h give 6018h.
        idx = IdxMsb * 256 + IdxLsb
        SIdx = Msg.DATA(3)

        b0_ControlByte = Msg.DATA(0)

        ' Per CANopen SDO, 67, 71, 75 and 79 are expedited upload replies carrying 4, 3, 2 and 1
        ' data bytes. 128 is an abort.
        If (b0_ControlByte = 67 Or b0_ControlByte = 71 Or b0_ControlByte = 75 Or b0_ControlByte = 79) Then
            ' A valid upload reply still counts as a mismatch unless all three identifiers agree.
            If cob = cobid And idx = Index And SIdx = SubIndex Then
                retval = 0
                RetValue = Convert_d4to7_Value(Msg, NumSigned)
                'retval = 0 means a match was found and param
                'RetValue = value of register
            Else
                retval = 1
                RetValue = 0
            End If
        Else
            If b0_ControlByte = 128 Then
                retval = 4
                'retval = 4 means device sent ABORT, param
                'RetValue returning 0
                RetValue = 0
            Else
                retval = 2
                'retval 2 means unrecognized response
                RetValue = 0
                'RetValue returning 0
            End If
        End If
' Only codes 1 and 2 are counted and logged as wrong-index replies. An abort (4) is not counted.
If retval = 2 Or retval = 1 Then
    glbWrongIndexReply = glbWrongIndexReply + 1
    Form1.LblWrngIndx.Text = CStr(glbWrongIndexReply)
    Display_Line("Err=Mismatch, ExpIndex =" & fHex(Index, 2) & "h" & Trim(Str(SubIndex)) & ", ActIndex =" & fHex(idx, 2) & "h" & Trim(Str(SIdx)))
End If


Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx = retval
End Function

Function Convert_d4to7_Value(ByRef Msg As TCLightMsg, ByRef NumSigned As Boolean) As Object
Dim retval, nLenBytes, MultBy1, d0, d1, d2, d3, b0_ControlByte, DLC, I, b7, bNeg

retval = False
b0_ControlByte = Msg.DATA(0)

'get len of register, in bytes
nLenBytes = 4 - ((b0_ControlByte And &HC) / 4)
retval = 0

' Walks from the highest data byte down so that the little-endian DATA(4..7) come out in order.
' With 2 bytes, DATA(5)=12h and then DATA(4)=34h give 1234h.
For I = nLenBytes To 1 Step -1
    retval = retval * 256 + Msg.DATA(3 + I)
    ' The sign is taken from the first byte read, which is the most significant one.
    If I = nLenBytes Then
        b7 = Msg.DATA(3 + I) And &H80
        If b7 Then     'if b7 then indicates if negative (b7 = sign bit)
            If NumSigned = True Then bNeg = True
        End If
    End If
Next
If bNeg = True Then
    ' For example, 2 bytes FFFEh = 65534 minus 65536 gives -2.
    retval = retval - (256 ^ nLenBytes) 'convert to 2's compliment value
End If

Convert_d4to7_Value = retval
End Function

Function Read_Index_Direct(ByRef bScript As Boolean, ByRef NodeId As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef TimeoutMs As Object, ByRef NumSigned As Boolean, ByRef vValue As Object) As Object
Dim Msg As TCLightMsg, retval

retval = CAN_Tx_SDO_Request_Read(NodeId, Index, SubIndex, bScript)
' Only one message is read, so an unrelated frame that arrives first goes down the mismatch path.
retval = CAN_Read_Msg_Or_Timeout(TimeoutMs, Msg)
If retval = 0 Then
    If bScript Then Script_Check_And_Display(1, "<< ", Msg, DateAndTime.Timer)
    ' 1408 is 580h, the CANopen SDO server-to-client base, offset here by the global glbNodeId.
    retval = Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx(Msg, 1408 + glbNodeId, Index, SubIndex, NumSigned, vValue)
    'retval, by ref vValue passes value of
    'register back to calling statement
End If

Read_Index_Direct = retval
End Function


Function Write_Index_Direct(ByRef bScript As Boolean, ByRef NodeId As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef TimeoutMs As Object, ByRef vValue As Object, ByRef DataLen As Object) As Object
Dim retval, ssu As String
Dim Msg As TCLightMsg, n

retval = CAN_Tx_SDO_Request_Write(NodeId, Index, SubIndex, vValue, DataLen)

retval = CAN_Read_Msg_Or_Timeout(TimeoutMs, Msg)
If retval = 0 Then
    If bScript Then Script_Check_And_Display(1, "<< ", Msg, DateAndTime.Timer)
    ' Any first byte other than 128 counts as success. The index of the reply is not compared.
    If Msg.DATA(0) = 128 Then retval = 4
End If
Write_Index_Direct = retval
End Function

Function ExpectVsActual(ByRef ln, ByRef expect, ByRef actual, ByRef desc) As Object
Dim ssu As String, l

If expect = actual Then
    ssu = " Pass: "
Else
    ssu = " Fail: "
End If

ssu = VB6.Format(ln, "### ") & ssu & "Expect =" & VB6.Format(expect) & ", Actual =" & VB6.Format(actual)

' Pads the text so that desc starts at column 50. Longer lines get no padding and desc follows
' directly.
l = 50 - (Len(ssu))
If l < 0 Then l = 0

ssu = ssu & New String(" "c, l) & desc & vbNewLine

ExpectVsActual = ssu
End Function

Function DetermineFileType(ByRef file As String) As String
Dim retval
retval = "?"
' The tests run in order and later matches overwrite earlier ones, so a name holding both "m3k"
' and "501025" gives "Hybrid".
If InStr(1, file, ".velleno") > 0 Or InStr(1, file, ".VELLENO") > 0 Then
    If InStr(1, file, "CAN") > 0 Then
        If InStr(1, file, "m3k") > 0 Or InStr(1, file, "MDI") > 0 Then
            retval = "CyriRio"
        End If
        
        If InStr(1, file, "Hybrid") > 0 Or InStr(1, file, "MAI") > 0 Then
            retval = "Hybrid"
        End If
        
        If InStr(1, file, "501006") > 0 Then
            retval = "CyriRio"
        End If
        If InStr(1, file, "501025") > 0 Then
            retval = "Hybrid"
        End If
        
    End If
End If

If InStr(1, file, ".sem") > 0 Or InStr(1, file, ".SEM") > 0 Then
    If InStr(1, file, "CAN") > 0 And InStr(1, file, "LMD") > 0 Then
        retval = "LMD"
    End If
    If InStr(1, file, "501028") > 0 Then
        retval = "LMD"
    End If
    If InStr(1, file, "LMDxA") > 0 Then
        retval = "LMD"
    End If
End If

' This block runs after the LMD block, so a name that matches both ends up as "LMM". Names that
' match nothing keep "?".
If InStr(1, file, ".sem") > 0 Or InStr(1, file, ".SEM") > 0 Then
    If InStr(1, file, "CAN") > 0 And InStr(1, file, "LMM") > 0 Then
        retval = "LMM"
    End If
    If InStr(1, file, "501043") > 0 Then
        retval = "LMM"
    End If

    If InStr(1, file, "LMMxA") > 0 Then
        retval = "LMM"
    End If
    
End If

DetermineFileType = retval
End Function
End Module
