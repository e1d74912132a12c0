''' <summary>
''' Fills the software-name label with the application's assembly title on load.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSoftwareName.Text = My.Application.Info.Title
    End Sub
End Class
