' Stand-in for a motion controller on a serial line: run behind socat as a serial port, it reads
' the bytes sent on its standard input and answers on its standard output. Each character is
' echoed as it comes; a carriage return ends a command line:
'   NAME=value or NAME = value   stores the value
'   PR NAME                      answers the stored value, or ? for a name it does not know
'   anything else                answers ?
' Each answer is CR LF, the reply, CR LF and the prompt >.
Imports System.IO
Imports System.Text

Module Controller
    ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Sub Main()
        Dim inp As Stream = Console.OpenStandardInput()
        Dim outp As Stream = Console.OpenStandardOutput()
        Dim line As New StringBuilder
        Dim b As Integer = inp.ReadByte()
        Do While b >= 0
            If b = 13 Then
                Send(outp, vbCrLf & Answer(line.ToString().Trim()) & ">")
                line.Clear()
            ElseIf b <> 10 Then
                line.Append(ChrW(b))
                outp.WriteByte(CByte(b))
                outp.Flush()
            End If
            b = inp.ReadByte()
        Loop
    End Sub

    ''' <summary>The reply to one command line, ending in CR LF; empty for a stored value.</summary>
    Function Answer(cmd As String) As String
        If cmd = "" Then Return ""
        Dim eq As Integer = cmd.IndexOf("="c)
        If eq > 0 Then
            Values(cmd.Substring(0, eq).Trim()) = cmd.Substring(eq + 1).Trim()
            Return ""
        End If
        If cmd.StartsWith("PR ", StringComparison.OrdinalIgnoreCase) Then
            Dim v As String = Nothing
            If Values.TryGetValue(cmd.Substring(3).Trim(), v) Then Return v & vbCrLf
        End If
        Return "?" & vbCrLf
    End Function

    Sub Send(outp As Stream, s As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(s)
        outp.Write(bytes, 0, bytes.Length)
        outp.Flush()
    End Sub
End Module
