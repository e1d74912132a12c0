Imports System.Net
Imports System.Text

''' <summary>
''' TFTP server window (View > TFTP Server) and the progress window of the Ethernet firmware
''' upgrade. While it is open the server answers a unit's read request (UDP port 69, TFTP_PORT)
''' with the chosen file (strTftpd_path), in 512-byte blocks sent from port 504 (TFTP_DATA_PORT),
''' each sent once the unit acknowledges the one before. It does not listen while it opens as the
''' progress window of an upgrade sent over the TCP connection.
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
    Friend WithEvents csTFTP As New ClientSocket
    Private ucFile() As Byte

    Public Sub New()
        Me.Text = "TFTP Server"
        Me.ClientSize = New Size(396, 246)
        Dim ssStatus As New StatusStrip
        ssStatus.Items.AddRange(New ToolStripItem() {sspbFlood, sslblConnInfo})
        Me.Controls.AddRange(New Control() {txtMessage, lblWarning, cmdBrowse, cmdHelp, cmdClose, ssStatus})
    End Sub

    Private Sub frmTFTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnUpgInProg Then Exit Sub
        csTFTP.SynchronizingObject = Me
        ' Until a unit is connected the server takes requests from any address.
        If netRemoteIP Is Nothing Then netRemoteIP = IPAddress.Any
        csTFTP.ListenUDP()
        txtMessage.Text = "TFTP server listening on port " & TFTP_PORT & "." & vbCrLf & If(strTftpd_path <> "", "File: " & strTftpd_path & vbCrLf, "")
    End Sub

    Private Sub frmTFTP_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not csTFTP.SynchronizingObject Is Nothing Then
            csTFTP.ThreadUDPstat(False)
            csTFTP.Disconnect(True)
        End If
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

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        MsgBox("Browse for the upgrade file whose name the unit holds, then reset the unit or cycle its power: " &
               "it reads the file from this server (UDP port " & TFTP_PORT & ").", MsgBoxStyle.Information, "TFTP Server")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>A read request starts the transfer, each acknowledgement sends the next block.</summary>
    Private Sub csTFTP_Receive(ByVal ucData() As Byte) Handles csTFTP.Receive
        Dim iBlock As Integer
        Try
            Select Case ucData(0) * 256 + ucData(1)
                Case TFTP_RRQ
                    strTFTPfileName = Split(Encoding.ASCII.GetString(ucData, 2, ucData.Length - 2), Chr(0))(0)
                    sslblConnInfo.Text = r_RemEPxfer.ToString
                    If strTftpd_path = "" OrElse StrComp(strTFTPfileName, strTftpd_file, CompareMethod.Text) <> 0 Then
                        csTFTP.Send_UDP(r_RemEPxfer, Encoding.ASCII.GetBytes(Chr(0) & Chr(TFTP_ERR) & Chr(0) & Chr(1) & "File not found." & Chr(0)))
                        txtMessage.Text = "Request for '" & strTFTPfileName & "': " & Split(STR_ERR_CODES, vbCrLf)(1) & vbCrLf
                        Restart()
                        Exit Sub
                    End If
                    ucFile = System.IO.File.ReadAllBytes(strTftpd_path)
                    SendBlock(1)
                Case TFTP_ACK
                    iBlock = ucData(2) * 256 + ucData(3)
                    If iBlock * 512 > ucFile.Length Then
                        sspbFlood.Value = 100
                        sspbFlood.ToolTipText = "100% Complete"
                        txtMessage.Text = "Transfer complete: " & strTFTPfileName & ", " & ucFile.Length & " bytes." & vbCrLf
                        Restart()
                    Else
                        SendBlock(iBlock + 1)
                    End If
                Case TFTP_ERR
                    txtMessage.Text = "Transfer stopped by the unit: " & Split(STR_ERR_CODES, vbCrLf)(Math.Min(ucData(3), 7)) & vbCrLf
                    Restart()
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub SendBlock(ByVal iBlock As Integer)
        Dim iLen As Integer = Math.Min(512, ucFile.Length - (iBlock - 1) * 512)
        Dim ucPacket(3 + iLen) As Byte
        ucPacket(1) = TFTP_DATA
        ucPacket(2) = iBlock \ 256
        ucPacket(3) = iBlock And 255
        Array.Copy(ucFile, (iBlock - 1) * 512, ucPacket, 4, iLen)
        sspbFlood.Value = Math.Min(100, 100 * iBlock * 512 \ Math.Max(ucFile.Length, 1))
        txtMessage.Text = "Sending " & strTFTPfileName & ": " & sspbFlood.Value & "% Complete" & vbCrLf
        csTFTP.Send_UDP(r_RemEPxfer, ucPacket)
    End Sub

    ''' <summary>Ends the transfer and listens for the next request.</summary>
    Private Sub Restart()
        csTFTP.Disconnect(True)
        csTFTP.ListenUDP()
    End Sub
End Class
