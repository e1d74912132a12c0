''' <summary>
''' Dialog that prints one of the I/O module's variables ("PR FE").
''' </summary>
Public Class frmMAMPrint
    ''' <summary>
    ''' Centres the dialog over the main window, disables the comment in window type 2 and lists the
    ''' I/O module's variables from MAMs.
    ''' </summary>
    Private Sub frmMAMPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        If AssistantTypes.WinTyp = 2 Then txtComment.Enabled = False
        FillVars(cboVariable, MAMs)
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Any non-empty text is accepted, whether listed or typed, and it is uppercased, e.g. "fe"
        ' sends "Pr FE".
        If cboVariable.Text.Length > 0 Then
            MakeLoad_Cmd("Pr " & cboVariable.Text.ToUpper, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Print", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
