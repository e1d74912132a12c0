' Form handlers for a network device tool. Two of them build six-byte messages (header, two
' address bytes, then data) and pass them to send_socket to read or set a toggle. Some adjust
' related combo boxes and tooltips, one derives a key from a salted password and prints it in hex,
' and one turns the security feature off or back on after confirmation. The GET and SET handlers
' colour the toggle frame blue after sending, and SET then checks it for black after a delay.
Option Explicit On

Imports System.Net.Sockets 'TcpClient
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Connecting sockets

    Private Sub cmdEIPtgglGET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEIPtgglGET.Click
        ' Declared with upper bound 5, so the buffer holds six bytes, indices 0 to 5.
        Dim send_data(5) As Byte
        Try
            'Message Number: 58
            'Object Grenue: 84
            'Data object Name:
            'GLR - read data table element
            send_data(0) = &H90       'message 144
            send_data(1) = &H3A       'address 58
            send_data(2) = &H54       'address 84
            send_data(3) = &H47       'object name
            send_data(4) = &H4C       'object name
            send_data(5) = &H72       'object name
            ' Sends all six bytes through the shared socket helper.
            send_socket(send_data, 1, False)
            ' Colours the frame blue once the request is sent; the SET handler looks for black
            ' instead.
            fraEIPtggl.ForeColor = Color.Blue

        Catch ex As Exception
            ' Any failure while building or sending is shown in full to the user rather than
            ' rethrown.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdEIPtgglSET_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEIPtgglSET.Click
        Dim send_data(5) As Byte
        Dim eiptggl As Byte
        Try
            ' Index 0 maps to 0 and any other selection, including none (-1), maps to 1.
            If cboEIP_tggl.SelectedIndex = 0 Then
                eiptggl = 0
            Else
                eiptggl = 1
            End If
            send_data(0) = &H90       'message 144
            send_data(1) = &H3A       'address 58
            send_data(2) = &H54       'address 84
            send_data(3) = &H47       'object name to be set
            send_data(4) = &H4C       'object name to be set
            ' The final byte carries the chosen state instead of the third name byte the GET
            ' request sends.
            send_data(5) = eiptggl    'define port is enabled true/false
            send_socket(send_data, 1, False)
            fraEIPtggl.ForeColor = Color.Blue
            ' The pause gives time for the frame colour to change before it is tested below.
            msDelay(500)

            ' The enabled branch runs only if the frame is black after the delay. If it is still
            ' blue, the else branch runs and blanks the tooltips, even when 1 was sent.
            If eiptggl = 1 And fraEIPtggl.ForeColor = Color.Black Then
                ' Each combo is set only when it differs, so SelectedIndexChanged fires only for
                ' real changes.
                If cboAOins112_2.SelectedIndex <> 12 Then
                    cboAOins112_2.SelectedIndex = 12
                End If
                If cboAOins112_3.SelectedIndex <> 14 Then
                    cboAOins112_3.SelectedIndex = 14
                End If
                If cboAOins112_4.SelectedIndex <> 14 Then
                    cboAOins112_4.SelectedIndex = 14
                End If
                If cboAOins112_8.SelectedIndex <> 23 Then
                    cboAOins112_8.SelectedIndex = 23
                End If
                cmdSetAsyObj.Enabled = True
                ' Each tooltip value is 2 raised to the combo's suffix, for example suffix 4 gives
                ' 0x0010 and suffix 12 gives 0x1000.
                ToolTip1.SetToolTip(cboAOins112_0, "toggle value 0x0001")
                ToolTip1.SetToolTip(cboAOins112_1, "toggle value 0x0002")
                ToolTip1.SetToolTip(cboAOins112_2, "toggle value 0x0004")
                ToolTip1.SetToolTip(cboAOins112_3, "toggle value 0x0008")
                ToolTip1.SetToolTip(cboAOins112_4, "toggle value 0x0010")
                ToolTip1.SetToolTip(cboAOins112_5, "toggle value 0x0020")
                ToolTip1.SetToolTip(cboAOins112_6, "toggle value 0x0040")
                ToolTip1.SetToolTip(cboAOins112_8, "toggle value 0x0100")
                ToolTip1.SetToolTip(cboAOins112_9, "toggle value 0x0200")
                ToolTip1.SetToolTip(cboAOins112_10, "toggle value 0x0400")
                ToolTip1.SetToolTip(cboAOins112_11, "toggle value 0x0800")
                ToolTip1.SetToolTip(cboAOins112_12, "toggle value 0x1000")
            Else
                ' A single space replaces the toggle hints, so these combos show no useful tooltip
                ' while the toggle is off or unconfirmed.
                ToolTip1.SetToolTip(cboAOins112_0, " ")
                ToolTip1.SetToolTip(cboAOins112_1, " ")
                ToolTip1.SetToolTip(cboAOins112_2, " ")
                ToolTip1.SetToolTip(cboAOins112_3, " ")
                ToolTip1.SetToolTip(cboAOins112_4, " ")
                ToolTip1.SetToolTip(cboAOins112_5, " ")
                ToolTip1.SetToolTip(cboAOins112_6, " ")
                ToolTip1.SetToolTip(cboAOins112_8, " ")
                ToolTip1.SetToolTip(cboAOins112_9, " ")
                ToolTip1.SetToolTip(cboAOins112_10, " ")
                ToolTip1.SetToolTip(cboAOins112_11, " ")
                ToolTip1.SetToolTip(cboAOins112_12, " ")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cboEIP_tggl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEIP_tggl.SelectedIndexChanged
        ' Matches on the displayed text, so the combo defaults are applied as soon as "On" is
        ' picked, before anything is sent.
        If cboEIP_tggl.Text = "On" Then
            If cboAOins112_2.SelectedIndex <> 12 Then
                cboAOins112_2.SelectedIndex = 12
            End If
            If cboAOins112_3.SelectedIndex <> 14 Then
                cboAOins112_3.SelectedIndex = 14
            End If
            If cboAOins112_4.SelectedIndex <> 14 Then
                cboAOins112_4.SelectedIndex = 14
            End If
            If cboAOins112_8.SelectedIndex <> 23 Then
                cboAOins112_8.SelectedIndex = 23
            End If
            cmdSetAsyObj.Enabled = True
        End If
    End Sub

    Private Sub Profinet32bitIOCustomCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Profinet32bitIOCustomCheckToolStripMenuItem.Click
        ' Each click flips the panel between shown and hidden.
        fraRISSslot.Visible = Not fraRISSslot.Visible

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub cmdSalt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalt.Click
        ' Uses a cryptographic random generator for the salt.
        Dim CryFlipper As New RNGCryptoServiceProvider

        Dim strPass As String

        ' Upper bound 24 gives a 25-byte salt.
        Dim bSalt(24) As Byte
        Dim bEncrypted(24) As Byte
        ' Falls back to "test" when the text box is empty.
        strPass = "test"
        If txtClrk1.Text <> "" Then
            strPass = txtClrk1.Text
        End If
        CryFlipper.GetBytes(bSalt)
        ' Uses the library's PBKDF2 implementation, fed with the password and the fresh salt.
        Dim PwdDerive As New Rfc2898DeriveBytes(strPass, bSalt)
        Dim intTest As Integer

        intTest = (PwdDerive.IterationCount = 1000)
        ' Takes 24 derived bytes. Because the salt is new on each click, the same password gives
        ' different output each time.
        bEncrypted = PwdDerive.GetBytes(24)

        ' Each run appends to the existing text on a new line instead of replacing it.
        Me.txtTest.Text = Me.txtTest.Text & vbCrLf
        For intTest = 0 To bEncrypted.Length - 1

            ' Each byte is written as hex and followed by a comma, so a byte of 10 adds "A,". The
            ' string is converted back to a number before Hex is applied.
            Me.txtTest.Text = Me.txtTest.Text & Hex(bEncrypted(intTest).ToString) & ","
        Next
    End Sub

    Private Sub cmdTestAES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestAES.Click
        frmCrypto.ShowDialog(Me)
    End Sub

    Private Sub mnuCryptoDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCryptoDisable.Click
        Dim result As Integer

        Try
            ' Cleared first so that an agreement left over from an earlier prompt can't approve
            ' this one. Only a 1 set while the dialog is open lets the disable go ahead.
            g_CryptoMessageAgree = 0
            ' The menu's checked state gives the direction: checked means disable, unchecked means
            ' re-enable.
            If mnuCryptoDisable.Checked = True Then
                ' Disabling is refused unless authentication has already succeeded, and the tick
                ' is undone.
                If g_CryptoAuthIsGood <> 1 Then
                    MsgBox("Cyber security connection needs to be authenticated to disable feature!", MsgBoxStyle.Critical, "Invalid")
                    mnuCryptoDisable.Checked = False
                    Exit Sub
                End If

                ' Enlarges the shared message form and swaps the label for a text box to fit the
                ' long warning.
                frmMsg.Size = New System.Drawing.Size(600, 600)

                frmMsg.lblMsg.Visible = False
                frmMsg.txtMsg.Visible = True
                frmMsg.txtMsg.Text = "Warning, this device is currently in accordance with Cyber Security regulations as stated in 'US California Senate Bill No. 327 Information privacy:" & ChrW(&H202F) & " Connected Devices'." & _
                                     " You are attempting to disable these security features which could result in unauthorized access - are you sure you want to proceed?"

                frmMsg.Text = "Message"
                frmMsg.ShowDialog()
                ' Puts back the form's usual size, visibility and empty text so later users of
                ' frmMsg get the default layout.
                frmMsg.Size = New System.Drawing.Size(394, 177)

                frmMsg.lblMsg.Visible = True
                frmMsg.txtMsg.Visible = False
                frmMsg.txtMsg.Text = ""
                If g_CryptoMessageAgree <> 1 Then
                    mnuCryptoDisable.Checked = False

                Else
                    'Stop sending AT messages

                    AES_send_DISABLEmsg(0)
                    ' Waits a second after sending before touching the connection.
                    msDelay(1000)
                    ' Reuses the connect button's handler while its caption reads "Disconnect", so
                    ' an open link is handled as if the button were pressed.
                    If cmdConnect.Text = "Disconnect" Then
                        cmdConnect_Click(sender, e)
                    End If
                End If

            Else

                'Resume sending AT messages
                result = MsgBox("Are you sure you want to re-enable cyber security?" & vbCrLf & "Previous stored password will be enforced.", MsgBoxStyle.YesNo, "Caution")
                ' On Yes the menu stays unchecked and 1 is sent. On No it is rechecked.
                If result = vbYes Then
                    ' On Yes the tick stays cleared and 1 is sent. The same wait and
                    ' reconnect-button handling follow as in the disable path.
                    mnuCryptoDisable.Checked = False
                    AES_send_DISABLEmsg(1)
                    msDelay(1000)
                    If cmdConnect.Text = "Disconnect" Then
                        cmdConnect_Click(sender, e)
                    End If
                Else
                    ' On No the tick is put back, so the menu still shows the feature as disabled.
                    mnuCryptoDisable.Checked = True

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub zzzIsConnected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzIsConnected.Click
        ' Shows a message box with the socket's current connection state.
        If csSock.IsConnected() = False Then
            MsgBox("IsConnect = False")
        Else
            MsgBox("IsConnect = true")
        End If
    End Sub

    Private Sub lblO3_Click(sender As Object, e As EventArgs) Handles lblO3.Click

    End Sub
End Class
