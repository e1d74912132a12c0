''' <summary>
''' The encoder remap utility, written to serve both programs that offer it, over any link that
''' answers a query: 005's Encoder Remap Utility calls it over its serial port (this file is linked
''' into 005); 002's mnuLMDremap_Click (frmMain.17.vb) still runs its own copy over its TCP link.
''' It remaps an encoder drive (LMDCxx) to the 4 micro-position space, in the order of 002's
''' mnuLMDremap_Click: the start values are read, the remap runs in factory mode 16 for about eight
''' seconds, PR R1 tells its result, and the values read are sent back.
''' </summary>
Module EncoderRemap
    ''' <summary>Sends one command line, waits iWait ms and returns the drive's reply without its echo.</summary>
    Public Delegate Function RemapQuery(ByVal strCmd As String, ByVal iWait As Integer) As String

    ''' <summary>Runs the remap with its prompts and reports; True when the drive remapped.</summary>
    Public Function RemapEncoder(ByVal Query As RemapQuery) As Boolean
        If MsgBox("This utility will remap LMD CyriRio products with" & vbNewLine & _
                  "encoder (LMDCxx)." & vbNewLine & vbNewLine & _
                  "REMAPPING WITH A LOAD ON THE SHAFT MAY RESULT " & vbNewLine & _
                  "IN UNPREDICTABLE OPERATION!" & vbNewLine & vbNewLine & _
                  "                                                      CONTINUE?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Encoder Remap Utility") = MsgBoxResult.Cancel Then
            MsgBox("Aborting remap utility.", MsgBoxStyle.Critical, "Encoder Remap Utility")
            Return False
        End If
        Try
            Dim strPN As String = Query("PR PN", 1000)
            If InStr(strPN, "LMDC") < 1 And InStr(strPN, "LMDA") < 1 Then
                MsgBox("Your CyriRio product is incompatible with the Encoder Remap Utility.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
                Return False
            End If
            ' Each start value is sent back as read once the remap has run; MS is read but stays 256.
            Dim strAS As String = Query("PR AS", 500)
            Dim strRC As String = Query("PR RC", 500)
            Dim strDE As String = Query("PR DE", 500)
            Dim strA As String = Query("PR A", 500)
            Dim strD As String = Query("PR D", 500)
            Dim strVI As String = Query("PR VI", 500)
            Dim strVM As String = Query("PR VM", 500)
            Query("PR MS", 500)
            Dim strEE As String = Query("PR EE", 500)
            If MsgBox("MOTION WILL NOW  OCCUR!" & vbNewLine & "One rev. CW and one rev CCW.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, "Encoder Remap Utility") <> MsgBoxResult.Ok Then
                Query("FT= 0", 500)
                MsgBox("Remap canceled.", MsgBoxStyle.Information, "Abort")
                Return False
            End If
            ' 256 microsteps, encoder off, fault tolerance up, then the remap itself (FT=16).
            Query("MS=256", 500)
            Query("EE= 0", 500)
            Query("ft=51200", 500)
            Query("FT=16", 8000)
            Dim strR1 As String = Query("PR R1", 500)
            Query("FT= 0", 500)
            For Each strSet As String In {"RC=" & strRC, "A=" & strA, "D=" & strD, "VI=" & strVI, "VM=" & strVM, "AS=" & strAS, "DE=" & strDE, "EE=" & strEE}
                Query(strSet, 500)
            Next
            If strDE = "3" Or strDE = "1" Then
                ' Toggling the encoder makes it read the position again.
                Query("DE=0", 500)
                Query("DE=1", 500)
            End If
            RemapEncoder = RemapCountsValid(strR1)
            If RemapEncoder Then
                MsgBox("Successfully remapped!", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
            Else
                MsgBox("Failed to remap!" & vbNewLine & "Consult factory.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
            End If
        Catch ex As Exception
            MsgBox("Error in communications or remap execution of LMD CyriRio unit.", MsgBoxStyle.Critical, "Error: Master Try")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The PR R1 reply after the remap, e.g. "P: 13 M: 14 A: 0": the counts after P: and M: must each
    ''' be 7, 11, 13, 14 or 15.
    ''' </summary>
    Public Function RemapCountsValid(ByVal strR1 As String) As Boolean
        Dim iP As Integer = InStr(strR1, "P: ")
        Dim iM As Integer = InStr(strR1, "M: ")
        Dim iValid() As Integer = {7, 11, 13, 14, 15}
        If iM <= iP + 4 Or InStr(strR1, "A:") = 0 Then Return False
        Return iValid.Contains(CInt(Val(Mid(strR1, iP + 3)))) And iValid.Contains(CInt(Val(Mid(strR1, iM + 3))))
    End Function
End Module
