' Stand-in for the CANopen motor node on the far side of the adapter: a plain simulated node with
' an object dictionary in memory. It answers only at its own bit rate and node id, sends its
' boot-up frame on an NMT reset, serves SDO expedited and segmented uploads and downloads,
' aborts unknown objects, and moves 6041h through the CiA 402 states on 6040h writes;
' with operation enabled, a rising controlword bit 4 moves 6064h to the set-point (607Ah), or homes
' it in mode 6 (at minus 607Ch, the encoder count 5231h a 25th of it). A firmware upgrade is an
' S-record text downloaded (segmented) to 1F50h.1 (a download whose length differs from the size
' it announced is aborted, 06070010h, and not kept); 1F51h.1 = 1 starts it: good records make their
' S0 header the application version (100Ah), bad ones are refused.
' It sends nothing unprompted. Settings (environment): CANNODE_BAUD in kbit/s (default 250),
' CANNODE_ID in hex (default 41), CANNODE_INPUTS in hex (60FDh, default 0), CANNODE_LOG a file
' that gets one line per SDO download, 1010h/1011h save and restore its numbers for the next NMT
' reset, CANNODE_ENCODER the encoder's iP and iM (5162h.1/.2, default
' 11) that a remap (5010h) reports.
Imports System.IO

Public Class CanNode
    ''' <summary>One object: a number of 1, 2 or 4 bytes, or a string (Size 0).</summary>
    Public Class Entry
        Public Size As Integer
        Public Value As Long
        Public Text As String
    End Class

    Public Shared Node As New CanNode()

    Public Id As Integer
    Public BaudCode As Integer
    Public ReadOnly Dict As New Dictionary(Of Integer, Entry)

    Private Upload As Byte()
    Private Download As List(Of Byte)
    Private DownloadKey As Integer
    Private DownloadSize As Long
    Private UploadAt As Integer

    Public Sub New()
        Dim kbit As String = If(Environment.GetEnvironmentVariable("CANNODE_BAUD"), "250")
        Dim codes As New Dictionary(Of String, Integer) From {{"1000", &H14}, {"500", &H1C}, {"250", &H11C},
            {"125", &H31C}, {"100", &H432F}, {"50", &H472F}, {"20", &H532F}, {"10", &H672F}, {"5", &H7F7F}}
        BaudCode = codes(kbit)
        Id = CInt("&H" & If(Environment.GetEnvironmentVariable("CANNODE_ID"), "41"))
        Add(&H1009, 0, 0, 0, "HW-REV-C")
        Add(&H1010, 1, 4, 1)
        Add(&H1011, 1, 4, 1)
        Add(&H100A, 0, 0, 0, "V5.43")
        Add(&H1018, 1, 4, &H21B)
        Add(&H1F50, 1, 0, 0, "")
        Add(&H1F51, 1, 1, 0)
        Add(&H2031, 0, 1, 0)
        Add(&H2212, 0, 4, 0)
        Add(&H5001, 1, 4, 5)
        Add(&H5002, 1, 0, 0, "SN0042317")
        Add(&H5003, 1, 0, 0, "MDM-CAN-23")
        Add(&H5008, 1, 1, 3)
        Add(&H5008, 2, 1, 12)
        Add(&H5010, 0, 1, 0)
        Add(&H5161, 0, 2, 0)
        Dim enc As Long = CLng(If(Environment.GetEnvironmentVariable("CANNODE_ENCODER"), "11"))
        Add(&H5162, 1, 1, enc)
        Add(&H5162, 2, 1, enc)
        Add(&H5215, 0, 4, 0)
        Add(&H5216, 0, 4, 0)
        Add(&H522D, 0, 4, 0)
        Add(&H5231, 0, 4, 0)
        Add(&H5246, 0, 1, 0)
        Add(&H6040, 0, 2, 0)
        Add(&H6041, 0, 2, &H40)
        Add(&H6060, 0, 1, 1)
        Add(&H6061, 0, 1, 1)
        Add(&H6064, 0, 4, 0)
        Add(&H606C, 0, 4, 0)
        Add(&H607A, 0, 4, 0)
        Add(&H6083, 0, 4, 50000)
        Add(&H6084, 0, 4, 50000)
        Add(&H607C, 0, 4, 0)
        Add(&H6098, 0, 1, 0)
        Add(&H60FD, 0, 4, CLng("&H" & If(Environment.GetEnvironmentVariable("CANNODE_INPUTS"), "0")))
        Add(&H60FE, 1, 4, 0)
        Add(&H60FF, 0, 4, 0)
        Defaults = Values()
        Nvm = Values()
    End Sub

    ''' <summary>The numbers kept in non-volatile memory (1010h "save"), and the factory defaults (1011h "load").</summary>
    Private Nvm, Defaults As Dictionary(Of Integer, Long)

    Private Function Values() As Dictionary(Of Integer, Long)
        Dim v As New Dictionary(Of Integer, Long)
        For Each p As KeyValuePair(Of Integer, Entry) In Dict
            v(p.Key) = p.Value.Value
        Next
        Return v
    End Function

    Public Sub Add(index As Integer, subIndex As Integer, size As Integer, value As Long, Optional text As String = Nothing)
        Dict(index * 256 + subIndex) = New Entry With {.Size = size, .Value = value, .Text = text}
    End Sub

    ''' <summary>The node's answer to one frame on the bus (none, or one reply).</summary>
    Public Function Hear(f As TCLightMsg) As List(Of TCLightMsg)
        Dim out As New List(Of TCLightMsg)
        Dim d As Byte() = f.DATA
        If f.ID = 0 AndAlso (d(0) = &H81 OrElse d(0) = &H82) AndAlso (d(1) = 0 OrElse d(1) = Id) Then
            For Each k As Integer In Nvm.Keys                               ' a reset reloads the NVM
                If Dict.ContainsKey(k) Then Dict(k).Value = Nvm(k)
            Next
            Dict(&H604000).Value = 0
            Dict(&H604100).Value = &H40
            out.Add(Frame(&H700 + Id, New Byte() {0}))
        ElseIf f.ID = &H600 + Id Then
            out.Add(Frame(&H580 + Id, Sdo(d)))
        End If
        Return out
    End Function

    Private Shared Function Frame(id As Integer, data As Byte()) As TCLightMsg
        Dim m As New TCLightMsg With {.ID = id, .Len = CByte(data.Length)}
        Array.Copy(data, m.DATA, data.Length)
        Return m
    End Function

    Private Function Sdo(d As Byte()) As Byte()
        Dim index As Integer = d(1) + 256 * d(2)
        Dim key As Integer = index * 256 + d(3)
        Dim r As Byte() = {0, d(1), d(2), d(3), 0, 0, 0, 0}
        Dim e As Entry = Nothing
        Select Case d(0) And &HE0
            Case &H60   ' upload segment request, toggle in bit 4
                If Upload Is Nothing Then Return Abort(r, &H5040001)
                Dim n As Integer = Math.Min(7, Upload.Length - UploadAt)
                Dim last As Integer = If(UploadAt + n >= Upload.Length, 1, 0)
                Dim s As Byte() = {CByte((d(0) And &H10) Or ((7 - n) << 1) Or last), 0, 0, 0, 0, 0, 0, 0}
                Array.Copy(Upload, UploadAt, s, 1, n)
                UploadAt += n
                If last = 1 Then Upload = Nothing
                Return s
            Case &H40   ' upload initiate
                If Not Dict.TryGetValue(key, e) Then Return Abort(r, &H6020000)
                If e.Size = 0 Then
                    Dim b As Byte() = Text.Encoding.ASCII.GetBytes(e.Text)
                    If b.Length <= 4 Then
                        r(0) = CByte(&H43 Or ((4 - b.Length) << 2))
                        Array.Copy(b, 0, r, 4, b.Length)
                    Else
                        r(0) = &H41
                        BitConverter.GetBytes(b.Length).CopyTo(r, 4)
                        Upload = b
                        UploadAt = 0
                    End If
                Else
                    r(0) = CByte(&H43 Or ((4 - e.Size) << 2))
                    Array.Copy(BitConverter.GetBytes(e.Value), 0, r, 4, e.Size)
                End If
                Return r
            Case &H0    ' download segment: 7 bytes less the unused ones, bit 0 ends it
                If Download Is Nothing Then Return Abort(r, &H5040001)
                Download.AddRange(d.Skip(1).Take(7 - ((d(0) >> 1) And 7)))
                If (d(0) And 1) <> 0 Then
                    If DownloadSize >= 0 AndAlso Download.Count <> DownloadSize Then Download = Nothing : Return Abort(r, &H6070010)
                    Dict(DownloadKey).Text = Text.Encoding.ASCII.GetString(Download.ToArray())
                    Download = Nothing
                End If
                Return New Byte() {CByte(&H20 Or (d(0) And &H10)), 0, 0, 0, 0, 0, 0, 0}
            Case &H20   ' expedited download, size in bits 2-3; or a segmented one's start
                If (d(0) And 2) = 0 AndAlso Dict.TryGetValue(key, e) AndAlso e.Size = 0 Then
                    Download = New List(Of Byte)
                    DownloadKey = key
                    DownloadSize = If((d(0) And 1) <> 0, BitConverter.ToUInt32(d, 4), -1)   ' the size it announces
                    r(0) = &H60
                    Return r
                End If
                If (d(0) And 3) <> 3 Then Return Abort(r, &H5040001)
                If Not Dict.TryGetValue(key, e) OrElse e.Size = 0 Then Return Abort(r, &H6020000)
                Dim n As Integer = 4 - ((d(0) >> 2) And 3)
                Dim v As Long = 0
                For i As Integer = n - 1 To 0 Step -1
                    v = v * 256 + d(4 + i)
                Next
                If index = &H1F51 AndAlso v = 1 Then                            ' start the downloaded program
                    Dim version As String = Firmware(Dict(&H1F5001).Text)
                    If version Is Nothing Then Return Abort(r, &H8000020)
                    Dict(&H100A00).Text = version
                End If
                e.Value = v
                Dim log As String = Environment.GetEnvironmentVariable("CANNODE_LOG")
                If log <> "" Then File.AppendAllText(log, Hex(index) & "h." & d(3) & " = " & Hex(v) & "h" & Environment.NewLine)
                If index = &H6040 Then Dict(&H604100).Value = NextState(Dict(&H604100).Value, v)
                If index = &H6060 Then Dict(&H606100).Value = v
                If index = &H5010 Then Dict(&H516100).Value = v                 ' map the encoder
                If index = &H1010 AndAlso v = &H65766173 Then Nvm = Values()    ' "save"
                If index = &H1011 AndAlso v = &H64616F6C Then Nvm = New Dictionary(Of Integer, Long)(Defaults) ' "load"
                If index = &H1010 OrElse index = &H1011 Then e.Value = 1         ' saves/restores on command
                If index = &H6040 AndAlso (v And &H10) <> 0 AndAlso Dict(&H604100).Value = &H27 Then
                    Dim p As Long = Dict(If(Dict(&H606100).Value = 6, &H607C00, &H607A00)).Value
                    If p > &H7FFFFFFF Then p -= &H100000000
                    If Dict(&H606100).Value = 6 Then                            ' homing: home at minus the offset
                        Dict(&H606400).Value = -p
                        Dict(&H523100).Value = -p \ 25                            ' 25 position units per encoder count
                    Else                                                        ' new set-point: move there
                        Dict(&H606400).Value = If((v And &H40) <> 0, Dict(&H606400).Value + p, p)
                    End If
                    Dict(&H221200).Value = Dict(&H606400).Value
                End If
                r(0) = &H60
                Return r
        End Select
        Return Abort(r, &H5040001)
    End Function

    ''' <summary>The S0 header of an S-record image, or Nothing if a record is bad or none holds data.</summary>
    Private Shared Function Firmware(s19 As String) As String
        Dim version As String = Nothing, data As Boolean
        For Each line As String In s19.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If line.Length < 10 OrElse line.Length Mod 2 = 1 OrElse line(0) <> "S"c Then Return Nothing
            Dim b As New List(Of Integer), x As Integer
            For i As Integer = 2 To line.Length - 2 Step 2
                If Not Integer.TryParse(line.Substring(i, 2), Globalization.NumberStyles.HexNumber, Nothing, x) Then Return Nothing
                b.Add(x)
            Next
            If b(0) <> b.Count - 1 OrElse (b.Sum() And &HFF) <> &HFF Then Return Nothing
            If line(1) = "0"c Then version = String.Concat(b.Skip(3).Take(b.Count - 4).Select(Function(c) ChrW(c)))
            If "123".Contains(line(1)) Then data = True
        Next
        Return If(data, version, Nothing)
    End Function

    Private Shared Function Abort(r As Byte(), code As Integer) As Byte()
        r(0) = &H80
        BitConverter.GetBytes(code).CopyTo(r, 4)
        Return r
    End Function

    ''' <summary>CiA 402 device control: the status word after a controlword write.</summary>
    Public Shared Function NextState(status As Long, cw As Long) As Long
        Dim st As Long = status And &H6F
        If st = &H8 OrElse st = &H28 Then Return If((cw And &H80) <> 0, &H40, status)
        If (cw And &H2) = 0 Then Return &H40                              ' disable voltage
        If (cw And &H4) = 0 Then Return If(st = &H27, &H7, &H40)          ' quick stop
        Select Case cw And &HF
            Case &H6 : Return &H21                                          ' shutdown
            Case &H7 : Return If(st = &H40, st, &H23)                       ' switch on
            Case &HF : Return If(st = &H23 OrElse st = &H7 OrElse st = &H27, &H27, st) ' enable operation
        End Select
        Return status
    End Function
End Class
