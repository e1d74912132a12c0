Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdClearText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearText.Click
        rtxtComWin.Text = ""
    End Sub
End Class
