''' <summary>
''' Dialog that sets the type and active level of one input ("IS = 2, 1, 0"), with an optional new
''' label line before it. The types are the device's input types; a type other than the
''' first, general-purpose one may belong to one input only.
''' </summary>
Public Class frmConfigInput
    ''' <summary>Bit 0: the new line label is valid or blank; bit 1: the settings. Set needs 3.</summary>
    Private iValid As Integer
    Private PgmUV As New USER_VAR
    ''' <summary>The module's settings of the inputs, which Set keeps.</summary>
    Private Ports() As IO_PORT = {GlobalI1, GlobalI2, GlobalI3, GlobalI4}

    Private Sub frmConfigInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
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
        iValid = 3
        FillIOTypes(cboType, IOTYPES.USER_IN, IOTYPES.USER_OUT - 1)
        cboLine.SelectedIndex = 0
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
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


    Private Sub cboLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLine.SelectedIndexChanged
        With Ports(cboLine.SelectedIndex)
            cboType.SelectedItem = CTLe(iActiveDoc).TYPs(.IO_Type)
            cboActive.SelectedIndex = .IO_Active
        End With
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        Dim iType As Integer = iIOType(cboType.Text)
        With cboType
            ' As in the global I/O settings, a type other than the first is refused when another
            ' input has it already.
            If iType > IOTYPES.USER_IN And Ports.Where(Function(p, i) i <> cboLine.SelectedIndex And p.IO_Type = iType).Any() Then
                iValid = iValid And 1
                .ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            With Ports(cboLine.SelectedIndex)
                .IO_Type = iIOType(cboType.Text)
                .IO_Active = cboActive.SelectedIndex
                .IO_Comment = txtComment.Text
                MakeLoad_Cmd("IS = " & cboLine.Text & ", " & .IO_Type.ToString & ", " & .IO_Active.ToString, .IO_Comment, True, False)
            End With
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Config. Input", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
