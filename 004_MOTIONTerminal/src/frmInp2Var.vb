''' <summary>
''' Dialog that reads an input into a user variable ("COUNT = I1"), with an optional new label
''' line before it.
''' </summary>
Public Class frmInp2Var
    ''' <summary>Bit 0: the new line label is valid or blank; bit 1: the variable. Set needs 3.</summary>
    Private iValid As Integer
    ''' <summary>
    ''' Holds the name and comment for the optional Lb line. The name is stored only while the label
    ''' text passes its check, and btnSet_Click reads it only when txtLabel is not blank.
    ''' </summary>
    Private PgmUV As New USER_VAR

    Private Sub frmInp2Var_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        ' A label line and its comment can be given only while programming in window type 1.
        ' Window type 2 also turns off the command's comment.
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
        ' Bit 0 starts set because a blank label is valid. Bit 1 comes from the direct call below,
        ' so a variable box that is empty or invalid after filling keeps Set refused.
        iValid = 1
        FillUserVars(cboVariable)
        cboVariable_TextChanged(cboVariable, EventArgs.Empty)
        ' Preselecting the first input means cboInput.Text already holds an input when Set is
        ' pressed.
        cboInput.SelectedIndex = 0
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' Or evaluates both sides, so wFindLabel runs even for text not of label form. Any
            ' table above 0 means the name already exists. And 2 clears bit 0 only, e.g. 3 becomes
            ' 2.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And 2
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

    Private Sub cboVariable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariable.TextChanged
        ' The value goes into a user variable: any name but a program label or a keyword.
        With cboVariable
            If bTestLabel(.Text.ToUpper) AndAlso wFindLabel(.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table < 3 Then
                iValid = iValid Or 2
                .ForeColor = Color.Black
            Else
                ' And 1 clears bit 1 only, e.g. 3 becomes 1.
                iValid = iValid And 1
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 3 Then
            ' The Lb line goes first so the label marks the input line that follows, e.g. "COUNT =
            ' I1".
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            MakeLoad_Cmd(cboVariable.Text.ToUpper + " = " + cboInput.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Input to Variable", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
