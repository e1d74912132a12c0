' The controller stand-in's factory side, for part 004's drive tools (the rest is Controller.vb):
' the values a drive holds from the factory (options R1, part and serial number PN and SN, firmware
' version VR, motor PWM values PW, error ER), the encoder remap (FT=16 leaves its phase counts in
' R1) and the upgrade mode. "UG 2956102" enters the upgrade mode, where nothing is echoed and each
' line ending in CR is a boot command, answered ACK XON CR LF (NAK XON CR LF for one it does not
' know):
'   Ctrl-C              answers $; after a finished upgrade it also leaves the mode, on the new firmware
'   :VELLENOInc         opens the boot loader
'   ::c  ::v  ::s       the boot version (hex text), the firmware version (binary, low byte first), the serial number
'   ::e  ::E26,33       erase: the records kept so far are dropped
'   :...  S...          an Intel-HEX or S-record line, kept; an S3 record at FFFF7FB8 holds the drive
'                       type (5 letters), one at FFFF7FC0 the version; S7 or an empty HEX record ends it
Imports System.IO
Imports System.Text

Partial Module Controller
    Dim Upgrading, Finished As Boolean
    ReadOnly Records As New List(Of String)
    Dim FwType As String = "LMDxM"
    Dim FwMajor As Integer = 1, FwMinor As Integer = 0

    Sub Factory()
        For Each kv As String In {"R1=5, 12, 0, 31, 7, 0, 2", "PN=LMDCM57", "SN=123456", "PW=58, 20, 33, 34", "ER=0"}
            Values(kv.Substring(0, kv.IndexOf("="c))) = kv.Substring(kv.IndexOf("="c) + 1)
        Next
        Version()
    End Sub

    Sub Version()
        Values("VR") = FwType & " " & FwMajor & "." & FwMinor.ToString("000") & ", 6.000"
    End Sub

    ''' <summary>
    ''' UG 2956102 enters the upgrade mode (True: nothing more to do); the remap (FT=16) measures
    ''' the encoder's phases and leaves their counts in R1.
    ''' </summary>
    Function FactoryCommand(cmd As String) As Boolean
        If cmd.Equals("UG 2956102", StringComparison.OrdinalIgnoreCase) Then Upgrading = True : Return True
        If cmd.Replace(" ", "").Equals("FT=16", StringComparison.OrdinalIgnoreCase) Then Values("R1") = "P: 13 M: 14 A: 0"
        Return False
    End Function

    ''' <summary>One byte in the upgrade mode.</summary>
    Sub Boot(b As Integer, line As StringBuilder, outp As Stream)
        Dim ack As String = ChrW(6) & ChrW(17) & vbCrLf
        If b = 3 Then
            line.Clear()
            Send(outp, "$")
            If Finished Then Upgrading = False : Finished = False : Version()
            Return
        End If
        If b = 10 Then Return
        If b <> 13 Then line.Append(ChrW(b)) : Return
        Dim cmd As String = line.ToString()
        line.Clear()
        Select Case cmd
            Case ":VELLENOInc", "::E26,33" : Send(outp, ack)
            Case "::e" : Records.Clear() : Send(outp, ack)
            Case "::c" : Send(outp, ":c  00060000" & ack)
            Case "::v" : Send(outp, ":v  " & ChrW(FwMajor And 255) & ChrW(FwMajor >> 8) & ChrW(FwMinor And 255) & ChrW(FwMinor >> 8) & ack)
            Case "::s" : Send(outp, ":s  " & Values("SN") & ack)
            Case Else
                If cmd.StartsWith(":") OrElse cmd.StartsWith("S") Then
                    Records.Add(cmd)
                    Take(cmd)
                    Send(outp, ack)
                Else
                    Send(outp, ChrW(21) & ChrW(17) & vbCrLf)
                End If
        End Select
    End Sub

    ''' <summary>What a kept record changes: the drive type, the version, the end of the upgrade.</summary>
    Sub Take(rec As String)
        If rec.StartsWith("S3") AndAlso rec.Length >= 22 Then
            Select Case rec.Substring(4, 8)
                Case "FFFF7FB8"
                    FwType = ""
                    For i As Integer = 0 To 4
                        FwType &= ChrW(Convert.ToInt32(rec.Substring(12 + i * 2, 2), 16))
                    Next
                Case "FFFF7FC0"
                    FwMajor = Convert.ToInt32(rec.Substring(14, 2) & rec.Substring(12, 2), 16)
                    FwMinor = Convert.ToInt32(rec.Substring(18, 2) & rec.Substring(16, 2), 16)
            End Select
        ElseIf rec.StartsWith("S7") OrElse rec.StartsWith(":00") Then
            Finished = True
        End If
    End Sub
End Module
