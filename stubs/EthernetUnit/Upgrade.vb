' The Ethernet unit stand-in's firmware upgrade (part of EthernetUnit.vb's module): the unlock
' ('}ug ' and one of the program's 7-digit keys; another gets the "incorrect unlock code" reply
' and the packets after it 15), then either the S-records sent over the TCP connection (B5 'UG'
' packets, each acknowledged B5 'UG' 06, 15 for a bad checksum) where the version is one of the
' K64 ones, or, for the others, a TFTP read of the upgrade file name it holds once it is reset.
' Being on this machine it reads from 127.0.0.1, whatever TFTP server address it holds, on port 69.
' It keeps the image it received; the image's version is the 7 characters after "@VER" in its data.
' Byte 7 right after them marks block firmware: the unit then says so in its version reply, and
' takes its next upgrade as the file's own bytes in B5 'UG' packets of 384 (UpgradeBlock).
Imports System.Net
Imports System.Net.Sockets

Partial Module EthernetUnit
    Dim UpgradeUnlocked As Boolean = False
    Dim Received As New List(Of String) ' the hex of each B5 'UG' "DA" packet: address and data
    Public Image As Byte() = {}
    Dim BlockFirmware As Boolean = False
    ReadOnly UnlockCodes() As String = {"2956102", "3653925", "3653900"} ' the keys the program names (frmMain.14.vb mnuUpgrade)

    Function IsK64() As Boolean
        Return Array.IndexOf({"0.2", "2.4", "0.3", "2.5"}, Version.Substring(0, 3)) >= 0
    End Function

    ''' <summary>Answers the unlock and the in-band packets; Nothing where the packet is none of them.</summary>
    Function UpgradeCommand(p As Byte()) As Byte()
        Dim text As String = Ascii.GetString(p)
        If text.StartsWith("}ug ") And p.Length >= 11 Then
            If Array.IndexOf(UnlockCodes, text.Substring(4, 7)) < 0 Then Return Bytes("#ER", 0, 96) ' byte 4 = 96: incorrect unlock code
            UpgradeUnlocked = True : Raw.Clear()
            Dim rest As Byte() = Slice(p, 11, p.Length - 11) ' the first packet may follow in the same read
            If IsK64() Then Return If(rest.Length > 0, Command(rest), {})
            Return Bytes("#OK", 0, "1")
        End If
        If Not text.StartsWith(ChrW(&HB5) & "UG") Then Return Nothing
        If Not UpgradeUnlocked Then Return Bytes(&HB5, "UG", &H15) ' refused while locked
        Dim [next] As Integer = text.IndexOf(ChrW(&HB5) & "UG", 3) ' packets sent without waiting can come in one read
        If [next] > 0 Then
            Dim first As Byte() = UpgradeCommand(Slice(p, 0, [next]))
            Return Bytes(first, UpgradeCommand(Slice(p, [next], p.Length - [next])))
        End If
        text = text.Substring(3)
        If BlockFirmware Then Return UpgradeBlock(text)
        If text.StartsWith("S0") Then
            Received.Clear()
        ElseIf text.StartsWith("DA") Then
            Dim sum As Integer = 0
            For i As Integer = 2 To text.Length - 8 Step 2 ' the sum leaves out the last two bytes, as the program's does
                sum += Convert.ToByte(text.Substring(i, 2), 16)
            Next
            If (Not sum And 255) <> Convert.ToByte(text.Substring(text.Length - 2), 16) Then Return Bytes(&HB5, "UG", &H15)
            Received.Add(text.Substring(2, text.Length - 4))
        Else ' the end record: S9, S8 or S7 tell the address size
            Dim width As Integer = If(text(1) = "9"c, 4, If(text(1) = "8"c, 6, 8))
            Dim data As New List(Of Byte)
            For Each hex As String In Received
                data.AddRange(HexBytes(hex.Substring(width)))
            Next
            Flash(data)
            Return {}
        End If
        Return Bytes(&HB5, "UG", 6)
    End Function

    Function HexBytes(hex As String) As Byte()
        Dim out(hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To out.Length - 1
            out(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
        Next
        Return out
    End Function

    Sub Flash(data As List(Of Byte))
        Image = data.ToArray()
        Dim text As String = Ascii.GetString(Image)
        Dim at As Integer = text.IndexOf("@VER")
        If at >= 0 And at + 11 <= text.Length Then Version = text.Substring(at + 4, 7).Trim()
        BlockFirmware = at >= 0 And at + 11 < text.Length AndAlso text(at + 11) = ChrW(7)
        UpgradeUnlocked = False
        Console.WriteLine("EthernetUnit upgraded to " & Version & ", " & Image.Length & " bytes")
    End Sub

    Dim Raw As New System.Text.StringBuilder ' the file's bytes of a block download so far

    ''' <summary>A block download's packet: the file's bytes as they are; the one shorter than 384 is the last.</summary>
    Function UpgradeBlock(text As String) As Byte()
        Raw.Append(text)
        If text.Length < 384 Then Flash(SRecordData(Raw.ToString())) : Raw.Clear()
        Return Bytes(&HB5, "UG", 6)
    End Function

    ''' <summary>The reset of an unlocked unit that is not a K64 one reads its upgrade file by TFTP.</summary>
    Sub Reset()
        If Not UpgradeUnlocked Or IsK64() Then Return
        StartThread(AddressOf TftpRead)
    End Sub

    Sub TftpRead()
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
        udp.Client.ReceiveTimeout = 5000
        Dim request As Byte() = Bytes(0, 1, FileName, 0, "octet", 0)
        udp.Send(request, request.Length, New IPEndPoint(IPAddress.Loopback, 69))
        Dim file As New List(Of Byte)
        Try
            Do
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim p As Byte() = udp.Receive(from)
                If p(1) <> 3 Then Console.WriteLine("EthernetUnit TFTP error " & p(3)) : Exit Do
                file.AddRange(Slice(p, 4, p.Length - 4))
                Dim ack As Byte() = {0, 4, p(2), p(3)}
                udp.Send(ack, 4, from)
                If p.Length < 516 Then Flash(SRecordData(Ascii.GetString(file.ToArray()))) : Exit Do
            Loop
        Catch ex As SocketException
            Console.WriteLine("EthernetUnit TFTP read: " & ex.Message)
        End Try
        udp.Close()
    End Sub

    ''' <summary>The data bytes of an S-record file's S1, S2 and S3 records, in file order.</summary>
    Function SRecordData(text As String) As List(Of Byte)
        Dim data As New List(Of Byte)
        For Each line As String In text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim width As Integer = "0123".IndexOf(line.Substring(1, 1)) + 1
            If line.StartsWith("S") And width > 1 Then
                Dim count As Integer = Convert.ToByte(line.Substring(2, 2), 16)
                data.AddRange(HexBytes(line.Substring(4 + 2 * width, 2 * (count - width - 1))))
            End If
        Next
        Return data
    End Function
End Module
