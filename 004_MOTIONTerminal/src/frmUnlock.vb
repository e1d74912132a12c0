''' <summary>
''' Warning dialog about power loss during a firmware update that returns the user's OK or Cancel
''' choice through DialogResult, then disposes itself.
''' </summary>
Public Class frmUnlock
    Private Sub frmUnlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUnlock.Text = "CAUTION: Do not cycle power while firmware is updating." & vbCrLf & _
                         "Failure to complete firmware upgrade can result in a non-functioning unit."
        Show()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' DialogResult is set before Dispose so a ShowDialog caller gets OK as its return value.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel comes back the same way, letting the caller tell the two choices apart.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Dispose()
    End Sub
End Class
