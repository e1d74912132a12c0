''' <summary>
''' Support routine that splits an assumed path-and-file string at its last backslash into folder
''' and file parts, using the current directory when the string is empty.
''' </summary>
Module Module4
    'Collection of widely used support routines.

    Public Function BrowseForScriptFile(ByRef AssumedDefaultPathAndFile As String, _
                                        ByRef OpenOrSave As String, _
                                        ByRef ScpOrRtf As String) As String
        Try
            Dim dummy As String = AssumedDefaultPathAndFile
            If dummy = "" Then dummy = CurDir() & "\"
            Dim IndexOfLastBackSlash As Object = InStrRev(dummy, "\")
            ' For "C:\a\b.scp" the index is 5, giving "C:\a\" and "b.scp".
            Dim defaultPath As String = Left(dummy, IndexOfLastBackSlash)
            Dim defaultFile As String = Mid(dummy, IndexOfLastBackSlash + 1)
        Catch my_e As Exception
            Return ""
        End Try
        Return ""
    End Function
End Module
