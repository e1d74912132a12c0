' Stand-in for the INI-file functions of the Windows DLL kernel32 (Get/WritePrivateProfile*), which
' Mono does not have: a plain reader and writer of "[section]" and "key=value" lines, names compared
' without case, as the program's INI_Routines call them.
Imports System.IO

Module Kernel32
    ' The file's lines, or none when it is missing.
    Private Function ReadLines(ByVal lpFileName As String) As List(Of String)
        If File.Exists(lpFileName) Then Return New List(Of String)(File.ReadAllLines(lpFileName))
        Return New List(Of String)
    End Function

    ' Index of the section's header line and of the line after its last line; -1 when absent.
    Private Function FindSection(ByVal lines As List(Of String), ByVal strSection As String, ByRef iEnd As Integer) As Integer
        Dim iStart As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim s As String = lines(i).Trim
            If s.StartsWith("[") And s.EndsWith("]") Then
                If iStart >= 0 Then iEnd = i : Return iStart
                If String.Equals(s.Substring(1, s.Length - 2).Trim, strSection, StringComparison.OrdinalIgnoreCase) Then iStart = i
            End If
        Next
        iEnd = lines.Count
        Return iStart
    End Function

    ' Index of the key's line inside the section, or -1.
    Private Function FindKey(ByVal lines As List(Of String), ByVal iStart As Integer, ByVal iEnd As Integer, ByVal strKey As String) As Integer
        For i As Integer = iStart + 1 To iEnd - 1
            Dim p As Integer = lines(i).IndexOf("="c)
            If p > 0 AndAlso Not lines(i).TrimStart.StartsWith(";") AndAlso _
               String.Equals(lines(i).Substring(0, p).Trim, strKey, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' The key's value with blanks and one pair of surrounding quotes taken off; Nothing when absent.
    Private Function ReadValue(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpFileName As String) As String
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim iEnd As Integer
        Dim iStart As Integer = FindSection(lines, lpSectionName, iEnd)
        If iStart < 0 Then Return Nothing
        Dim k As Integer = FindKey(lines, iStart, iEnd, lpKeyName)
        If k < 0 Then Return Nothing
        Dim v As String = lines(k).Substring(lines(k).IndexOf("="c) + 1).Trim
        If v.Length >= 2 AndAlso (v(0) = """"c Or v(0) = "'"c) AndAlso v(v.Length - 1) = v(0) Then v = v.Substring(1, v.Length - 2)
        Return v
    End Function

    ''' <summary>The leading whole number of the value (0 when it has none), or nDefault when the key is missing.</summary>
    Function GetPrivateProfileIntU(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Dim v As String = ReadValue(lpSectionName, lpKeyName, lpFileName)
        If v Is Nothing Then Return nDefault
        Dim n As Long, i As Integer, bNeg As Boolean = v.StartsWith("-")
        If bNeg Then i = 1
        Do While i < v.Length AndAlso Char.IsDigit(v(i))
            n = (n * 10 + AscW(v(i)) - 48) And &HFFFFFFFFL
            i += 1
        Loop
        Return CInt(If(bNeg, -n, If(n > Integer.MaxValue, n - &H100000000L, n)))
    End Function

    ''' <summary>Copies the value (or lpDefault) into lpReturnedString, cut to nSize - 1 characters; returns its length.</summary>
    Function GetPrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim v As String = If(ReadValue(lpSectionName, lpKeyName, lpFileName), If(lpDefault, ""))
        If v.Length > nSize - 1 Then v = v.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = v & Mid(lpReturnedString, v.Length + 1)
        Return v.Length
    End Function

    ''' <summary>Sets the key (adding section and key as needed); a Nothing key removes the section, a Nothing value the key.</summary>
    Function WritePrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim iEnd As Integer
        Dim iStart As Integer = FindSection(lines, lpSectionName, iEnd)
        If lpKeyName Is Nothing Then
            If iStart >= 0 Then lines.RemoveRange(iStart, iEnd - iStart)
        Else
            If iStart < 0 Then
                If lpString Is Nothing Then Return 1
                lines.Add("[" & lpSectionName & "]")
                iStart = lines.Count - 1 : iEnd = lines.Count
            End If
            Dim k As Integer = FindKey(lines, iStart, iEnd, lpKeyName)
            If lpString Is Nothing Then
                If k >= 0 Then lines.RemoveAt(k)
            ElseIf k >= 0 Then
                lines(k) = lpKeyName & "=" & lpString
            Else
                Do While iEnd - 1 > iStart AndAlso lines(iEnd - 1).Trim = ""
                    iEnd -= 1
                Loop
                lines.Insert(iEnd, lpKeyName & "=" & lpString)
            End If
        End If
        File.WriteAllLines(lpFileName, lines)
        Return 1
    End Function

    ''' <summary>The same as WritePrivateProfileString; the value ends at its first null character.</summary>
    Function WritePrivateProfileStringU(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        If lpString IsNot Nothing AndAlso lpString.Contains(vbNullChar) Then lpString = lpString.Substring(0, lpString.IndexOf(vbNullChar))
        Return WritePrivateProfileString(lpSectionName, lpKeyName, lpString, lpFileName)
    End Function

    ''' <summary>Replaces the section's keys with the null-separated "key=value" pairs of lpString (none when Nothing).</summary>
    Function WritePrivateProfileSectionU(ByVal lpSectionName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim iEnd As Integer
        Dim iStart As Integer = FindSection(lines, lpSectionName, iEnd)
        If iStart >= 0 Then lines.RemoveRange(iStart, iEnd - iStart) Else iStart = lines.Count
        Dim pairs As New List(Of String) From {"[" & lpSectionName & "]"}
        If lpString IsNot Nothing Then pairs.AddRange(lpString.Split(New Char() {vbNullChar}, StringSplitOptions.RemoveEmptyEntries))
        lines.InsertRange(iStart, pairs)
        File.WriteAllLines(lpFileName, lines)
        Return 1
    End Function
End Module
