' Stand-in for the Ethernet fieldbus unit that 002_EthernetInterface configures. It listens on
' one address (default 127.0.0.1, first argument) and holds its settings in memory; its discrete
' inputs start as the second argument gives them, in hex (bit 0 = input 1; default 0):
'   TCP 502  Modbus/TCP server: holding registers (FC3, FC6, FC16), coils (FC1, FC5), discrete
'            inputs (FC2), device identification (FC 0x2B/0x0E); other codes get exception 1.
'   TCP 503  the unit's byte commands: version (@VER), stack error and SPI mode (SKE, SPIr, SPI0/1),
'            MAC address, IP address / mask / gateway / alternate port, application, PROFINET
'            name, TFTP server IP and upgrade file name, each read or written (password 6102).
'            Any other packet is MCode text for the controller behind the unit: the
'            controller stand-in (stubs/Controller, linked in) echoes it and answers each line
'            (EM other than 0: answers only), from a drive's factory values. The unit answers
'            its I/O setup lines itself: IS=/OS=n,function,active with Er:n, PR OS,IS, S.
'            The MD-CC700 gateway's baud: "}02:nn" sets it (00 reads), 84 ':' "INI" syncs it.
'            EtherNet/IP: assembly objects (83 ':' '\' reads, the 94-byte 131 ':' frame writes),
'            I/O test flags (134), TCP timeout (135 with one byte), toggle bits (90 ':' "TGL").
'            PROFINET: I/O map (131 ';' 'G' reads, the 146-byte 131 ';' frame writes), reduced
'            slot size (89 ':' "RIS"), each kept as written.
'            Firmware upgrade: see Upgrade.vb. Cyber security: see Crypto.vb.
'   UDP 503  discovery: "SEMUSA6102" (also sent to the loopback broadcast address) is answered
'            with 06 ':' "<ip>:<serial>".
' On 503 each TCP read is taken as one packet; on 502 the MBAP length cuts the frames.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module EthernetUnit
    Const PASSWORD As String = "6102"
    ReadOnly Ascii As Encoding = Encoding.GetEncoding(28591)

    ' What the unit holds.
    Dim Version As String = "2.4.0.4"
    Dim Serial As String = "SN0421100"
    Dim Mac() As Byte = {0, 21, 66, 1, 2, 3}
    Dim Ip(3) As Byte
    Dim Mask() As Byte = {255, 0, 0, 0}
    Dim Gateway() As Byte = {0, 0, 0, 0}
    Dim AltPort As Integer = 503
    Dim AppBits As Byte = 0
    Dim IoFlags As Byte = 1
    Dim TcpTimeout As Byte = 0
    Dim PnName As String = ""
    Dim TftpIp() As Byte = {0, 0, 0, 0}
    Dim FileName As String = ""
    Dim SpiMode As String = "1" ' "1" EIP_PNIO hybrid mode, "0" legacy mode
    ReadOnly Registers(65535) As UShort
    ReadOnly Coils(65535) As Boolean
    ReadOnly Inputs(65535) As Boolean
    ReadOnly Line As New StringBuilder
    ReadOnly InputSetup() As String = {"", "0,0", "0,0", "0,0", "0,0"}
    ReadOnly OutputSetup() As String = {"", "16,0", "16,0", "16,0"}
    Dim Toggle As Byte = 0
    Dim Riss As Byte = 0
    ' The EtherNet/IP assembly (a two-character code every 4 bytes from byte 3) and the PROFINET
    ' I/O map (input registers 39-72 from byte 2, then outputs 1-38, two bytes each), as last written.
    Dim Assembly() As Byte = CodeFrame(131, 58, 94, "EF MV IN - - AF C1 LG _A _D MA MR OT HC O2 - SL VI VM TD EE", 3, 4)
    Dim PnMap() As Byte = CodeFrame(131, 59, 146, "_A _D TS VI VM C1 C2 LL _V PC MS _P AO AF ER RD AS HC IN RC TQ OF TE DE EE TD MV MP VC ST LR IT MU SN _A _D TS VI VM C1 C2 HT MA MR SL _P MT MS ER AO AS HC OT RC TQ HM HI DE EE TD - CF - - - OS MU - - - - IS", 2, 2)

    ''' <summary>A frame of the given size holding the codes ('_' for a space, '-' none) from byte first on, one every step bytes.</summary>
    Function CodeFrame(b0 As Byte, b1 As Byte, size As Integer, codes As String, first As Integer, stepBy As Integer) As Byte()
        Dim frame(size - 1) As Byte
        frame(0) = b0 : frame(1) = b1
        Dim list() As String = codes.Split(" "c)
        For k As Integer = 0 To list.Length - 1
            If list(k) <> "-" Then Ascii.GetBytes(list(k).Replace("_", " ")).CopyTo(frame, first + k * stepBy)
        Next
        Return frame
    End Function
    Dim GatewayBaud As String = "96"

    Sub Main(args As String())
        Dim addr As IPAddress = IPAddress.Parse(If(args.Length > 0, args(0), "127.0.0.1"))
        Ip = addr.GetAddressBytes()
        Dim bits As Long = CLng("&H" & If(args.Length > 1, args(1), "0"))
        For i As Integer = 0 To 31 : Inputs(i) = ((bits >> i) And 1) = 1 : Next
        Controller.Factory() ' the controller behind the unit holds a drive's factory values
        Listen(addr, 502, AddressOf Modbus)
        Listen(addr, 503, AddressOf Command)
        Dim udp As New UdpClient(New IPEndPoint(addr, 503))
        StartThread(Sub() Discovery(udp, udp))
        If IPAddress.IsLoopback(addr) Then
            Dim bcast As New UdpClient(New IPEndPoint(IPAddress.Parse("127.255.255.255"), 503))
            StartThread(Sub() Discovery(bcast, udp))
        End If
        Console.WriteLine("EthernetUnit on " & addr.ToString)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub StartThread(work As ThreadStart)
        Dim t As New Thread(work) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>Accepts connections on the port; each packet read goes to the handler, whose reply goes back.</summary>
    Sub Listen(addr As IPAddress, port As Integer, handler As Func(Of Byte(), Byte()))
        Dim server As New TcpListener(addr, port)
        server.Start()
        StartThread(Sub()
                        Do
                            Dim client As Socket = server.AcceptSocket()
                            StartThread(Sub() Serve(client, handler, port = 502))
                        Loop
                    End Sub)
    End Sub

    ''' <summary>
    ''' Answers each packet read. On 502 (framed) the bytes are cut into Modbus/TCP frames by the
    ''' MBAP length, and bytes that start no frame (protocol id not 0) are dropped.
    ''' </summary>
    Sub Serve(client As Socket, handler As Func(Of Byte(), Byte()), framed As Boolean)
        Dim buf(1023) As Byte
        Dim pending As New List(Of Byte)
        If Not framed Then Connection(client) ' Crypto.vb
        Try
            Do
                Dim n As Integer = client.Receive(buf)
                If n = 0 Then Exit Do
                pending.AddRange(Slice(buf, 0, n))
                Do While pending.Count > 0
                    Dim size As Integer = pending.Count
                    If framed Then
                        If size < 8 Then Exit Do
                        If pending(2) <> 0 Or pending(3) <> 0 Then pending.RemoveAt(0) : Continue Do
                        size = 6 + pending(4) * 256 + pending(5)
                        If pending.Count < size Then Exit Do
                    End If
                    Dim packet As Byte() = pending.GetRange(0, size).ToArray()
                    pending.RemoveRange(0, size)
                    Dim reply As Byte()
                    SyncLock Registers
                        reply = handler(packet)
                    End SyncLock
                    If reply IsNot Nothing AndAlso reply.Length > 0 Then client.Send(reply)
                Loop
            Loop
        Catch ex As SocketException
        End Try
        client.Close()
    End Sub

    Sub Discovery(listener As UdpClient, sender As UdpClient)
        Do
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim data As Byte() = listener.Receive(from)
            If Ascii.GetString(data) = "SEMUSA6102" Then
                Dim reply As Byte() = Bytes(6, 58, New IPAddress(Ip).ToString & ":" & Serial)
                sender.Send(reply, reply.Length, from)
            End If
        Loop
    End Sub

    ''' <summary>Builds a packet from bytes, byte arrays and strings.</summary>
    Function Bytes(ParamArray parts() As Object) As Byte()
        Dim out As New List(Of Byte)
        For Each p As Object In parts
            If TypeOf p Is String Then
                out.AddRange(Ascii.GetBytes(CStr(p)))
            ElseIf TypeOf p Is Byte() Then
                out.AddRange(CType(p, Byte()))
            Else
                out.Add(CByte(p))
            End If
        Next
        Return out.ToArray()
    End Function

    Function Slice(p As Byte(), start As Integer, count As Integer) As Byte()
        Dim out(count - 1) As Byte
        Array.Copy(p, start, out, 0, Math.Min(count, p.Length - start))
        Return out
    End Function

    ''' <summary>Modbus/TCP: the MBAP header comes back with the new length, then the PDU.</summary>
    Function Modbus(p As Byte()) As Byte()
        If p.Length < 8 Then Return Nothing
        Dim fc As Byte = p(7)
        Dim addr As Integer = If(p.Length > 9, p(8) * 256 + p(9), 0)
        Dim qty As Integer = If(p.Length > 11, p(10) * 256 + p(11), 0)
        Dim pdu As New List(Of Byte) From {fc}
        Try
            Select Case fc
                Case 1, 2
                    Dim bits() As Boolean = If(fc = 1, Coils, Inputs)
                    Dim data((qty + 7) \ 8 - 1) As Byte
                    For i As Integer = 0 To qty - 1
                        If bits(addr + i) Then data(i \ 8) = data(i \ 8) Or CByte(1 << (i Mod 8))
                    Next
                    pdu.Add(CByte(data.Length)) : pdu.AddRange(data)
                Case 3
                    If qty < 1 Or qty > 125 Then Return Fault(p, fc, 3)
                    pdu.Add(CByte(qty * 2))
                    For i As Integer = 0 To qty - 1
                        pdu.Add(CByte(Registers(addr + i) >> 8)) : pdu.Add(CByte(Registers(addr + i) And 255))
                    Next
                Case 5
                    Coils(addr) = (p(10) = &HFF)
                    pdu.AddRange(Slice(p, 8, 4))
                Case 6
                    Registers(addr) = CUShort(qty)
                    pdu.AddRange(Slice(p, 8, 4))
                Case 16
                    For i As Integer = 0 To qty - 1
                        Registers(addr + i) = CUShort(p(13 + 2 * i) * 256 + p(14 + 2 * i))
                    Next
                    pdu.AddRange(Slice(p, 8, 4))
                Case &H2B
                    If p(8) <> &HE Then Return Fault(p, fc, 1)
                    ' Basic objects 0-2 (code 1), regular 3-6 (code 2), or the one asked for (code 4).
                    Dim objects() As String = {"Stand-in vendor", "EthernetUnit", Version, "http://127.0.0.1/", "Ethernet unit stand-in", Serial, Version}
                    Dim code As Byte = p(9), first As Integer = p(10)
                    If first > 6 Then Return Fault(p, fc, 2)
                    If code = 2 Then first = Math.Max(first, 3)
                    Dim last As Integer = If(code = 4, first, If(code = 2, 6, 2))
                    pdu.AddRange({CByte(&HE), code, CByte(1), CByte(0), CByte(0), CByte(last - first + 1)})
                    For id As Integer = first To last
                        pdu.Add(CByte(id)) : pdu.Add(CByte(objects(id).Length)) : pdu.AddRange(Ascii.GetBytes(objects(id)))
                    Next
                Case Else
                    Return Fault(p, fc, 1)
            End Select
        Catch ex As IndexOutOfRangeException
            Return Fault(p, fc, 2)
        End Try
        Return Bytes(Slice(p, 0, 4), CByte((pdu.Count + 1) >> 8), CByte((pdu.Count + 1) And 255), p(6), pdu.ToArray())
    End Function

    Function Fault(p As Byte(), fc As Byte, code As Byte) As Byte()
        Return Bytes(Slice(p, 0, 4), 0, 3, p(6), fc Or &H80, code)
    End Function

    ''' <summary>True when bytes 2..5 hold the password, as in every write.</summary>
    Function Unlocked(p As Byte()) As Boolean
        Return p.Length > 6 AndAlso Ascii.GetString(p, 2, 4) = PASSWORD
    End Function

    Function IsRead(p As Byte(), count As Integer) As Boolean
        For i As Integer = 2 To 1 + count
            If i >= p.Length OrElse p(i) <> &HFF Then Return False
        Next
        Return True
    End Function

    ''' <summary>The unit's byte commands on port 503.</summary>
    Function Command(p As Byte()) As Byte()
        Dim text As String = Ascii.GetString(p)
        If text = "@VER" Then AskPassword() : Return Bytes("@VER", Version.PadRight(7).Substring(0, 7), "c", Serial, If(BlockFirmware, New Byte() {7}, {}), 13)
        If p(0) = &H88 AndAlso text.Substring(1) = ":SKE" Then Return Bytes(136, "SKE", 0)
        If p(0) = &H88 AndAlso text.Substring(1) = ":SPIr" Then Return Bytes(136, "SPIr", SpiMode)
        If p(0) = &H88 AndAlso (text.Substring(1) = ":SPI0" Or text.Substring(1) = ":SPI1") Then SpiMode = text.Substring(5) : Return Bytes(136, "SPIr", SpiMode)
        If p(0) = &H88 AndAlso text.Substring(1) = ":RST" Then Reset() : Return Nothing
        Dim upgrade As Byte() = UpgradeCommand(p) ' Upgrade.vb
        If upgrade IsNot Nothing Then Return upgrade
        Dim crypto As Byte() = CryptoCommand(p) ' Crypto.vb
        If crypto IsNot Nothing Then Return crypto
        If text.StartsWith("}02:") AndAlso p.Length >= 6 Then
            If text.Substring(4, 2) <> "00" Then GatewayBaud = text.Substring(4, 2)
            Return Bytes("}02:", GatewayBaud, 13)
        End If
        If p(0) = 132 AndAlso text.Substring(1) = ":INI" Then Return Bytes(132, "OK", GatewayBaud)
        If p(0) = 131 AndAlso p.Length > 2 AndAlso p(1) = 59 Then
            If p.Length = 3 Then Return PnMap
            PnMap = p
            Return Bytes(131, "ok")
        End If
        If p.Length < 2 OrElse p(1) <> &H3A Then Return Terminal(p)
        Select Case p(0)
            Case &H40 ' MAC address: 40 ':' FF x5 ':' FF x6 reads; 40 ':' unlock(5) ':' m5..m0 writes
                If IsRead(p, 5) Then Return Bytes(&H40, Mac)
                If p.Length < 14 Then Return Bytes("$ER", 0, 1)
                Mac = Slice(p, 8, 6)
                Return Bytes("$OK")
            Case &H25 ' IP address, with the whole configuration when read
                If IsRead(p, 4) Then
                    Dim reply As New List(Of Byte)(Bytes(&H25, Ip, 58, Mask, 58, 0, 58, CByte(AltPort >> 8), CByte(AltPort And 255), 58, Gateway, 128, AppBits, 134, IoFlags, 135))
                    If (AppBits And 4) <> 0 Then reply.AddRange(Ascii.GetBytes(PnName.PadRight(32, ChrW(0)))) Else reply.Add(TcpTimeout)
                    Return reply.ToArray()
                End If
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                Ip = Slice(p, 7, 4)
                Return Bytes("!OK")
            Case &H7B ' subnet mask
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                Mask = Slice(p, 7, 4)
                Return Bytes(&H7B, Mask)
            Case &HA3 ' gateway
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                Gateway = Slice(p, 7, 4)
                Return Bytes("!OK")
            Case &HA2 ' alternate MCode port
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                AltPort = p(9) * 256 + p(10)
                Return Bytes("!OK")
            Case &H80 ' fieldbus application
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                AppBits = p(7)
                Return Bytes("!OK")
            Case 135 ' PROFINET device name, or with one byte the TCP inactivity timeout
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                If p.Length = 8 Then TcpTimeout = p(7) : Return Bytes("!Ok")
                PnName = Ascii.GetString(p, 7, p.Length - 7).TrimEnd(ChrW(0))
                Return Bytes("!OK")
            Case 134 ' I/O test and no-implicit-write flags
                If Not Unlocked(p) Then Return Bytes("!ER", 0, 1)
                IoFlags = p(7)
                Return Bytes("!OK")
            Case &H83 ' EtherNet/IP assembly objects
                If p.Length = 3 Then Return Assembly
                If p.Length <> 94 Then Return Bytes(131, "ER", 0, 1)
                Assembly = p
                Return Bytes(131, "OK")
            Case &H90 ' toggle bits: "TGLr" reads, "TGL" and 0 or 1 writes
                If p.Length > 5 AndAlso p(5) <> AscW("r"c) Then Toggle = p(5)
                Return Bytes(144, "TGLr", Toggle)
            Case &H89 ' reduced I/O slot size: "RISr" reads, "RIS" and 0 or 1 writes
                If p.Length > 5 AndAlso p(5) <> AscW("r"c) Then Riss = p(5)
                Return Bytes(137, "RISr", Riss)
            Case &H7D ' TFTP server IP
                If IsRead(p, 4) Then Return Bytes(&H7D, TftpIp)
                If Not Unlocked(p) Then Return Bytes("`ER", 0, 1)
                TftpIp = Slice(p, 7, 4)
                Return Bytes("`OK")
            Case &H7C ' upgrade file name
                If IsRead(p, 4) Then Return Bytes("|", FileName)
                If Not Unlocked(p) Then Return Bytes("~ER", 0, 1)
                FileName = Ascii.GetString(p, 7, p.Length - 7).TrimEnd(ChrW(0))
                Return Bytes("~OK")
        End Select
        Return p
    End Function

    ''' <summary>
    ''' MCode text: the controller echoes each character and answers each line at its carriage
    ''' return, then prompts; with EM set to other than 0 only the answers come back. ESC or ^C drops
    ''' the line, Backspace the character before it. The unit answers its own I/O setup lines (IoSetup).
    ''' </summary>
    Function Terminal(p As Byte()) As Byte()
        Dim out As New StringBuilder
        Dim quiet As Boolean = Val(Controller.PrintList("EM")) <> 0
        For Each b As Byte In p
            If b = 13 Then
                Dim cmd As String = Line.ToString().Trim()
                Dim answer As String = IoSetup(cmd)
                If answer Is Nothing Then answer = Controller.Answer(cmd)
                out.Append(If(quiet, answer, vbCrLf & answer & ">"))
                Line.Clear()
                quiet = Val(Controller.PrintList("EM")) <> 0
            ElseIf b = 27 Or b = 3 Then
                Line.Clear()
            ElseIf b <> 10 And b <> 0 Then
                If b = 8 Then Line.Length = Math.Max(0, Line.Length - 1) Else Line.Append(ChrW(b))
                If Not quiet Then out.Append(ChrW(b))
            End If
        Next
        Return Ascii.GetBytes(out.ToString())
    End Function

    ''' <summary>
    ''' The unit's I/O setup: IS=n,function,active (inputs 1-4, functions 0-12) and
    ''' OS=n,function,active (outputs 1-3, functions 16-29) answer Er:0, or Er:10 for another
    ''' number, Er:8 for another function, Er:6 for a function another point has; PR OS,IS lists
    ''' them; S saves. Nothing for other lines.
    ''' </summary>
    Function IoSetup(cmd As String) As String
        Dim up As String = cmd.ToUpperInvariant().Replace(" ", "")
        If up = "PROS,IS" Then
            Dim list As New StringBuilder
            For n As Integer = 1 To 3
                list.Append("OS = " & n & "," & OutputSetup(n) & vbCrLf)
            Next
            For n As Integer = 1 To 4
                list.Append("IS = " & n & "," & InputSetup(n) & vbCrLf)
            Next
            Return list.ToString()
        End If
        If up = "S" Then Return ""
        If Not (up.StartsWith("IS=") Or up.StartsWith("OS=")) Then Return Nothing
        Dim isInput As Boolean = up.StartsWith("IS=")
        Dim setup() As String = If(isInput, InputSetup, OutputSetup)
        Dim f() As String = up.Substring(3).Split(","c)
        Dim no, fx, act As Integer
        If f.Length <> 3 OrElse Not Integer.TryParse(f(0), no) OrElse no < 1 OrElse no >= setup.Length Then Return "Er:10" & vbCrLf
        If Not Integer.TryParse(f(1), fx) OrElse Not Integer.TryParse(f(2), act) OrElse act < 0 OrElse act > 1 Then Return "Er:8" & vbCrLf
        If (isInput And (fx < 0 Or fx > 12)) Or (Not isInput And (fx < 16 Or fx > 29)) Then Return "Er:8" & vbCrLf
        For k As Integer = 1 To setup.Length - 1
            If k <> no And fx <> 0 And fx <> 16 And setup(k).StartsWith(fx & ",") Then Return "Er:6" & vbCrLf
        Next
        setup(no) = fx & "," & act
        Return "Er:0" & vbCrLf
    End Function
End Module
