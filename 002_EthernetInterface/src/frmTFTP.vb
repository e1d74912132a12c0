''' <summary>
''' TFTP server window (View > TFTP Server) and the progress window of the Ethernet firmware
''' upgrade: only the members that frmMain uses, the server itself comes with the upgrade jobs.
''' </summary>
Public Class frmTFTP
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMessage As New TextBox With {.Location = New Point(8, 8), .Size = New Size(380, 150), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .ReadOnly = True}
    Friend WithEvents lblWarning As New Label With {.Location = New Point(8, 166), .AutoSize = True, .ForeColor = Color.Red}
    Friend WithEvents cmdBrowse As New Button With {.Location = New Point(8, 190), .Text = "Browse"}
    Friend WithEvents cmdHelp As New Button With {.Location = New Point(90, 190), .Text = "Help"}
    Friend WithEvents cmdClose As New Button With {.Location = New Point(313, 190), .Text = "Close"}
    Friend WithEvents sslblConnInfo As New ToolStripStatusLabel
    Friend WithEvents sspbFlood As New ToolStripProgressBar
    Friend WithEvents ofdBrowse As New OpenFileDialog With {.Filter = "S-record files (*.s19;*.s28;*.srec)|*.s19;*.s28;*.srec|All files (*.*)|*.*"}

    Public Sub New()
        Me.Text = "TFTP Server"
        Me.ClientSize = New Size(396, 246)
        Dim ssStatus As New StatusStrip
        ssStatus.Items.AddRange(New ToolStripItem() {sspbFlood, sslblConnInfo})
        Me.Controls.AddRange(New Control() {txtMessage, lblWarning, cmdBrowse, cmdHelp, cmdClose, ssStatus})
    End Sub

    ''' <summary>Picks the upgrade file that the server hands to the unit.</summary>
    Public Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ofdBrowse.InitialDirectory = CurDir()
        If ofdBrowse.ShowDialog() = DialogResult.OK Then
            strTftpd_path = ofdBrowse.FileName
            strTftpd_file = System.IO.Path.GetFileName(ofdBrowse.FileName)
            txtMessage.Text = "File: " & strTftpd_path & vbCrLf
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
