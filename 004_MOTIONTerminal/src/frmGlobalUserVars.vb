''' <summary>
''' Dialog that declares a global user variable with its start value ("Va V1 = 100"), before
''' the programs.
''' </summary>
Public Class frmGlobalUserVars
    ''' <summary>Bit 0 is always set; bit 1: the name; bit 2: the value. Set needs 7.</summary>
    Private iValid As Integer

    Private Sub frmGlobalUserVars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        If AssistantTypes.WinTyp = 2 Then txtComment.Enabled = False
        iValid = 1
        txtName_TextChanged(txtName, EventArgs.Empty)
        txtValue_TextChanged(txtValue, EventArgs.Empty)
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        ' A new variable takes a name of the label form that nothing in the program has yet.
        With txtName
            If .Text.Length > 0 AndAlso bTestLabel(.Text.ToUpper) AndAlso wFindLabel(.Text.ToUpper, AssistantTypes.WinTyp <> 2, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table = 0 Then
                iValid = iValid Or 2
                .ForeColor = Color.Blue
            Else
                iValid = iValid And 5
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        With txtValue
            If IsNumeric(.Text) Then
                iValid = iValid Or 4
                .ForeColor = Color.Black
            Else
                iValid = iValid And 3
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 7 Then
            ' The variable joins the program's GlobalUV user variables, which the other dialogs list;
            ' one sent to the terminal stays the controller's.
            If AssistantTypes.WinTyp <> 2 Then
                With CTLe(iActiveDoc)
                    .iGlobalUV_Ct += 1
                    ReDim Preserve .GlobalUV(.iGlobalUV_Ct)
                    .GlobalUV(.iGlobalUV_Ct) = New USER_VAR With {.UV_Name = txtName.Text.ToUpper, .UV_Value = txtValue.Text, .UV_Comment = txtComment.Text}
                End With
            End If
            MakeLoad_Cmd("Va " + txtName.Text.ToUpper + " = " + txtValue.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "User Variables", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
