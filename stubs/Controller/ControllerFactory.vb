' The controller stand-in's factory side, for part 004's drive tools (a part of Controller.vb):
' the values a drive holds from the factory (options R1, part and serial number PN and SN, its
' motion settings, firmware version VR, motor PWM values PW, error ER), the encoder remap (FT=16
' leaves its phase counts in R1 for FT mode 16), relative moves (MR n) and save (S), and the boot loader's own
' commands in the upgrade mode of Upgrade.vb. There Ctrl-C answers $, and each line is echoed with
' its CR before the answer, ACK XON CR LF:
'   :VELLENOInc         opens the boot loader
'   ::c  ::v  ::s       then the boot version (hex text), the firmware version (binary, low byte
'                       first) or, after CR LF, the serial number
'   ::e  ::E26,33       erase: the records kept so far are dropped
'   S...                an S-record whose count and checksum fit, kept (NAK XON CR LF refuses
'                       any other): an S3 record at FFFF7FB8 holds the drive type (5
'                       letters), one at FFFF7FC0 the version (low byte first); S7 ends the mode
'                       and the drive runs the new firmware (PR VR)
Imports System.IO
Imports System.Text

Partial Module Controller
    ReadOnly Records As New List(Of String)
    Dim FwType As String = "LMDxM"
    Dim FwMajor As Integer = 1, FwMinor As Integer = 0

    Sub Factory()
        For Each kv As String In {"R1=5, 12, 0, 31, 7, 0, 2", "PN=LMDCM57", "SN=123456", "PW=58, 20, 33, 34", "ER=0", "P=0", "MS=256", "EE=0",
                                  "DE=1", "AS=0", "RC=25", "A=1000000", "D=1000000", "VI=1000", "VM=768000"}
            Values(kv.Substring(0, kv.IndexOf("="c))) = kv.Substring(kv.IndexOf("="c) + 1)
        Next
        Version()
    End Sub

    Sub Version()
        Values("VR") = FwType & " " & FwMajor & "." & FwMinor.ToString("000") & ", 6.000"
    End Sub

    ''' <summary>
    ''' The remap (FT=16) measures the encoder's phases and leaves their counts in R1.16; MR n moves
    ''' the position P by n and S saves (True: nothing more to answer).
    ''' </summary>
    Function FactoryCommand(cmd As String) As Boolean
        If cmd.Replace(" ", "").Equals("FT=16", StringComparison.OrdinalIgnoreCase) Then Values("R1.16") = RemapCounts()
        If cmd.Equals("S", StringComparison.OrdinalIgnoreCase) Then Return True
        If Not cmd.StartsWith("MR ", StringComparison.OrdinalIgnoreCase) Then Return False
        Dim p As String = Nothing
        Values.TryGetValue("P", p)
        Values("P") = CStr(CLng(Val(p)) + CLng(Val(cmd.Substring(3))))
        Return True
    End Function

    ''' <summary>
    ''' The remap's result: the motor turns one revolution each way and back to its start (A: 0),
    ''' and P (plus) and M (minus) are the set of the four encoder states (bits 1, 2, 4, 8) it saw,
    ''' all four (15) from a sound encoder; the start argument ENCODER=n gives an encoder that shows
    ''' only the states n (e.g. 9: a stuck phase), which fails the remap.
    ''' </summary>
    Function RemapCounts() As String
        Dim seen As Integer = If(Values.ContainsKey("ENCODER"), CInt(Val(Values("ENCODER"))), 15) And 15
        Return "P: " & seen & " M: " & seen & " A: 0"
    End Function

    ''' <summary>Ctrl-C drops the line typed so far; the boot loader answers it with $.</summary>
    Sub CtrlC(line As StringBuilder, outp As Stream)
        line.Clear()
        If Upgrading Then Send(outp, "$")
    End Sub

    ''' <summary>The answer to a boot loader command or an S-record; Nothing for a line of Upgrade.vb.</summary>
    Function BootReply(cmd As String) As String
        Dim ack As String = ChrW(6) & ChrW(17) & vbCrLf
        Select Case cmd
            Case ":VELLENOInc", "::E26,33" : Return ack
            Case "::e" : Records.Clear() : Return ack
            Case "::c" : Return vbCr & "00060000" & ack
            Case "::v" : Return vbCr & ChrW(FwMajor And 255) & ChrW(FwMajor >> 8) & ChrW(FwMinor And 255) & ChrW(FwMinor >> 8) & ack
            Case "::s" : Return vbCrLf & Values("SN") & ack
        End Select
        If Not cmd.StartsWith("S") Then Return Nothing
        Dim rec As New List(Of Integer)
        If RegularExpressions.Regex.IsMatch(cmd, "^S[0-9]([0-9A-Fa-f]{2})+$") Then
            For i As Integer = 2 To cmd.Length - 2 Step 2
                rec.Add(Convert.ToInt32(cmd.Substring(i, 2), 16))
            Next
        End If
        If rec.Count < 2 OrElse rec.Count <> rec(0) + 1 OrElse (rec.Sum() And &HFF) <> &HFF Then Return ChrW(21) & ChrW(17) & vbCrLf
        Records.Add(cmd)
        If cmd.StartsWith("S3") AndAlso cmd.Length >= 22 Then
            Select Case cmd.Substring(4, 8)
                Case "FFFF7FB8"
                    FwType = ""
                    For i As Integer = 0 To 4
                        FwType &= ChrW(Convert.ToInt32(cmd.Substring(12 + i * 2, 2), 16))
                    Next
                Case "FFFF7FC0"
                    FwMajor = Convert.ToInt32(cmd.Substring(14, 2) & cmd.Substring(12, 2), 16)
                    FwMinor = Convert.ToInt32(cmd.Substring(18, 2) & cmd.Substring(16, 2), 16)
            End Select
        ElseIf cmd.StartsWith("S7") Then
            Upgrading = False
            Version()
        End If
        Return ack
    End Function
End Module
