' The controller stand-in's upgrade mode (the boot loader of a drive of this family), a part of
' Controller.vb: "UG 2956102" enters it. Each line is then one Intel-HEX record
' :LLAAAATT<data>CC. A record whose length and checksum fit is answered ACK XON CR LF and the data
' of a data record (type 00) is kept by address; any other line is answered NAK XON CR LF. The end
' record (type 01) ends the mode: the drive runs the firmware it received, whose id and version
' (PR VR) are the text in the kept data that starts AS or MD, a letter and a digit (e.g. MDM1.020).
Imports System.Text.RegularExpressions

Partial Module Controller
    Dim Upgrading As Boolean
    ReadOnly Firmware As New SortedDictionary(Of Integer, Byte)

    Function UpgradeReply(line As String) As String
        Dim rec As New List(Of Integer)
        If line.StartsWith(":") AndAlso line.Length Mod 2 = 1 AndAlso Regex.IsMatch(line, "^:[0-9A-Fa-f]{10,}$") Then
            For i As Integer = 1 To line.Length - 2 Step 2
                rec.Add(Convert.ToInt32(line.Substring(i, 2), 16))
            Next
        End If
        If rec.Count < 5 OrElse rec.Count <> rec(0) + 5 OrElse (rec.Sum() And &HFF) <> 0 Then Return ChrW(21) & ChrW(17) & vbCrLf
        If rec(3) = 0 Then
            For i As Integer = 0 To rec(0) - 1
                Firmware(rec(1) * 256 + rec(2) + i) = CByte(rec(4 + i))
            Next
        ElseIf rec(3) = 1 Then
            Upgrading = False
            Dim m As Match = Regex.Match(New String(Firmware.Values.Select(Function(b) ChrW(b)).ToArray()), "(AS|MD)[A-Z][0-9][0-9.]*")
            If m.Success Then Values("VR") = m.Value
        End If
        Return ChrW(6) & ChrW(17) & vbCrLf
    End Function
End Module
