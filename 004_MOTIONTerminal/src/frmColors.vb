''' <summary>
''' Colour choice of the drive settings window (T11): the back and fore colours of the option rows,
''' by name. OK hands them to frmDriveSettings (BColor, FColor) and sets its bAccept.
''' </summary>
Public Class frmColors
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' DropDownList lets the user pick only the listed colour names, and a SelectedItem value that
    ''' is not in the list leaves the box unselected.
    ''' </summary>
    Friend WithEvents cboBack As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(90, 12), .Width = 150}
    Friend WithEvents cboFore As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(90, 42), .Width = 150}
    ''' <summary>
    ''' The sample label is where OK reads the colours from, so it always holds the pair the user
    ''' last picked.
    ''' </summary>
    Friend lblSample As New Label With {.Text = "Sample", .TextAlign = ContentAlignment.MiddleCenter, .BorderStyle = BorderStyle.FixedSingle, .Location = New Point(12, 74), .Size = New Size(228, 24)}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(84, 108)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(165, 108), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Drive Settings Colors"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(252, 142)
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange({New Label With {.Text = "Back Color", .Location = New Point(12, 15), .AutoSize = True}, cboBack,
                           New Label With {.Text = "Fore Color", .Location = New Point(12, 45), .AutoSize = True}, cboFore, lblSample, btnOK, btnCancel})
    End Sub

    Private Sub frmColors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' System colours are skipped, so every listed name is one that Color.FromName turns back
        ' into the same colour.
        For Each c As KnownColor In [Enum].GetValues(GetType(KnownColor))
            If Not Color.FromKnownColor(c).IsSystemColor Then
                cboBack.Items.Add(c.ToString)
                cboFore.Items.Add(c.ToString)
            End If
        Next
        ' Setting SelectedItem fires cbo_SelectedIndexChanged, which paints the sample. A colour
        ' whose Name is not in the list (one built from ARGB values, for instance) leaves its box
        ' unselected, and the sample keeps its own colour.
        cboBack.SelectedItem = frmDriveSettings.BColor.Name
        cboFore.SelectedItem = frmDriveSettings.FColor.Name
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBack.SelectedIndexChanged, cboFore.SelectedIndexChanged
        ' Each box is checked on its own, so the sample shows one chosen colour even while the
        ' other box is still unselected.
        If cboBack.SelectedIndex >= 0 Then lblSample.BackColor = Color.FromName(cboBack.SelectedItem)
        If cboFore.SelectedIndex >= 0 Then lblSample.ForeColor = Color.FromName(cboFore.SelectedItem)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        frmDriveSettings.BColor = lblSample.BackColor
        frmDriveSettings.FColor = lblSample.ForeColor
        frmDriveSettings.bAccept = True
        ' On a modal dialog, setting DialogResult closes the form. Cancel skips this handler and
        ' leaves frmDriveSettings unchanged.
        DialogResult = DialogResult.OK
    End Sub
End Class
