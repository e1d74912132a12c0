''' <summary>
''' ReMap drive (T19): remaps an LMD drive's integrated encoder through the active terminal, in the
''' terminal's ReMap input mode. It checks the part number (LMDC or LMDA), keeps the settings the
''' remap changes, sets 256 microsteps, encoder off and a high fault tolerance, runs the remap (FT=16,
''' one revolution each way), checks the phase counts the drive leaves in R1 and puts the settings back.
''' </summary>
Public Class frmReMapDrive
    Inherits System.Windows.Forms.Form
    Friend lblInfo As New Label With {.Location = New Point(12, 12), .Size = New Size(300, 80),
        .Text = "This utility will remap LMD products with encoder (LMDCxx)." & vbCrLf & vbCrLf &
                "REMAPPING WITH A LOAD ON THE SHAFT MAY RESULT IN UNPREDICTABLE OPERATION!"}
    Friend WithEvents btnRemap As New Button With {.Text = "Remap", .Location = New Point(156, 100)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(237, 100), .DialogResult = DialogResult.Cancel}
    ' The settings kept before the remap and put back after it (the remap changes them).
    Private ReadOnly strKept() As String = {"rc", "a", "d", "vi", "vm", "as", "de", "ms", "ee"}

    Public Sub New()
        Text = "Encoder Remap Utility"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(324, 134)
        CancelButton = btnCancel
        Controls.AddRange({lblInfo, btnRemap, btnCancel})
    End Sub

    ''' <summary>Sends a command and returns the reply line after its echo ("" for none).</summary>
    Private Function strDrive(ByVal strCmd As String) As String
        Dim i, l As Integer
        With NT(iActiveCom).CTLt
            .strReMap_Response = ""
            .Send_To_Comm(strCmd & vbCr, True)
            i = InStr(1, .strReMap_Response, vbCrLf, CompareMethod.Binary)
            l = InStr(i + 2, .strReMap_Response, vbCrLf, CompareMethod.Binary)
            If i = 0 Or l = 0 Then Return ""
            Return Mid(.strReMap_Response, i + 2, l - (i + 2))
        End With
    End Function

    Private Sub btnRemap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemap.Click
        Dim strValues(strKept.Length - 1) As String
        Dim strR1 As String
        Dim iP, iM As Integer
        Dim bFail As Boolean = True

        If Not ANSI_Win(iActiveCom).Connected Then
            MDMsgBox("Drive not Connected", MsgBoxStyle.Information, Text, False, "")
            Exit Sub
        End If
        UseWaitCursor = True
        NT(iActiveCom).CTLt.iInputMode = enumAnsiInputModes.ReMap
        Try
            strR1 = strDrive("pr pn")
            If InStr(strR1, "LMDC") < 1 And InStr(strR1, "LMDA") < 1 Then
                MDMsgBox("Your product is incompatible with the Encoder Remap Utility.", MsgBoxStyle.Critical, Text, False, "")
                Exit Sub
            End If
            For i As Integer = 0 To strKept.Length - 1
                strValues(i) = strDrive("pr " & strKept(i))
            Next
            If MDMsgBox("MOTION WILL NOW OCCUR!" & vbCrLf & "One rev. CW and one rev CCW.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, Text, False, "") <> MsgBoxResult.Ok Then
                strDrive("ft=0")
                MDMsgBox("Remap canceled.", MsgBoxStyle.Information, Text, False, "")
                Exit Sub
            End If
            strDrive("ms=256")
            strDrive("ee=0")
            strDrive("ft=51200")
            strDrive("ft=16")
            NT(iActiveCom).CTLt.Delay_MSec(8000)     ' the drive turns one revolution each way
            ' The reply is like "P: 13 M: 14 A: 0"; both counts must be 7, 11, 13, 14 or 15.
            strR1 = strDrive("pr r1")
            If InStr(strR1, "M: ") > InStr(strR1, "P: ") + 4 And InStr(strR1, "P: ") > 0 Then
                iP = CInt(Val(Mid(strR1, InStr(strR1, "P: ") + 3)))
                iM = CInt(Val(Mid(strR1, InStr(strR1, "M: ") + 3)))
                bFail = Not ({7, 11, 13, 14, 15}.Contains(iP) And {7, 11, 13, 14, 15}.Contains(iM))
            End If
            strDrive("ft=0")
            For i As Integer = 0 To strKept.Length - 1
                If strValues(i) <> "" Then strDrive(strKept(i) & "=" & strValues(i))
            Next
        Finally
            NT(iActiveCom).CTLt.iInputMode = enumAnsiInputModes.Terminal
            UseWaitCursor = False
        End Try
        If bFail Then
            MDMsgBox("Failed to remap!" & vbCrLf & "Consult factory.", MsgBoxStyle.Critical, Text, False, "")
        Else
            MDMsgBox("Successfully remapped!", MsgBoxStyle.Information, Text, False, "")
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
