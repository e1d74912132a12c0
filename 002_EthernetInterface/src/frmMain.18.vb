' Turns a command string into a byte buffer ending in a carriage return, and checks two offset
' text boxes before passing their values to SetPNIOaddyOffset. The two handlers differ only in
' which box they read, the selector they pass (0 or 1), and the LoadToolTip flags they use. A bad
' entry raises a range message. Inner exceptions are always shown, while outer ones are shown only
' when blnFACTORY is set.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 on success or 1 after showing the error. The buffer holds iLen+2 bytes. The first
    ''' three characters are always copied, later ones only up to index 13, and the carriage return
    ''' goes at index iLen. For example, "ABCDE" with iLen 5 gives A,B,C,D,E,CR,0.
    ''' </summary>
    Private Function ByteAssemb(strCode As String, iLen As Integer, ByRef ucByte() As Byte) As Integer
        Try
            ' This throws when ucByte is Nothing, and the empty Catch lets that fall through to
            ' the ReDim, which builds a new array anyway.
            Array.Clear(ucByte, ucByte.GetLowerBound(0), ucByte.Length)
        Catch
        End Try

        Try
            ReDim ucByte(iLen + 1)
            ' If strCode is shorter than a needed index, Mid yields an empty string and Asc
            ' throws, so the function returns 1.
            ucByte(0) = CByte(Asc(Mid(strCode, 1, 1)))
            ucByte(1) = CByte(Asc(Mid(strCode, 2, 1)))
            ucByte(2) = CByte(Asc(Mid(strCode, 3, 1)))
            If iLen >= 4 Then ucByte(3) = CByte(Asc(Mid(strCode, 4, 1)))
            If iLen >= 5 Then ucByte(4) = CByte(Asc(Mid(strCode, 5, 1)))
            If iLen >= 6 Then ucByte(5) = CByte(Asc(Mid(strCode, 6, 1)))
            If iLen >= 7 Then ucByte(6) = CByte(Asc(Mid(strCode, 7, 1)))
            If iLen >= 8 Then ucByte(7) = CByte(Asc(Mid(strCode, 8, 1)))
            If iLen >= 9 Then ucByte(8) = CByte(Asc(Mid(strCode, 9, 1)))
            If iLen >= 10 Then ucByte(9) = CByte(Asc(Mid(strCode, 10, 1)))
            If iLen >= 11 Then ucByte(10) = CByte(Asc(Mid(strCode, 11, 1)))
            If iLen >= 12 Then ucByte(11) = CByte(Asc(Mid(strCode, 12, 1)))
            If iLen >= 13 Then ucByte(12) = CByte(Asc(Mid(strCode, 13, 1)))
            If iLen >= 14 Then ucByte(13) = CByte(Asc(Mid(strCode, 14, 1)))
            ucByte(iLen) = &HD  ' terminator char
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "f(x) ByteAssemb")
            Return 1
        End Try

        Return 0
    End Function

    Private Sub txtPNaddyOffset_TextChanged(sender As Object, e As Object) Handles txtPNaddyOffset.TextChanged
        Dim bAllZero As Boolean = False
        Dim sval As UInt16 = 0

        ' This runs on every keystroke, so typing "300" sends 3, then 30, then 300. An empty box
        ' is ignored.
        If txtPNaddyOffset.Text <> "" Then
            Try
                ' "n" sends nothing and only loads the tool tip for this box.
                If txtPNaddyOffset.Text = "n" Then
                    sval = 0
                    LoadToolTip(True, False)
                ElseIf IsNumeric(txtPNaddyOffset.Text) = False Then
                    MsgBox("Must be a numeric value from 0 to 30,000", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Range error")
                Else
                    Try
                        ' Only the upper bound is tested after rounding, so 30000.4 is accepted.
                        ' CUShort rounds half to even, so "12.5" sends 12.
                        If (Val(txtPNaddyOffset.Text) >= 0 And Math.Round(Val(txtPNaddyOffset.Text)) <= 30000) Then
                            ' Selector 0 targets this box's offset, while the Ins box passes 1.
                            sval = CUShort(Val(txtPNaddyOffset.Text))
                            'call to set offset here
                            SetPNIOaddyOffset(sval, 0)
                        Else
                            MsgBox("Must be a numeric value from 0 to 30,000", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Range error")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString, MsgBoxStyle.Critical, "f(x) txtPNaddyOffset_TextChanged")
                    End Try
                End If
            Catch ex As Exception
                ' Exceptions reaching this outer Catch are silent unless blnFACTORY is set.
                If blnFACTORY = True Then
                    MsgBox(ex.ToString)
                End If
            End Try
        End If
    End Sub

    Private Sub txtPNaddyOffsetIns_TextChanged(sender As Object, e As Object) Handles txtPNaddyOffsetIns.TextChanged
        Dim bAllZero As Boolean = False
        Dim sval As UInt16 = 0

        If txtPNaddyOffsetIns.Text <> "" Then
            Try
                If txtPNaddyOffsetIns.Text = "n" Then
                    sval = 0
                    ' The flags are the reverse of the other handler's, so the tool tip is loaded
                    ' for this box.
                    LoadToolTip(False, True)
                ElseIf IsNumeric(txtPNaddyOffsetIns.Text) = False Then
                    MsgBox("Must be a numeric value from 0 to 30,000", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Range error")
                Else
                    ' Errors from the range test, the conversion or the send are shown in a
                    ' message.
                    Try
                        If (Val(txtPNaddyOffsetIns.Text) >= 0 And Math.Round(Val(txtPNaddyOffsetIns.Text)) <= 30000) Then
                            sval = CUShort(Val(txtPNaddyOffsetIns.Text))
                            'call to set offset here
                            SetPNIOaddyOffset(sval, 1)
                        Else
                            MsgBox("Must be a numeric value from 0 to 30,000", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Range error")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString, MsgBoxStyle.Critical, "f(x) txtPNaddyOffsetIns_TextChanged")
                    End Try
                End If
            Catch ex As Exception
                If blnFACTORY = True Then
                    MsgBox(ex.ToString)
                End If
            End Try
        End If
    End Sub

End Class
