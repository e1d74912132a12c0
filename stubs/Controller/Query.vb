' A part of the controller stand-in (Controller.vb): NAME=value arguments after the mode set values
' from the start (e.g. "drive PY=1 CK=1" for party and checksum mode), and PR with a list
' (PR BD," ",EM,VR, as 004's find comm settings asks) answers the items one after the other.
Partial Module Controller
    Sub SetFromArguments(args As String())
        For Each kv As String In args.Where(Function(a) a.Contains("="))
            Values(kv.Substring(0, kv.IndexOf("="c))) = kv.Substring(kv.IndexOf("="c) + 1)
        Next
    End Sub

    ''' <summary>The list's quoted texts as they are, its names by their values (? for one not known).</summary>
    Function PrintList(list As String) As String
        Dim s As New Text.StringBuilder
        Dim v As String = Nothing
        For Each item As String In list.Split(","c)
            If item.Trim().StartsWith("""") Then s.Append(item.Trim().Trim(""""c)) Else s.Append(If(Values.TryGetValue(item.Trim(), v), v, "?"))
        Next
        Return s.ToString()
    End Function
End Module
