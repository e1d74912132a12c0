''' <summary>
''' Dialog that declares a user variable with its start value ("Va C1 = 0"), with an optional
''' new label line before it.
''' </summary>
Public Class frmLocalUserVar
    ''' <summary>Bit 0: the new line label is valid or blank; bit 1: the name; bit 2: the value. Set needs 7.</summary>
    Private iValid As Integer
    ''' <summary>
    ''' Keeps the name and comment for the optional Lb line between the label handlers and
    ''' btnSet_Click. The name is stored only while the label passes its check.
    ''' </summary>
    Private PgmUV As New USER_VAR

    Private Sub frmLocalUserVar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        ' Only programming in window type 1 allows a label line. Window type 2 also disables the
        ' comment boxes.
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
        ' Bit 0 is set for the blank label, and the two calls set bits 1 and 2 from the boxes'
        ' current text. Empty boxes leave iValid at 1, so Set is refused until a new name and a
        ' number are entered.
        iValid = 1
        txtName_TextChanged(txtName, EventArgs.Empty)
        txtValue_TextChanged(txtValue, EventArgs.Empty)
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                ' And 6 clears bit 0 and keeps the name and value bits, e.g. 7 becomes 6.
                iValid = iValid And 6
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

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        ' A new variable takes a name of the label form that nothing in the program has yet.
        With txtName
            ' AndAlso skips the lookups for an empty box. Only table 0, a name not found, is
            ' accepted, and the second argument to wFindLabel is False in window type 2.
            If .Text.Length > 0 AndAlso bTestLabel(.Text.ToUpper) AndAlso wFindLabel(.Text.ToUpper, AssistantTypes.WinTyp <> 2, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table = 0 Then
                iValid = iValid Or 2
                .ForeColor = Color.Blue
            Else
                ' And 5 clears bit 1 only, e.g. 7 becomes 5.
                iValid = iValid And 5
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        With txtValue
            ' IsNumeric accepts text such as "0" or "-2.5" and rejects an empty box. The text is
            ' sent as typed.
            If IsNumeric(.Text) Then
                iValid = iValid Or 4
                .ForeColor = Color.Black
            Else
                ' And 3 clears bit 2 only, e.g. 7 becomes 3.
                iValid = iValid And 3
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 7 Then
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            ' The variable joins the program's LocalUV user variables, which the other dialogs list;
            ' one sent to the terminal stays the controller's.
            If AssistantTypes.WinTyp <> 2 Then
                ' The count is raised first and then used as the new upper bound. With two
                ' variables stored, the array grows from 0..2 to 0..3 and the new one lands at
                ' index 3.
                With CTLe(iActiveDoc)
                    .iLocalUV_Ct += 1
                    ReDim Preserve .LocalUV(.iLocalUV_Ct)
                    .LocalUV(.iLocalUV_Ct) = New USER_VAR With {.UV_Name = txtName.Text.ToUpper, .UV_Value = txtValue.Text, .UV_Comment = txtComment.Text}
                End With
            End If
            ' The Va line is sent in every window type, after any Lb line so that the label marks
            ' it.
            MakeLoad_Cmd("Va " + txtName.Text.ToUpper + " = " + txtValue.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Declare Variable", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
