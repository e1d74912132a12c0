Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The sockets raise their receives through the form's thread, from the local endpoint.
        csSock.SynchronizingObject = Me
        csDiscSock.SynchronizingObject = Me
        csSock.Bind(l_LocalEP)

        MenuStrip1.Visible = True
        Me.ControlBox = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle

        ' The tab constants put Hardware Config at 6 and Dev testing at 7.
        tabMain.TabPages.Remove(tabDevTest)
        tabMain.TabPages.Add(tabDevTest)

        ' The lists whose SelectedIndex the unit's replies set.
        For Each cbo As ComboBox In New ComboBox() {cboIOtest, cboNoImpWR, cboPNIOtest, cboRISS, cboEIP_tggl}
            cbo.Items.AddRange(New Object() {"Off", "On"})
        Next
        For i As Integer = 0 To 255
            cboTCP_TMO.Items.Add(i.ToString)
        Next
        cboPNoutReg.Items.Add("")
        For i As Integer = 1 To 38
            cboPNoutReg.Items.Add("Register " & i.ToString)
        Next
        cboPNoutReg2.Items.Add("")
        For i As Integer = 39 To 72
            cboPNoutReg2.Items.Add("Register " & i.ToString)
        Next
        ' Mono's editable lists drop SelectedIndex once an entry is picked; these are read by index.
        For Each cbo As ComboBox In New ComboBox() {cboApp, cboPNoutReg, cboPNoutReg2, cboNICs}
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
        Next
        cboHWinpFunc.Items.AddRange(strHWinpFxn)
        cboHWoutFunc.Items.AddRange(strHWoutFxn)
        SetAssyObjCombos()
        LoadToolTip()

        cmdRefNICs_Click(cmdRefNICs, e)
        strInstDir = Application.StartupPath
        blnFinishFormLoad = True
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        csSock.Disconnect()
    End Sub

    ''' <summary>
    ''' Sends a packet to the unit: over the TCP connection, or connectionless when UDP is chosen.
    ''' Returns the bytes sent, 0 when nothing went out.
    ''' </summary>
    Private Function send_socket(ByVal data() As Byte, ByVal iMode As Integer, ByVal blnUpg As Boolean) As Integer
        Try
            If radProtoUDP.Checked Then
                csSock.Connectionless_send(l_EndPoint, data, blnUpg)
            Else
                Dim blnUp As Boolean = csSock.IsConnected()
                ' When not connected Send drops the data and raises Connected(False).
                csSock.Send(data)
                If Not blnUp Then Return 0
            End If
            lngTxPktCnt = lngTxPktCnt + 1
            frmTraffic.lblTxCnt.Text = lngTxPktCnt.ToString
            Return data.Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        If cmdConnect.Text = "Disconnect" Then
            csSock.Disconnect()
            Exit Sub
        End If
        Try
            netRemoteIP = IPAddress.Parse(cboIPAddy.Text.Trim)
            netRemotePort = CInt(txtPortNo.Text)
            l_EndPoint = New IPEndPoint(netRemoteIP, netRemotePort)
        Catch ex As Exception
            MsgBox("Enter the unit's IP address and port (502 or 503).", MsgBoxStyle.Critical, "Connect")
            Exit Sub
        End Try
        csSock.Bind(l_LocalEP)
        If radProtoTCP.Checked Then
            If csSock.Connect(l_EndPoint) Then
                cmdConnect.Text = "Disconnect"
                cmdConnect.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>Sends the Manual tab's Modbus/TCP packet: the MBAP header, then length - 1 PDU bytes.</summary>
    Private Sub cmdSend1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend1.Click
        Dim ucPDU() As Byte = {ucPDU_00val, ucPDU_01val, ucPDU_02val, ucPDU_03val, ucPDU_04val, ucPDU_05val, ucPDU_06val, ucPDU_07val, ucPDU_08val, ucPDU_09val}
        Dim iPDUlen As Integer = Math.Max(0, Math.Min(10, ucMBAP2valHI * 256 + ucMBAP2valLO - 1))
        Dim buf(6 + iPDUlen) As Byte
        buf(0) = ucMBAP0valHI
        buf(1) = ucMBAP0valLO
        buf(2) = ucMBAP1valHI
        buf(3) = ucMBAP1valLO
        buf(4) = ucMBAP2valHI
        buf(5) = ucMBAP2valLO
        buf(6) = ucMBAP3val
        Array.Copy(ucPDU, 0, buf, 7, iPDUlen)
        dblBeginTime = Microsoft.VisualBasic.Timer()
        send_socket(buf, 1, False)
    End Sub

    ''' <summary>
    ''' Reads an MBAP or PDU box, written 0x1A, &amp;H1A or 26, into its packet field. A value
    ''' that is no number or does not fit the field turns the box red and leaves the field.
    ''' </summary>
    Private Sub txtMBAP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMBAP0.TextChanged, txtMBAP1.TextChanged, txtMBAP2.TextChanged, txtMBAP3.TextChanged, txtPDU_00.TextChanged, txtPDU_01.TextChanged, txtPDU_02.TextChanged, txtPDU_03.TextChanged, txtPDU_04.TextChanged, txtPDU_05.TextChanged, txtPDU_06.TextChanged, txtPDU_07.TextChanged, txtPDU_08.TextChanged, txtPDU_09.TextChanged
        Dim txt As TextBox = CType(sender, TextBox)
        Dim iMax As Integer = 255
        Dim lVal As Long
        If txt Is txtMBAP0 Or txt Is txtMBAP1 Or txt Is txtMBAP2 Then iMax = 65535
        Try
            lVal = CLng(Replace(txt.Text.Trim, "0x", "&H", , , CompareMethod.Text))
        Catch
            lVal = -1
        End Try
        If lVal < 0 Or lVal > iMax Then
            txt.ForeColor = Color.Red
            Exit Sub
        End If
        txt.ForeColor = Color.Black
        Select Case True
            Case txt Is txtMBAP0 : ucMBAP0valHI = lVal \ 256 : ucMBAP0valLO = lVal And 255
            Case txt Is txtMBAP1 : ucMBAP1valHI = lVal \ 256 : ucMBAP1valLO = lVal And 255
            Case txt Is txtMBAP2 : ucMBAP2valHI = lVal \ 256 : ucMBAP2valLO = lVal And 255
            Case txt Is txtMBAP3 : ucMBAP3val = lVal
            Case txt Is txtPDU_00 : ucPDU_00val = lVal
            Case txt Is txtPDU_01 : ucPDU_01val = lVal
            Case txt Is txtPDU_02 : ucPDU_02val = lVal
            Case txt Is txtPDU_03 : ucPDU_03val = lVal
            Case txt Is txtPDU_04 : ucPDU_04val = lVal
            Case txt Is txtPDU_05 : ucPDU_05val = lVal
            Case txt Is txtPDU_06 : ucPDU_06val = lVal
            Case txt Is txtPDU_07 : ucPDU_07val = lVal
            Case txt Is txtPDU_08 : ucPDU_08val = lVal
            Case txt Is txtPDU_09 : ucPDU_09val = lVal
        End Select
    End Sub

    Private Sub txtLineCmd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLineCmd.TextChanged
        ' Each key has gone out already (KeyPress); Enter ends the line (CR LF, or LF alone in
        ' Mono's box), so the box starts over.
        If txtLineCmd.Text.EndsWith(vbLf) Then txtLineCmd.Text = ""
    End Sub

    Private Sub cboIOtest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIOtest.SelectedIndexChanged
        ' Blue until Set or Get confirms the value, as the other settings do.
        fraIOtest.ForeColor = Color.Blue
    End Sub

    Private Sub txtPNIOdn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPNIOdn.KeyPress
        ' A PROFINET device name holds lower-case letters, digits, '-' and '.'.
        e.KeyChar = Char.ToLower(e.KeyChar)
        If Not (Char.IsControl(e.KeyChar) Or e.KeyChar Like "[a-z0-9.-]") Then e.Handled = True
    End Sub

    Private Sub mnuEnableBroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnableBroadcast.Click
        mnuEnableBroadcast.Checked = Not mnuEnableBroadcast.Checked
        txtBroadcastAddy.Enabled = mnuEnableBroadcast.Checked
        cmdUDP_Brdcst.Enabled = mnuEnableBroadcast.Checked
    End Sub

    ''' <summary>Reduced I/O slot size (32 bytes): the output map stops at register 11.</summary>
    Private Sub SetPNIO_RISS(ByVal iRISS As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        lblO12.Enabled = (iRISS = 0)
        LoadToolTip(True, False)
    End Sub

    ''' <summary>The AES message: 0 logs in, 1 sets the password. It carries the IV and the block frmCrypto left.</summary>
    Public Sub AES_send_msg(ByVal ucMsgType As Byte)
        send_socket(AES_packet("AES", ucMsgType, AES_block()), 1, False)
    End Sub

    ''' <summary>The factory reset (1), with the unit's serial number as the version reply showed it.</summary>
    Public Sub AES_send_RSTmsg(ByVal ucMsgType As Byte)
        send_socket(AES_packet("RST", ucMsgType, System.Text.Encoding.ASCII.GetBytes(Mid(txtSNreq.Text, 5))), 1, False)
    End Sub

    ''' <summary>0 disables the cyber security, with the block of the log-in; 1 enables it again.</summary>
    Public Sub AES_send_DISABLEmsg(ByVal ucMsgType As Byte)
        send_socket(AES_packet("DIS", ucMsgType, AES_block()), 1, False)
    End Sub

    ''' <summary>146 ':', the three-letter tag and the message type, then the data.</summary>
    Private Function AES_packet(ByVal strTag As String, ByVal ucMsgType As Byte, ByVal ucData() As Byte) As Byte()
        Dim buf(5 + ucData.Length) As Byte
        buf(0) = 146
        buf(1) = &H3A
        System.Text.Encoding.ASCII.GetBytes(strTag, 0, 3, buf, 2)
        buf(5) = ucMsgType
        ucData.CopyTo(buf, 6)
        Return buf
    End Function

    ''' <summary>The IV, then the first 128 bytes of the encrypted block (the padding block stays out).</summary>
    Private Function AES_block() As Byte()
        Dim ucBlock(AES_BLOCKLEN + AES_DATA_SIZE + 1) As Byte
        Array.Copy(g_aryGUIaesIV, ucBlock, AES_BLOCKLEN + 1)
        Array.Copy(g_ucResult, 0, ucBlock, AES_BLOCKLEN + 1, AES_DATA_SIZE + 1)
        Return ucBlock
    End Function

    ''' <summary>Sends 145 ':' 'P' 1, base, modulus and the 16 public keys; returns -1 once they went out.</summary>
    Private Function DH_send_pub_key() As Integer
        Dim buf(21) As Byte
        buf(0) = 145
        buf(1) = &H3A
        buf(2) = &H50
        buf(3) = 1
        buf(4) = g_ucPbase
        buf(5) = g_ucPmodu
        g_aryGUIpubKy.CopyTo(buf, 6)
        If send_socket(buf, 1, False) > 0 Then Return -1
        Return 0
    End Function
End Class
