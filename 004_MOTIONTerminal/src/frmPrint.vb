''' <summary>
''' Dialog that builds a print line: a text, a variable or both ("PR "Speed ", V1"), with an
''' optional new label line before it.
''' </summary>
Public Class frmPrint
    ''' <summary>Bit 0: the new line label is valid or blank.</summary>
    Private iValid As Integer
    ''' <summary>
    ''' Name and comment for the optional Lb line, stored by the label handlers and read by
    ''' btnSet_Click.
    ''' </summary>
    Private PgmUV As New USER_VAR

    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        ' Only programming in window type 1 allows a label line.
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = 2 Then
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Only bit 0 is used here; the text and the variable are checked at Set instead.
        iValid = 1
        ' The program's user variables, then the device's variables that can be read.
        FillUserVars(cboVariable)
        ' A throwaway combo box takes FillVars' items, which are appended after the user
        ' variables. Window type 2 uses the terminal's device and the others use the document's
        ' device.
        Dim cboDevice As New ComboBox
        FillVars(cboDevice, If(AssistantTypes.WinTyp = 2, ANSI_Win(iActiveCom).Device, Doc_Win(iActiveDoc).Device))
        cboVariable.Items.AddRange(cboDevice.Items.Cast(Of Object).ToArray())
        ' No entry is selected, so the variable stays optional.
        cboVariable.SelectedIndex = -1
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                ' &HFE clears bit 0, e.g. 1 becomes 0, and Set is refused.
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
            Else
                PgmUV.UV_Name = txtLabel.Text
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
            End If
        Else
            iValid = iValid Or 1
        End If
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Set needs a valid or blank label and at least one of the text or the variable.
        If iValid = 1 And (txtText.Text.Length > 0 Or cboVariable.Text.Length > 0) Then
            Dim strItems As New List(Of String)
            ' The text is wrapped in quotes and placed before the variable, e.g. text Speed and
            ' variable v1 give Pr "Speed", V1.
            If txtText.Text.Length > 0 Then strItems.Add(Chr(34) & txtText.Text & Chr(34))
            If cboVariable.Text.Length > 0 Then strItems.Add(cboVariable.Text.ToUpper)
            ' The Lb line goes before the print line so that the label marks it.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            MakeLoad_Cmd("Pr " & String.Join(", ", strItems), txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Print", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
