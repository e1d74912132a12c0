' Stand-in for a motion controller on a serial line: run behind socat as a serial port, it reads
' the bytes sent on its standard input and answers on its standard output. Each character is
' echoed as it comes (EM other than 0: answers only, without echo, CR LF and prompt); a carriage return ends a command line:
'   NAME=value or NAME = value   stores the value (VA NAME = value declares it first), a "text" without quotes
'   PR NAME                      answers the stored value, or ? for a name it does not know
'   anything else                answers ?
' Each answer is CR LF, the reply, CR LF and the prompt >.
' Started with the argument "drive" it stands in for the pulse/direction drive of part 005: it
' starts with the drive's settings (FD and FD 1 put them back), keeps NAME="text" without quotes, PR R1 answers the value kept for
' the last FT= mode, S saves (nothing to do), SC 0 and SC 1 (calibration and configuration test)
' set the status bits 32 and 64 in ST, SL n slews, FT=16 remaps the encoder. In both modes, with PY=1 (party mode) a line ends with LF
' and is taken only when it starts with the name DN or *; with CK=1 or 2 (checksum mode) each
' line carries a checksum byte before its end, summed over the whole line with the name, the drive
' sends ACK (6) after the echo, or NAK (21) for a wrong checksum, and a checksum byte after each
' reply. UG 2956102 enters the upgrade mode of Upgrade.vb. ControllerFactory.vb holds the factory
' values of part 004's drive tools and the boot loader's own commands. Otherwise PG, L and PR AL
' are the program store of Program.vb.
Imports System.IO
Imports System.Text

Module Controller
    ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Dim Drive As Boolean

    Sub Main(args As String())
        Drive = args.Length > 0 AndAlso args(0) = "drive"
        If Drive Then Reset()
        If Not Drive Then Factory()
        SetFromArguments(args)
        Dim inp As Stream = Console.OpenStandardInput()
        Dim outp As Stream = Console.OpenStandardOutput()
        Dim line As New StringBuilder
        Dim b As Integer = inp.ReadByte()
        Do While b >= 0
            If b = 3 Then CtrlC(line, outp) : b = inp.ReadByte() : Continue Do
            If b = 13 OrElse (b = 10 AndAlso Mode("PY") = 1) Then
                Send(outp, Reply(line.ToString()))
                line.Clear()
            ElseIf b <> 10 Then
                line.Append(ChrW(b))
                If Upgrading OrElse Mode("EM") = 0 Then outp.WriteByte(CByte(b)) : outp.Flush()
            End If
            b = inp.ReadByte()
        Loop
    End Sub

    ''' <summary>What the line's end brings: the answer in the drive's party and checksum modes.</summary>
    Function Reply(cmd As String) As String
        If Upgrading Then Return If(BootReply(cmd), UpgradeReply(cmd))
        Dim named As String = cmd
        If Mode("PY") = 1 Then
            Dim dn As String = If(Values.ContainsKey("DN"), Values("DN"), "")
            If cmd.StartsWith("*") Then
                cmd = cmd.Substring(1)
            ElseIf dn <> "" AndAlso cmd.StartsWith(dn) Then
                cmd = cmd.Substring(dn.Length)
            Else
                Return ""
            End If
        End If
        If Mode("CK") = 0 OrElse cmd = "" Then Return If(Mode("EM") <> 0, Answer(cmd.Trim()), vbCrLf & Answer(cmd.Trim()) & ">")
        Dim body As String = cmd.Substring(0, cmd.Length - 1)
        If AscW(cmd(cmd.Length - 1)) <> CheckSum(named.Substring(0, named.Length - 1)) Then Return ChrW(21) & vbCrLf & ">"
        Dim ans As String = Answer(body.Trim())
        If ans.EndsWith(vbCrLf) Then ans = ans.Substring(0, ans.Length - 2) & ChrW(CheckSum(ans.Substring(0, ans.Length - 2))) & vbCrLf
        Return ChrW(6) & vbCrLf & ans & ">"
    End Function

    Function CheckSum(s As String) As Integer
        Dim sum As Integer = 0
        For Each c As Char In s
            sum += AscW(c)
        Next
        Return (-sum And &HFF) Or 128
    End Function

    Function Mode(name As String) As Integer
        Dim v As String = Nothing
        If Values.TryGetValue(name, v) Then Return CInt(Val(v))
        Return 0
    End Function

    ''' <summary>The reply to one command line, ending in CR LF; empty for a stored value.</summary>
    Function Answer(cmd As String) As String
        If cmd = "" Then Return ""
        Dim pgm As String = If(Drive, Nothing, ProgramAnswer(cmd))
        If pgm IsNot Nothing Then Return pgm
        If Not Drive AndAlso FactoryCommand(cmd) Then Return ""
        If cmd.Equals("UG 2956102", StringComparison.OrdinalIgnoreCase) Then Upgrading = True : Firmware.Clear() : Return ""
        If Drive Then
            Select Case cmd.ToUpperInvariant()
                Case "FD", "FD 1" : Reset() : Return ""
                Case "S" : Return ""
                Case "SC 0", "SC 1" : Values("ST") = CStr(CInt(Val(Values("ST"))) Or 96) : Return ""
                ' The encoder remap (FT=16): PR R1 then tells what it measured (RemapCounts).
                Case "FT=16" : Values("FT") = "16" : Values("R1.16") = RemapCounts() : Return ""
            End Select
            If cmd.StartsWith("SL ", StringComparison.OrdinalIgnoreCase) Then Values("SL") = cmd.Substring(3).Trim() : Return ""
        End If
        ' R1 holds a value of its own in the FT modes that have one (R1.mode).
        If (cmd.StartsWith("R1", StringComparison.OrdinalIgnoreCase) OrElse cmd.StartsWith("PR R1", StringComparison.OrdinalIgnoreCase)) AndAlso Values.ContainsKey("R1." & PrintList("FT")) Then
            cmd = Replace(cmd, "R1", "R1." & PrintList("FT"), Compare:=CompareMethod.Text)
        End If
        ' VA NAME = value declares a user variable NAME and sets it.
        If cmd.StartsWith("VA ", StringComparison.OrdinalIgnoreCase) Then cmd = cmd.Substring(3)
        Dim eq As Integer = cmd.IndexOf("="c)
        If eq > 0 Then
            Values(cmd.Substring(0, eq).Trim()) = cmd.Substring(eq + 1).Trim().Trim(""""c)
            Return ""
        End If
        If cmd.StartsWith("PR ", StringComparison.OrdinalIgnoreCase) Then
            If cmd.Contains(",") Then Return PrintList(cmd.Substring(3)) & vbCrLf
            Dim v As String = Nothing
            If Values.TryGetValue(cmd.Substring(3).Trim(), v) Then Return v & vbCrLf
        End If
        Return "?" & vbCrLf
    End Function

    ''' <summary>The drive's factory settings: its firmware id, options and versions by FT mode (FD keeps its firmware, part and serial number).</summary>
    Sub Reset()
        For Each kv As String In ("VR=MDM1.014 R1.7=5,254,255 R1.10=2.0 R1.9=1.03 R1.0=0 FT=0 PW=204,90,170,34 EM=0 BD=96 DN=! " &
                                  "PN=LMDCP421 SN=000123 PY=0 QD=0 CE=1 CK=0 DG=1 ES=1 C1=0 C2=0 RC=25 HC=5 HT=500 MS=256 DE=3 " &
                                  "A=1000000 D=1000000 MT=0 EE=0 VI=1000 VM=768000 V=0 MV=0 VC=0 SL=0 VF=100 FE=0 FM=2 CM=0 CI=0 ID=0 DD=0 " &
                                  "SD=0 IT=25,30 EA=1 IA=0 AO=8 SP=1 WT=80 AS=0 EL=1000 CB=1 LL=0 LD=102400 LG=102400 MU=0 MF=768000 " &
                                  "TQ=25 T=0 TS=2500000 LT=2000 LR=0 ST=0 AF=4095 AC=0 AD=0 AA=1 AM=0 AI=0 VT=24 ER=0 FX=0 MM=1").Split(" "c)
            Dim name As String = kv.Substring(0, kv.IndexOf("="c))
            If Not (Values.ContainsKey(name) AndAlso {"VR", "PN", "SN"}.Contains(name)) Then Values(name) = kv.Substring(kv.IndexOf("="c) + 1)
        Next
    End Sub

    Sub Send(outp As Stream, s As String)
        Dim bytes As Byte() = Encoding.GetEncoding(28591).GetBytes(s)
        outp.Write(bytes, 0, bytes.Length)
        outp.Flush()
    End Sub
End Module
