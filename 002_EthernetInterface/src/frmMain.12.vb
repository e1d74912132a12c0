' Builds and sends configuration and I/O packets for a networked drive from button and menu
' handlers on the main form. Each MCode handler fills a fixed-length byte array with a command
' byte, separators, an unlock or filler field and data taken from text boxes, then passes it to
' send_socket. The MODBUS handlers instead pass their values to SetMBpacket and reuse
' cmdSend1_Click. The form shares state with the rest of the class: the port box, the Connect
' button caption, the protocol radio buttons and the fields strCaller, strDownloadFile, ucSndBuf
' and blnUGinProc. With Option Strict Off, the handlers assign text box strings straight to Byte
' elements, and the Catch blocks depend on that conversion throwing on bad input.
Option Strict Off
Option Explicit On
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Collections.Generic
Imports System.Text
Imports System.threading
Imports System.IO
Imports Microsoft.VisualBasic
Imports Ethernet_Interface.csSockets


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdReadMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadMAC.Click
        'Builds read packet for token 1
        Dim MCodeMSG(13) As Byte

        ' The frame turns blue before sending so the user can see a request went out; other code
        ' may recolor it when a reply arrives.
        fraMAC.ForeColor = System.Drawing.Color.Blue
        ' Same layout as the MAC write below: command byte, separator, a five-byte field,
        ' separator, six MAC bytes. Here both fields are filled with &HFF instead of unlock
        ' characters and address bytes.
        MCodeMSG(0) = &H40
        MCodeMSG(1) = &H3A
        MCodeMSG(2) = &HFF
        MCodeMSG(3) = &HFF
        MCodeMSG(4) = &HFF
        MCodeMSG(5) = &HFF
        MCodeMSG(6) = &HFF
        MCodeMSG(7) = &H3A
        MCodeMSG(8) = &HFF
        MCodeMSG(9) = &HFF
        MCodeMSG(10) = &HFF
        MCodeMSG(11) = &HFF
        MCodeMSG(12) = &HFF
        MCodeMSG(13) = &HFF

        send_socket(MCodeMSG, 1, False)
    End Sub

    ''' <summary>
    ''' Sends the MAC address, and optionally a signature block, guarded by a five-character unlock
    ''' code the user types in.
    ''' </summary>
    Private Sub cmdWriteMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteMAC.Click
        Try
            Dim strMACunlock As String = txtUnLockMAC.Text
            ' The packet is 18 bytes with the signature block. Without it, ReDim discards the
            ' array and makes a new 14-byte one, so indices 14 to 17 are never sent.
            Dim MCodeMSG(17) As Byte

            If chkEIPenb.Checked = False Then ReDim MCodeMSG(13)
            fraMAC.ForeColor = System.Drawing.Color.Blue
            MCodeMSG(0) = &H40
            MCodeMSG(1) = &H3A
            ' Mid returns an empty string past the end of the text, and Asc on an empty string
            ' throws. An unlock code shorter than five characters therefore lands in the Catch,
            ' turns the frame red and sends nothing.
            MCodeMSG(2) = Asc(Mid(strMACunlock, 1, 1))
            MCodeMSG(3) = Asc(Mid(strMACunlock, 2, 1))
            MCodeMSG(4) = Asc(Mid(strMACunlock, 3, 1))
            MCodeMSG(5) = Asc(Mid(strMACunlock, 4, 1))
            MCodeMSG(6) = Asc(Mid(strMACunlock, 5, 1))
            MCodeMSG(7) = &H3A
            ' The most significant MAC byte (txtMACaddy5) goes first. Each box must hold a whole
            ' number from 0 to 255, or the implicit Byte conversion throws and nothing is sent.
            MCodeMSG(8) = txtMACaddy5.Text
            MCodeMSG(9) = txtMACaddy4.Text
            MCodeMSG(10) = txtMACaddy3.Text
            MCodeMSG(11) = txtMACaddy2.Text
            MCodeMSG(12) = txtMACaddy1.Text
            MCodeMSG(13) = txtMACaddy0.Text
            If chkEIPenb.Checked = True Then
                MCodeMSG(14) = &H3A
                MCodeMSG(15) = txtSigName.Text
                MCodeMSG(16) = txtSigCkSumH.Text
                MCodeMSG(17) = txtSigCkSumL.Text
            End If
            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraMAC.ForeColor = System.Drawing.Color.Red
        End Try

    End Sub

    ''' <summary>
    ''' Requests the IP address. The layout matches the IP write below: command &amp;H25, a
    ''' four-byte field of &amp;HFF, then four &amp;HFF placeholders where the octets would go.
    ''' </summary>
    Private Sub cmdIPaddyread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIPaddyread.Click
        'Builds read packet for token 1
        Dim MCodeMSG(10) As Byte

        fraIPaddy.ForeColor = System.Drawing.Color.Blue
        MCodeMSG(0) = &H25 : MCodeMSG(1) = &H3A
        MCodeMSG(2) = &HFF : MCodeMSG(3) = &HFF
        MCodeMSG(4) = &HFF : MCodeMSG(5) = &HFF
        MCodeMSG(6) = &H3A
        MCodeMSG(7) = &HFF : MCodeMSG(8) = &HFF
        MCodeMSG(9) = &HFF : MCodeMSG(10) = &HFF

        send_socket(MCodeMSG, 1, False)
    End Sub

    Private Sub cmdIPaddywrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIPaddywrite.Click
        Dim MCodeMSG(10) As Byte
        ' Unlike the MAC write, the unlock code here is a fixed four-character string, not user
        ' input.
        Dim strMACunlock As String = "6102"


        Try
            fraIPaddy.ForeColor = System.Drawing.Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
            MCodeMSG(0) = &H25
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = Asc(Mid(strMACunlock, 1, 1))
            MCodeMSG(3) = Asc(Mid(strMACunlock, 2, 1))
            MCodeMSG(4) = Asc(Mid(strMACunlock, 3, 1))
            MCodeMSG(5) = Asc(Mid(strMACunlock, 4, 1))
            MCodeMSG(6) = &H3A
            MCodeMSG(7) = txtIPaddy3.Text
            MCodeMSG(8) = txtIPaddy2.Text
            MCodeMSG(9) = txtIPaddy1.Text
            MCodeMSG(10) = txtIPaddy0.Text

            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraIPaddy.ForeColor = System.Drawing.Color.Red
        End Try

    End Sub

    Private Sub lblMaxTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxTime.Click
        ' Clicking the label resets the displayed maximum time to 0.
        lblMaxTime.Text = 0
    End Sub

    Private Sub cmdSubMSKwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubMSKwrite.Click
        Dim MCodeMSG(10) As Byte
        Dim strMACunlock As String = "6102" 'need lock for this token
        'Check for contiguous ones or multiple 255's
        Try
            If (txtSubMsk3.Text <> "255") Or (txtSubMsk2.Text <> "255") Or _
                (txtSubMsk1.Text <> "255" And txtSubMsk0.Text <> "0") Or _
                (txtSubMsk1.Text <> "255" And txtSubMsk1.Text <> "254" And txtSubMsk1.Text <> "252" And _
                    txtSubMsk1.Text <> "248" And txtSubMsk1.Text <> "240" And txtSubMsk1.Text <> "224" And _
                     txtSubMsk1.Text <> "192" And txtSubMsk1.Text <> "128" And txtSubMsk1.Text <> "0") Or _
                    (txtSubMsk0.Text <> "252" And txtSubMsk0.Text <> "248" And _
                    txtSubMsk0.Text <> "240" And txtSubMsk0.Text <> "224" And txtSubMsk0.Text <> "192" And _
                    txtSubMsk0.Text <> "128" And txtSubMsk0.Text <> "0") Then
                MsgBox("A valid continuous 1’s submask must be entered.", MsgBoxStyle.Critical, "Invalid submask!")
                fraIPaddy.ForeColor = System.Drawing.Color.Red
                Exit Sub
            End If
            fraIPaddy.ForeColor = System.Drawing.Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
            ' Same framing as the IP write, with command byte &H7B and the four mask octets in the
            ' data field.
            MCodeMSG(0) = &H7B
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = Asc(Mid(strMACunlock, 1, 1))
            MCodeMSG(3) = Asc(Mid(strMACunlock, 2, 1))
            MCodeMSG(4) = Asc(Mid(strMACunlock, 3, 1))
            MCodeMSG(5) = Asc(Mid(strMACunlock, 4, 1))
            MCodeMSG(6) = &H3A
            MCodeMSG(7) = txtSubMsk3.Text
            MCodeMSG(8) = txtSubMsk2.Text
            MCodeMSG(9) = txtSubMsk1.Text
            MCodeMSG(10) = txtSubMsk0.Text
            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraIPaddy.ForeColor = System.Drawing.Color.Red
        End Try
    End Sub
    
    ''' <summary>
    ''' Sends a discovery broadcast on port 503, then switches the protocol selection to TCP.
    ''' </summary>
    Private Sub cmdUDP_Brdcst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUDP_Brdcst.Click
        'The discovery broadcast address is 255.255.255.255.

        'Vital to maintaining proper network access on the IDT stack,
        'the connectionless broadcast CANNOT be the first packet sent or received 
        'via stream socket after the IMDrives ethernet card boots.  Doing so will corrupt
        'the network stack and connectivitiy will be lost.

        ReDim ucSndBuf(9)
        Dim encoding As New System.Text.UTF8Encoding()
        Dim blnIsValid As Boolean = False
        Dim strError As String = ""
        Dim strBrdcstAddy As IPAddress = Nothing, attemptedAddress As IPAddress
        Dim prt As Integer = 503
        Dim endpoint As IPEndPoint

        Try
            ' TryParse decides only what is shown in txtBroadcast. IPv4 and IPv6 results both
            ' leave strError empty, because those branches are empty.
            blnIsValid = IPAddress.TryParse(txtBroadcastAddy.Text, attemptedAddress)

            'The TryParse output is bad for IPv6 addresses in Mono version 1.2.4.0
            'and earlier, so our solution in ths case (until fixed in a later release) 
            'is to supplement this with additional validation.
            If Not blnIsValid Then
                strError = "Invalid address"
            ElseIf attemptedAddress.AddressFamily = AddressFamily.InterNetwork Then

            ElseIf attemptedAddress.AddressFamily = AddressFamily.InterNetworkV6 Then

            Else ' not IPv4 or IPv6...
                strError = "Invalid address"
            End If
            txtBroadcast.Text = strError
            ' Parse throws on an address TryParse rejected, so an invalid entry shows "Invalid
            ' address" and then an exception dialog, and no broadcast is sent.
            strBrdcstAddy = IPAddress.Parse(txtBroadcastAddy.Text)

            ' The port box is forced to 503 whatever the user typed, so the broadcast always goes
            ' to that port and the box keeps showing 503 afterwards.
            If txtPortNo.Text <> "503" Then
                txtPortNo.Text = "503"  'Set port for MCode communication
            End If
            prt = CType(txtPortNo.Text, Integer)


            endpoint = New IPEndPoint(strBrdcstAddy, prt)

            ' GetBytes on this ten-character string returns ten bytes, the same length as the
            ' earlier ReDim ucSndBuf(9). ucSndBuf is filled before csSock.Broadcast is called.
            ucSndBuf = encoding.GetBytes("SEMUSA6102")
            csSock.Broadcast(endpoint)

            ' TCP is selected only after msDelay(500) returns, and only if no step above threw.
            msDelay(500)
            radProtoTCP.Checked = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    


    Private Sub PacketWatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PacketWatchToolStripMenuItem.Click
        frmTraffic.Show()
    End Sub

    Private Sub DownloadUserPgmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadUserPgmToolStripMenuItem.Click
        Try
            ' The Connect button's caption doubles as connection state: "Connect" means no
            ' connection is open. Both conditions must hold, port 503 and connected, before the
            ' file dialog opens.
            If txtPortNo.Text <> "503" Or cmdConnect.Text = "Connect" Then
                MsgBox("This feature is only available on port 503. Unit must be connected.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
           
            ofdOpenApp.Filter = "CyriRio Motion Files(*.mxt;*.axt;*.ast;*.lxt;*.txt)|*.mxt;*.axt;*.ast;*.lxt;*.txt"
            ' The dialog opens in the process's current directory, which can change as other file
            ' dialogs are used.
            ofdOpenApp.InitialDirectory = CurDir()

            If ofdOpenApp.ShowDialog() = DialogResult.OK Then
                ' DownloadUSERpgm takes no arguments, so the chosen path is stored in
                ' strDownloadFile before the call.
                strDownloadFile = ofdOpenApp.FileName '0 Put file name in download variable
                ' The terminal tab is selected first so the unit's echoes are visible while the
                ' download runs.
                tabMain.SelectedIndex = TABSEM_IDX ' the unit's echoes show on the terminal tab

                DownloadUSERpgm()'  1 Call Download Routine
                frmMsg.Close()

            End If

        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' Skipped until form load has finished, so setting the initial tab during load raises no
        ' port warnings.
        If blnFinishFormLoad = False Then Exit Sub
        With tabMain
            Select Case .SelectedIndex
                ' Only a warning: the port is not changed, and the tab switch still happens.
                Case 0, 2
                    If Not txtPortNo.Text = "502" Then
                        MsgBox("This tab requires communication over port 502, (MODBUS/TCP port)", MsgBoxStyle.Critical, "Port Conflict")
                    End If
                Case 1, 3
                    If Not txtPortNo.Text = "503" Then
                        MsgBox("This tab requires communication over port 503, (MCode/TCP port)", MsgBoxStyle.Critical, "Port Conflict")
                    End If
            End Select
        End With
    End Sub

    Private Sub radProtoUDP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radProtoUDP.CheckedChanged
        ' UDP is refused on the manual and MODBUS tabs, and also whenever a TCP connection is open
        ' (caption "Disconnect"). Either way the selection is forced back to TCP. The Else branch
        ' runs on both check and uncheck of the UDP button.
        If radProtoUDP.Checked = True And (tabMain.SelectedIndex = TABMANUAL_IDX Or tabMain.SelectedIndex = TABMODBUS_IDX) Then
            MsgBox("MODBUS/TCP, port 502, requires stream socket communication, (TCP protocol).", MsgBoxStyle.Critical, "Protocol Conflict")
            radProtoTCP.Checked = True
        Else
            If cmdConnect.Text = "Disconnect" Then
                MsgBox("Disconnect TCP before switching to UDP protocol.", MsgBoxStyle.Critical, "Connected to TCP")
                radProtoTCP.Checked = True
            End If
        End If
    End Sub

    Private Sub cmdReadBaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadBaud.Click
        ' All baud packets share this seven-byte layout. MCodeMSG(6) is never assigned, so each
        ' one is sent with a trailing zero byte.
        Dim MCodeMSG(6) As Byte
        MCodeMSG(0) = &H7D : MCodeMSG(1) = &H30 'ACK
        MCodeMSG(2) = &H32 'This is a multiplex read
        MCodeMSG(3) = &H3A 'Seperator
        MCodeMSG(4) = &H30 : MCodeMSG(5) = &H30   '00 is read token

        send_socket(MCodeMSG, 1, False)
    End Sub

    ''' <summary>
    ''' Differs from the read only in the two ASCII digit bytes at indices 4 and 5.
    ''' </summary>
    Private Sub cmdBaud19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud19.Click
        Dim MCodeMSG(6) As Byte
        MCodeMSG(0) = &H7D : MCodeMSG(1) = &H30 'ACK
        MCodeMSG(2) = &H32 'This is a multiplex read
        MCodeMSG(3) = &H3A 'Seperator
        MCodeMSG(4) = &H31 : MCodeMSG(5) = &H39   '19 is write token

        send_socket(MCodeMSG, 1, False)
    End Sub

    Private Sub cmdBaud11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud11.Click
        Dim MCodeMSG(6) As Byte
        MCodeMSG(0) = &H7D : MCodeMSG(1) = &H30 'ACK
        MCodeMSG(2) = &H32 'This is a multiplex read
        MCodeMSG(3) = &H3A 'Seperator
        MCodeMSG(4) = &H31 : MCodeMSG(5) = &H31   '11 is write token

        send_socket(MCodeMSG, 1, False)
    End Sub

    Private Sub UpgradeMCodeFirmwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeMCodeFirmwareToolStripMenuItem.Click
        ' blnUGinProc is cleared once UpgradeMCode returns, whatever the outcome, because the call
        ' is not wrapped in a Try.
        UpgradeMCode()
        blnUGinProc = False
    End Sub

    Private Sub cboIPAddy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboIPAddy.KeyPress
        'Adds text to box is enter from keyboard
        If e.KeyChar = System.Convert.ToChar(13) Then
            ' Each press of Enter adds the current text, even if the same entry is already in the
            ' list.
            cboIPAddy.Items.Add(cboIPAddy.Text)
        End If
    End Sub

    Private Sub cmdReadCoils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoils.Click
        ' Defaults are used when the transaction ID box is not numeric: transaction 1, protocol
        ' value 6, device 1, function 1.
        Dim IOtransID As Long = 1
        Dim intDevID As Byte = 1 'This is device ID used in networks
        Dim intProtoID As UInteger = 6
        Dim IOfxnID As Byte = 1
        Dim IORefAddyL As Byte = 4
        Dim IOBitCount As Byte = 0


        Try
            If IsNumeric(txtIOTransID.Text) Then 'Moved from highlight. Per arduino
                IOtransID = txtIOTransID.Text 'Arduino highlights fields
            End If
            ' The last two characters of the sender's Tag are stored in strCaller; sender is
            ' late-bound here under Option Strict Off. A Tag shorter than two characters yields
            ' what is there.
            strCaller = Strings.Right(sender.tag, 2)

            ' The packet is staged by SetMBpacket and sent by calling the send button's handler
            ' directly with the original sender and event args. The order matters: staging must
            ' happen before the send.
            SetMBpacket(IOtransID, 0, intProtoID, intDevID, IOfxnID, 0, IOBitCount, 0, IORefAddyL, 0, 0, 0, 0, 0)
            cmdSend1_Click(sender, e)
        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try

    End Sub

    Private Sub cmdBaud96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud96.Click
        Dim MCodeMSG(6) As Byte
        MCodeMSG(0) = &H7D : MCodeMSG(1) = &H30 'ACK
        MCodeMSG(2) = &H32 'This is a multiplex read
        MCodeMSG(3) = &H3A 'Seperator
        MCodeMSG(4) = &H39 : MCodeMSG(5) = &H36   '96 is write token

        send_socket(MCodeMSG, 1, False)
    End Sub

    ''' <summary>
    ''' Identical to cmdReadCoils_Click except for function ID 2 instead of 1.
    ''' </summary>
    Private Sub cmdDiscInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscInputs.Click
        Dim IOtransID As Long = 1
        Dim intDevID As Byte = 1 'This is device ID used in networks
        Dim intProtoID As UInteger = 6
        Dim IOfxnID As Byte = 2
        Dim IORefAddyL As Byte = 4
        Dim IOBitCount As Byte = 0


        Try
            If IsNumeric(txtIOTransID.Text) Then 'Moved from highlight. Per arduino
                IOtransID = txtIOTransID.Text 'Arduino highlights fields
            End If
            strCaller = Strings.Right(sender.tag, 2)

            SetMBpacket(IOtransID, 0, intProtoID, intDevID, IOfxnID, 0, IOBitCount, 0, IORefAddyL, 0, 0, 0, 0, 0)
            cmdSend1_Click(sender, e)
        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try

    End Sub

    Private Sub cmdWriteCoil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoil.Click
        Dim IOtransID As Long = 1
        Dim intDevID As Byte = 1 'This is device ID used in networks
        Dim intProtoID As UInteger = 6
        Dim IOfxnID As Byte = 5
        Dim IORefAddyL As Byte = 1
        Dim IOtoBeSet As Byte = 0

        Try
            'This will overwrite the bit field to send ON or OFF.
            If radCact.Checked = True Then IOtoBeSet = 255 Else IOtoBeSet = 0

            'Next we need to decode which coil is being set.

            Select Case True
                Case radOut1.Checked = True
                    IORefAddyL = 0
                Case radOut2.Checked = True
                    IORefAddyL = 1
                Case radOut3.Checked = True
                    IORefAddyL = 2
                Case radOut4.Checked = True
                    IORefAddyL = 3
                Case Else
                    MsgBox("Select an output to set.", MsgBoxStyle.Exclamation)
                    Exit Sub
            End Select


            If IsNumeric(txtIOTransID.Text) Then 'Moved from highlight. Per arduino
                IOtransID = txtIOTransID.Text 'Arduino highlights fields
            End If
            strCaller = Strings.Right(sender.tag, 2)

            ' The coil index 0 to 3 and the on/off value take argument positions 7 and 8, while
            ' the read handlers put their values in positions 7 and 9.
            SetMBpacket(IOtransID, 0, intProtoID, intDevID, IOfxnID, 0, IORefAddyL, IOtoBeSet, 0, 0, 0, 0, 0, 0)
            cmdSend1_Click(sender, e)
        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try
    End Sub

    Private Sub cmdTFaddywrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTFaddywrite.Click
        Dim MCodeMSG(10) As Byte
        Dim strMACunlock As String = "6102"


        Try
            ' Only the first two octets are checked, as text: 192 and 168 must be entered exactly,
            ' or nothing is sent.
            If txtTFaddy3.Text <> "192" Or txtTFaddy2.Text <> "168" Then
                MsgBox("IP address of target device will be reset to 192.168.33.1 once placed in firmware upgrade mode." & vbNewLine & _
                       "Tftpd server must be on the same network: 192.168.x.x", MsgBoxStyle.Critical, "Out of network error")
                fraTftpd.ForeColor = System.Drawing.Color.Red
                Exit Sub
            End If

            fraTftpd.ForeColor = System.Drawing.Color.Blue
            fraTftpd.Text = "Tftpd Server IP"
            ' Same framing as the IP write, with command byte &H7D and the server address octets
            ' as data.
            MCodeMSG(0) = &H7D
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = Asc(Mid(strMACunlock, 1, 1))
            MCodeMSG(3) = Asc(Mid(strMACunlock, 2, 1))
            MCodeMSG(4) = Asc(Mid(strMACunlock, 3, 1))
            MCodeMSG(5) = Asc(Mid(strMACunlock, 4, 1))
            MCodeMSG(6) = &H3A
            MCodeMSG(7) = txtTFaddy3.Text
            MCodeMSG(8) = txtTFaddy2.Text
            MCodeMSG(9) = txtTFaddy1.Text
            MCodeMSG(10) = txtTFaddy0.Text

            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraTftpd.ForeColor = System.Drawing.Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' A shorter six-byte request: command &amp;H7D, separator and four &amp;HFF bytes, with no
    ''' data field.
    ''' </summary>
    Private Sub cmdTFaddyread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTFaddyread.Click
        'Builds read packet for token 1
        Dim MCodeMSG(5) As Byte, intCount As Integer


        Try

            fraTftpd.ForeColor = System.Drawing.Color.Blue
            MCodeMSG(0) = &H7D
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = &HFF
            MCodeMSG(3) = &HFF
            MCodeMSG(4) = &HFF
            MCodeMSG(5) = &HFF
            intCount = send_socket(MCodeMSG, 1, False)
            ' A zero count from send_socket is treated as a failed send and shown in red, like an
            ' exception.
            If intCount = 0 Then
                fraTftpd.ForeColor = System.Drawing.Color.Red
            End If

        Catch ex As Exception
            fraTftpd.ForeColor = System.Drawing.Color.Red
        End Try

    End Sub

    Private Sub cmdTfFileNMread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTfFileNMread.Click
        'Builds read packet for token 1
        Dim MCodeMSG(5) As Byte

        Try
            fraTftpdFile.ForeColor = System.Drawing.Color.Blue
            ' Same short request form as the server address read, with command byte &H7C.
            MCodeMSG(0) = &H7C
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = &HFF
            MCodeMSG(3) = &HFF
            MCodeMSG(4) = &HFF
            MCodeMSG(5) = &HFF

            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraTftpdFile.ForeColor = System.Drawing.Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Sends the upgrade file name after checking its length and extension against the target type.
    ''' </summary>
    Private Sub cmdTfFileNMwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTfFileNMwrite.Click
        Dim strFile As String = "", intStrLen As Integer = 0, intCount As Integer = 0
        ' Fixed at 48 bytes: 7 header bytes plus up to 39 name characters (last index 45). Unused
        ' trailing bytes stay zero, so a 10-character name fills indices 7 to 16 and indices 17 to
        ' 47 are sent as zeros.
        Dim MCodeMSG(47) As Byte

        Try
            fraTftpdFile.ForeColor = System.Drawing.Color.Blue
            fraTftpdFile.Text = "Ethernet Upgrade File Name"
            strFile = txtTfFileName.Text

            intStrLen = Len(strFile)
            ' Accepted lengths run from 8 to 39 characters.
            If intStrLen < 8 Then
                MsgBox("File name is to short", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            If intStrLen > 39 Then
                MsgBox("File name must be < 40 characters", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            ' The required suffix depends on blnKinetis and, for that target, on the first three
            ' characters of txtAppVer. "0.2" or "2.4" requires ".elf"; any other version requires
            ' "afx.S19". The other target always requires "elf.S19". Suffix checks are
            ' case-sensitive.
            If blnKinetis = False Then
                If Strings.Right(strFile, 7) <> "elf.S19" Then
                    MsgBox("File must be a '*.elf.S19' Coldfire based SREC. ", MsgBoxStyle.Critical, "Error. Note: do not rename downloaded image names")
                    Exit Sub
                End If
            Else
                If (Strings.Left(txtAppVer.Text, 3) = "0.2") Or Strings.Left(txtAppVer.Text, 3) = "2.4" Then
                    If Strings.Right(strFile, 4) <> ".elf" Then
                        MsgBox("File must be a '*.elf' ARM Executable and Linkable Format . ", MsgBoxStyle.Critical, "Error. Note: do not rename downloaded image names")
                        Exit Sub
                    End If
                Else
                    If Strings.Right(strFile, 7) <> "afx.S19" Then
                        MsgBox("File must be a '*.afx.S19' ARM based SREC. ", MsgBoxStyle.Critical, "Error. Note: do not rename downloaded image names")
                        Exit Sub
                    End If
                End If
            End If

            ' Fixed header bytes at 2 to 5 replace the unlock field built with Asc in the other
            ' write handlers, with separators at 1 and 6.
            MCodeMSG(0) = &H7C
            MCodeMSG(1) = &H3A
            MCodeMSG(2) = &H36
            MCodeMSG(3) = &H31
            MCodeMSG(4) = &H30
            MCodeMSG(5) = &H32
            MCodeMSG(6) = &H3A
            For intCount = 1 To intStrLen
                ' Name character n goes to index n + 6, so the first character lands right after
                ' the separator at index 6.
                MCodeMSG(intCount + 6) = Asc(Mid(strFile, intCount, 1))
            Next

            send_socket(MCodeMSG, 1, False)
        Catch ex As Exception
            fraTftpdFile.ForeColor = System.Drawing.Color.Red
        End Try
    End Sub

End Class
