Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdClearText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearText.Click
        rtxtComWin.Text = ""
    End Sub

    ''' <summary>The TCP inactivity timeout comes with the network configuration (bytes 24-25).</summary>
    Private Sub cmdTCP_TMO_get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTCP_TMO_get.Click
        fraTCP_INAC_TMO.ForeColor = Color.Blue
        Call cmdIPaddyread_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The frame is 8 bytes: 135 (the byte that marks the timeout in the configuration reply),
    ''' 58, the four characters of "6102", 58, then the timeout in seconds.
    ''' </summary>
    Private Sub cmdTCP_TMO_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTCP_TMO_set.Click
        Dim strPASSWORD As String = "6102"
        Dim buf(7) As Byte
        Try
            fraTCP_INAC_TMO.ForeColor = Color.Blue
            buf(0) = 135
            buf(1) = 58
            buf(2) = CByte(Asc(Mid$(strPASSWORD, 1, 1)))
            buf(3) = CByte(Asc(Mid$(strPASSWORD, 2, 1)))
            buf(4) = CByte(Asc(Mid$(strPASSWORD, 3, 1)))
            buf(5) = CByte(Asc(Mid$(strPASSWORD, 4, 1)))
            buf(6) = 58
            buf(7) = cboTCP_TMO.SelectedIndex
            send_socket(buf, 1, False)
        Catch ex As Exception
            fraTCP_INAC_TMO.ForeColor = Color.Red
        End Try
    End Sub

    Private Sub cmdGetPNIOtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetPNIOtest.Click
        fraPNIOtest.ForeColor = Color.Blue
        Call cmdIPaddyread_Click(sender, e)
    End Sub

    ''' <summary>As cmdSetIOtest: 134, 58, "6102", 58, then 1 for the connection test on.</summary>
    Private Sub cmdSetPNIOtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPNIOtest.Click
        Dim str062IT As String = "6102"
        Dim IOstat(7) As Byte
        Try
            fraPNIOtest.ForeColor = Color.Blue
            IOstat(0) = 134
            IOstat(1) = 58
            IOstat(2) = CByte(Asc(Mid$(str062IT, 1, 1)))
            IOstat(3) = CByte(Asc(Mid$(str062IT, 2, 1)))
            IOstat(4) = CByte(Asc(Mid$(str062IT, 3, 1)))
            IOstat(5) = CByte(Asc(Mid$(str062IT, 4, 1)))
            IOstat(6) = 58
            If cboPNIOtest.SelectedIndex = 1 Then IOstat(7) = 1 Else IOstat(7) = 0
            send_socket(IOstat, 1, False)
        Catch ex As Exception
            fraPNIOtest.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>As the toggle-bit request: 137 (message), 58, "RIS", then "r" to read or 0/1 to set.</summary>
    Private Sub cmdRISSget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRISSget.Click, cmdRISSset.Click
        Dim send_data() As Byte = {137, 58, &H52, &H49, &H53, &H72}
        Try
            If sender Is cmdRISSset Then
                If cboRISS.SelectedIndex = 1 Then send_data(5) = 1 Else send_data(5) = 0
            End If
            fraRISSslot.ForeColor = Color.Blue
            send_socket(send_data, 1, False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>Puts the default code of each register (strIOdataDef) on its label, to be Set; fixed captions stay.</summary>
    Private Sub cmdPNIOdef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPNIOdef.Click
        For Each cCntrl As Control In tabIOouts.Controls.Cast(Of Control).Concat(tabIOins.Controls.Cast(Of Control))
            If TypeOf cCntrl Is Label AndAlso Microsoft.VisualBasic.Left(cCntrl.Tag, 1) = "l" Then
                If Len(cCntrl.Text) <= 3 Or cCntrl.Text = "null" Then
                    cCntrl.Text = strIOdataDef(CInt(Mid(cCntrl.Tag, 2)))
                    cCntrl.ForeColor = Color.Blue
                    cmdPNIOset.Enabled = True
                End If
            End If
        Next
    End Sub

    Private Sub cmdPNIO_dn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPNIO_dn_help.Click
        MsgBox("The PROFINET IO device name: up to 32 characters, lower-case letters, digits, '-' and '.'." & vbNewLine & _
               "Write it, then reset or cycle power on the drive.", MsgBoxStyle.Information, "Profinet IO Device Name")
    End Sub

    ''' <summary>Asks the unit for its I/O setup; the reply's lines go to the status box, up to input 4 (Parse_hw_get).</summary>
    Private Sub cmdHWget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHWget.Click
        rtxtStat.Text = ""
        blnHWisFound = False
        blnHWerChk = False
        SendHWline("PR OS,IS")
    End Sub

    ''' <summary>
    ''' Sets an input (IS=) or output (OS=): number, function and active level (each the number
    ''' before the colon of the entry, Parse_cbo_Idx); the reply's Er:n is read by Parse_hw_set.
    ''' </summary>
    Private Sub cmdHWinpSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHWinpSet.Click, cmdHWoutSet.Click
        Dim strCmd As String
        If sender Is cmdHWinpSet Then
            strCmd = "IS=" & cboHWinpNo.Text & "," & Parse_cbo_Idx(cboHWinpFunc.Text) & "," & Parse_cbo_Idx(cboInpActv.Text)
        Else
            strCmd = "OS=" & cboHWoutpNo.Text & "," & Parse_cbo_Idx(cboHWoutFunc.Text) & "," & Parse_cbo_Idx(cboHWoutActv.Text)
        End If
        blnHWerChk = True
        SendHWline(strCmd)
    End Sub

    Private Sub SendHWline(ByVal strCmd As String)
        send_socket(System.Text.Encoding.ASCII.GetBytes(strCmd & vbCr), 1, False)
    End Sub

    Private Sub btnRstDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRstDrive.Click
        ResetFirmware()
    End Sub
End Class
