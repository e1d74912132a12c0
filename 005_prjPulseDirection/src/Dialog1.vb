''' <summary>
''' Lets a user accept or dismiss: OK and Cancel each set the matching DialogResult and then close,
''' so a ShowDialog caller receives that choice; Cancel takes focus on load.
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Cancel_Button.Focus()
    End Sub
End Class
