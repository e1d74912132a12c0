' Collects a hold instruction from the user and turns it into load commands through MakeLoad_Cmd.
' The bitmask iValid starts at &HFF in Load, and only its bit 0 changes afterwards, as the label
' text is checked. Bit 0 of iChanged records whether a usable new label was typed, and PgmUV keeps
' that label's name and comment. btnSet reads both masks, sends an optional label command followed
' by the hold command, then disposes the form.
Imports RTBExVB.RTBEx

Public Class frmHold

    Dim iValid As Integer
    Dim iChanged As Integer
    Dim PgmUV As New USER_VAR

    Private Sub frmHold_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Center form
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        ' Label and program-comment entry are enabled only for a servo device while programming is
        ' active for the current document; an IO device instead has its hold comment and program
        ' comment boxes disabled.
        If AssistantTypes.WinTyp = SERVO_WinDevice And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = IO_WinDevice Then
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' All bits set means valid; txtLabel_TextChanged later clears or restores bit 0.
        iValid = &HFF

    End Sub

    Private Sub txtLabel_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtLabel.GotFocus

        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub
    Private Sub txtLabel_LostFocus(sender As Object, e As System.EventArgs) Handles txtLabel.LostFocus

        txtLabel.Text = txtLabel.Text.ToUpper

    End Sub
    Private Sub txtLabel_TextChanged(sender As Object, e As EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then

            ' A label is rejected when bTestLabel refuses it or wFindLabel reports a table above
            ' zero for it; a rejection turns &HFF into &HFE, so btnSet will not proceed until the
            ' label is changed or emptied.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' PgmUV is filled only for an accepted label, so btnSet sends the most recently
                ' accepted name.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"

                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label counts as valid but clears iChanged bit 0, so no label command is
            ' sent.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If

    End Sub

    Private Sub txtPgmComment_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtPgmComment_TextChanged(sender As Object, e As EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub txtComment_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtComment.GotFocus

        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub rbtnHoldMvg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnHoldMvg.CheckedChanged

        If rbtnHoldMvg.Checked Then
            txtHoldTime.Hide()
            lblMSec.Hide()
        End If

    End Sub
    Private Sub rbtnHoldTime_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnHoldTime.CheckedChanged

        If rbtnHoldTime.Checked Then
            txtHoldTime.Show()
            lblMSec.Show()
        End If

    End Sub

    Private Sub txtHoldTime_TextChanged(sender As Object, e As EventArgs) Handles txtHoldTime.TextChanged

        With txtHoldTime
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With

    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click

        ' Set proceeds only when every bit of iValid is still set and any hold time is numeric;
        ' only bit 0, for the label, is ever cleared.
        If iValid = &HFF AndAlso (rbtnHoldMvg.Checked OrElse IsNumeric(txtHoldTime.Text)) Then

            ' Bit 0 of iChanged is set only while the current label text is accepted and
            ' non-empty, and only then is a label command issued, ahead of the hold command.
            If (iChanged And 1) = 1 Then
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            ' With rbtnHoldMvg checked the bare "H" is sent; otherwise the hold time text is
            ' appended, so 500 gives "H 500".
            If rbtnHoldMvg.Checked Then
                MakeLoad_Cmd("H", txtComment.Text, True, False)
            Else
                MakeLoad_Cmd("H " & txtHoldTime.Text, txtComment.Text, True, False)
            End If
        Else
            ' An invalid entry leaves the dialog open for correction instead of reaching Dispose.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...", False, "")
            Exit Sub
        End If

        Dispose()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Dispose()

    End Sub

End Class
