' The controller stand-in's program store, a part of Controller.vb (not in drive mode), as 004's
' upload and download use it:
'   PG n          starts a program at address n: the lines that follow are kept at n, n+1, ...
'   PG            (bare) ends the program
'   L [n]         lists the kept lines from address n (all without n): a line with the prompt >,
'                 then one line "address text" each
'   PR AL         lists the variables kept (NAME=value) as lines "NAME = value"
Partial Module Controller
    ReadOnly Program As New SortedDictionary(Of Integer, String)
    Dim PgAddr As Integer      ' the address the next program line is kept at; 0 outside a program

    ''' <summary>The program store's reply to a command line, or Nothing when it is not for it.</summary>
    Function ProgramAnswer(cmd As String) As String
        Dim w() As String = cmd.Split({" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
        Dim verb As String = If(w.Length > 0, w(0).ToUpperInvariant(), "")
        If verb = "PG" Then
            PgAddr = If(w.Length > 1, CInt(Val(w(1))), 0)
            Return ""
        End If
        If PgAddr > 0 Then
            Program(PgAddr) = cmd
            PgAddr += 1
            Return ""
        End If
        Dim sb As New System.Text.StringBuilder
        If verb = "L" Then
            sb.Append(">" & vbCrLf)
            For Each kv In Program.Where(Function(p) p.Key >= If(w.Length > 1, CInt(Val(w(1))), 0))
                sb.Append(kv.Key & " " & kv.Value & vbCrLf)
            Next
            Return sb.ToString()
        End If
        If verb = "PR" AndAlso w.Length > 1 AndAlso w(1).Trim().Equals("AL", StringComparison.OrdinalIgnoreCase) Then
            For Each kv In Values
                sb.Append(kv.Key & " = " & kv.Value & vbCrLf)
            Next
            Return sb.ToString()
        End If
        Return Nothing
    End Function
End Module
