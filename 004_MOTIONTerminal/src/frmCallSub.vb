''' <summary>
''' Dialog that builds a subroutine call ("Cl label") to a label of the program, with an
''' optional new label line before it.
''' </summary>
Public Class frmCallSub
    ''' <summary>Bit 0: the new line label is valid or blank; bit 1: the branch label. Set needs 3.</summary>
    Private iValid As Integer
    Private PgmUV As New USER_VAR

    Private Sub frmCallSub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        FillLabel(cboDestinationLbl)
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' A call needs a subroutine: only a label typed or picked below sets bit 1.
        iValid = 1
        cboDestinationLbl_TextChanged(cboDestinationLbl, EventArgs.Empty)
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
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

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        With cboDestinationLbl
            Dim sTmp As String = .Text.ToUpper()
            ' A label not yet in the program (table 0) or one of its labels (table 3) is a
            ' destination; the new line label itself is not.
            If bTestLabel(sTmp) And sTmp <> txtLabel.Text Then
                Select Case wFindLabel(sTmp, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table
                    Case 0
                        iValid = iValid Or 2
                        .ForeColor = Color.Blue
                    Case 3
                        iValid = iValid Or 2
                        .ForeColor = Color.Black
                    Case Else
                        iValid = iValid And 1
                        .ForeColor = Color.Red
                End Select
            Else
                iValid = iValid And 1
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            MakeLoad_Cmd("Cl " + cboDestinationLbl.Text.ToUpper, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Call Subroutine", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
