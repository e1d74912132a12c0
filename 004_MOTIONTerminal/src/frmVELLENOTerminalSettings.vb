''' <summary>
''' General preferences: the full path in editor captions, and hiding the tool bar, the green
''' panel and the status bar. OK stores them and sets bGeneralChanged; Cancel leaves them.
''' </summary>
Public Class frmVELLENOTerminalSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbFullName As New CheckBox With {.Text = "Show full path in editor captions", .Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents ckbHideToolBar As New CheckBox With {.Text = "Hide tool bar", .Location = New Point(12, 40), .AutoSize = True}
    Friend WithEvents ckbHideGreenPnl As New CheckBox With {.Text = "Hide green panel", .Location = New Point(12, 68), .AutoSize = True}
    Friend WithEvents ckbHideStatusBar As New CheckBox With {.Text = "Hide status bar", .Location = New Point(12, 96), .AutoSize = True}
    ''' <summary>
    ''' The button's DialogResult closes the dialog after btnOK_Click has stored the boxes; Cancel
    ''' closes it without touching any of the shared settings.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(112, 132), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(196, 132), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "General Settings"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(284, 168)
        ' Enter runs the OK button's click and Escape acts as Cancel, so keyboard closing follows
        ' the same paths as the buttons.
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange(New Control() {ckbFullName, ckbHideToolBar, ckbHideGreenPnl, ckbHideStatusBar, btnOK, btnCancel})
    End Sub

    Private Sub frmVELLENOTerminalSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any nonzero value checks the box, not only the -1 that OK stores.
        ckbFullName.Checked = (iSEMTerm_Full_Name <> 0)
        ckbHideToolBar.Checked = bHideToolBar
        ckbHideGreenPnl.Checked = bHideGreenPnl
        ckbHideStatusBar.Checked = bHideStatusBar
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Checked is stored as -1 and unchecked as 0, which the Load test above reads back as
        ' checked and unchecked.
        iSEMTerm_Full_Name = If(ckbFullName.Checked, -1, 0)
        bHideToolBar = ckbHideToolBar.Checked
        bHideGreenPnl = ckbHideGreenPnl.Checked
        bHideStatusBar = ckbHideStatusBar.Checked
        ' This is set on every OK, even when no box was changed.
        bGeneralChanged = True
    End Sub
End Class
