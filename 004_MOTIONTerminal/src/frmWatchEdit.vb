Public Class frmWatchEdit

    Dim DR As DialogResult
    Dim bLdgng As Boolean = False

    Private Sub frmWatchEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Buttons close the form with Dispose, so the result is kept in DR and set here for the
        ' caller to read once the form is gone.
        Me.DialogResult = DR
    End Sub

    Private Sub frmWatchEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsNumeric(StartUpModule.wWatchEdit.Value) AndAlso CDbl(StartUpModule.wWatchEdit.Value) >= CDbl(nudVal.Minimum) AndAlso CDbl(StartUpModule.wWatchEdit.Value) <= CDbl(nudVal.Maximum) Then
            ' Numbers outside the Int32 range set in the designer would make this assignment throw,
            ' so they go to the text box instead.
            nudVal.Value = StartUpModule.wWatchEdit.Value
            nudVal.Visible = True
        Else
            ' Setting Text raises TextChanged, so the red or black colour is already applied on
            ' load.
            txtVal.Text = StartUpModule.wWatchEdit.Value
            txtVal.Visible = True
        End If
        txtVar.Text = StartUpModule.wWatchEdit.Name

        'ok, for some stupid-ass reason I can't control, even if I do the focus stuff here
        'it still absolutely does not select the text no matter what i do.
        'Therefore, the Edit Watch button is what makes the text selection.
        txtVal.Focus()
        Application.DoEvents()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If nudVal.Visible Then
            ' Saves the number in its plain form, so "007" is written back as "7".
            StartUpModule.wWatchEdit.Value = nudVal.Value.ToString
        Else : StartUpModule.wWatchEdit.Value = txtVal.Text
        End If
        StartUpModule.wWatchEdit.Name = txtVar.Text
        StartUpModule.wWatchEdit.EditWin = 1
        DR = System.Windows.Forms.DialogResult.OK
        Me.DialogResult = DR ' ends ShowDialog; disposed inside its modal loop Mono leaves the windows disabled
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DR = System.Windows.Forms.DialogResult.Cancel
        Me.DialogResult = DR
    End Sub

    Private Sub txtVal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVal.TextChanged
        With txtVal
            If IsNumeric(.Text) Then
                .ForeColor = Drawing.Color.Black
            Else : .ForeColor = Drawing.Color.Red
            End If
        End With
    End Sub

End Class
