Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each combo turns red when its text is missing from the allowed list for its data type. Any
    ''' failure disables cmdSetAsyObj. Errors are shown in a message box.
    ''' </summary>
    Private Sub VerifyASObjVals()
        Dim j As Integer
        Dim i As Integer = 0
        Try
            ' The button is enabled first and each failing group below disables it. It ends
            ' enabled only when blnFreshConn is False and every group passes.
            If blnFreshConn = False Then cmdSetAsyObj.Enabled = True

            'check BIN1=0,BINS2=0
            ' This counts boxes whose text is in the list, not list entries, so two boxes
            ' showing the same entry reach 2.
            i = CountListed(strBITary100, cboAOins100_0.Text, cboAOins100_1.Text) 'flag for 2 values found here
            If i = 2 Then
                cboAOins100_0.ForeColor = Color.Black
                cboAOins100_1.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins100_0.ForeColor = Color.Red
                cboAOins100_1.ForeColor = Color.Red
            End If

            i = 0
            For j = 0 To strU8ary100.Length - 1
                If strU8ary100(j) = cboAOins100_2.Text Then
                    ' This sets the flag rather than counting, so repeated list entries cannot
                    ' push it past 1.
                    i = 1
                End If
            Next
            If i = 1 Then
                cboAOins100_2.ForeColor = Color.Black
            Else
                cboAOins100_2.ForeColor = Color.Red
                cmdSetAsyObj.Enabled = False
            End If

            i = 0
            i = CountListed(strI32ary100, cboAOins100_5.Text, cboAOins100_6.Text, cboAOins100_7.Text)
            If i = 3 Then
                cboAOins100_5.ForeColor = Color.Black
                cboAOins100_6.ForeColor = Color.Black
                cboAOins100_7.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins100_5.ForeColor = Color.Red
                cboAOins100_6.ForeColor = Color.Red
                cboAOins100_7.ForeColor = Color.Red
            End If


            'for instance 112

            'dint
            i = 0
            i = CountListed(strI32ary112, cboAOins112_0.Text, cboAOins112_1.Text, _
             cboAOins112_2.Text, cboAOins112_3.Text, cboAOins112_8.Text, cboAOins112_9.Text, _
             cboAOins112_10.Text)
            ' All seven boxes need text found in the list. The U8 group below works the same
            ' way and needs five.
            If i = 7 Then
                cboAOins112_0.ForeColor = Color.Black
                cboAOins112_1.ForeColor = Color.Black
                cboAOins112_2.ForeColor = Color.Black
                cboAOins112_3.ForeColor = Color.Black
                cboAOins112_8.ForeColor = Color.Black
                cboAOins112_9.ForeColor = Color.Black
                cboAOins112_10.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins112_0.ForeColor = Color.Red
                cboAOins112_1.ForeColor = Color.Red
                cboAOins112_2.ForeColor = Color.Red
                cboAOins112_3.ForeColor = Color.Red
                cboAOins112_8.ForeColor = Color.Red
                cboAOins112_9.ForeColor = Color.Red
                cboAOins112_10.ForeColor = Color.Red
            End If


            'u8
            i = 0
            i = CountListed(strU8ary112, cboAOins112_4.Text, cboAOins112_5.Text, _
             cboAOins112_6.Text, cboAOins112_11.Text, cboAOins112_12.Text)
            If i = 5 Then
                cboAOins112_4.ForeColor = Color.Black
                cboAOins112_5.ForeColor = Color.Black
                cboAOins112_6.ForeColor = Color.Black
                cboAOins112_11.ForeColor = Color.Black
                cboAOins112_12.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins112_4.ForeColor = Color.Red
                cboAOins112_5.ForeColor = Color.Red
                cboAOins112_6.ForeColor = Color.Red
                cboAOins112_11.ForeColor = Color.Red
                cboAOins112_12.ForeColor = Color.Red
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each typed key with a code up to 255 is echoed to the window when local echo is on, then
    ''' sent as a single byte. Other keys are not accepted.
    ''' </summary>
    Private Sub txtLineCmd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtLineCmd.KeyPress
        'send key presses via UART
        Dim nullArr(0) As Byte

        If AscW(e.KeyChar) > 255 Then
            e.Handled = True
            Exit Sub
        End If

        If chkLocalEcho.Checked Then
            rtxtComWin.Text = rtxtComWin.Text & e.KeyChar
        End If
        rtxtComWin.SelectionStart = rtxtComWin.Text.Length

        'populate byte array
        nullArr(0) = CByte(AscW(e.KeyChar))

        ' Every accepted key is sent as one byte, Backspace and Enter included as their character codes,
        ' whether or not local echo is on.
        send_socket(nullArr, 1, False)

        ' KeyPress runs before the key is added, so this tests the length without it. Each key has
        ' already been sent, so clearing the box does not affect what the device received.
        If txtLineCmd.TextLength >= 32500 Then
            txtLineCmd.Text = ""
        End If

    End Sub

    Private Sub cmdFC_2B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFC_2B.Click
        Build_DeviceID()
    End Sub


    ''' <summary>
    ''' One handler serves every read button. The button's Tag picks the register and the register
    ''' count.
    ''' </summary>
    Private Sub cmdReadMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cmdReadVI.Click, cmdReadVM.Click, cmdReadER.Click, _
    cmdReadP.Click, cmdReadV.Click, cmdReadA.Click, cmdReadD.Click, cmdReadMV.Click

        Dim tempTransID As Long = 1
        Dim sendBytes As String
        Dim tempText As String
        Dim tempByteArr() As Byte
        Dim tempU8 As Byte = &H1
        ' The 6 and 3 stay fixed for every read. Only tempIns changes: 2 registers for most
        ' values, 1 for motion abort.
        Dim tempU32 As UInt32 = &H6 '6
        Dim tempI32 As Byte = &H3
        Dim tempIns As Byte = &H1
        Dim tempAttr As Byte = &H0

        tempByteArr = New Byte(4) {}

        Try
            tempText = "0"   'Starting text value when creating packet for UART transmission
            'Which command is being pressed?
            Select Case Strings.Right(sender.tag, 2)
                Case "00" 'Active Control Register onboard velocity mode ((moveVelAccel()
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempIns = 2
                    tempText = txtACCL.Text
                Case "18" 'Active Control Register onboard velocity mode ((moveVelAccel()
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempIns = 2
                    tempText = txtDECL.Text
                Case "89" 'Get velocity initial (speed at start of move)
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempIns = 2
                    tempText = txtVI.Text
                Case "8B" 'Final velocity (speed at end of move)
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempIns = 2
                    tempText = txtVM.Text
                Case "4A" 'Get Motion Abort
                    tempIns = 1
                    sendBytes = Strings.Right(sender.tag, 2)
                Case "57" 'Get Move End Time
                    tempIns = 2
                    sendBytes = Strings.Right(sender.tag, 2)
                Case "85" 'Get Move Start Time
                    tempIns = 2
                    sendBytes = Strings.Right(sender.tag, 2)
                Case "21" 'Get Motion Error
                    tempIns = 2
                    sendBytes = Strings.Right(sender.tag, 2)
                Case Else
                    sendBytes = Strings.Right(sender.tag, 2)
            End Select

            ' This is kept at form level, so the register last read is still known after this
            ' handler returns.
            strCaller = Strings.Right(sender.tag, 2)
            ' The last two Tag characters are read as a hex register number, so "8B" gives 139. A
            ' Tag that is not hex gives 0. Only the low address byte is set and the high byte is
            ' 0, so registers above 255 cannot be reached here.
            tempU8 = Val("&H" & sendBytes)

            ' A non-numeric transaction ID keeps the default of 1.
            If IsNumeric(txtMotTransID.Text) Then tempTransID = txtMotTransID.Text

            'SetMBpacket([transID], unitID, Pro, funcC, bytCo, regHi, regLo, reg#Hi, reg#Lo, datBytC, d1, d2, d3, d4)
            SetMBpacket(tempTransID, 0, tempU32, 1, tempI32, 0, tempU8, 0, tempIns, tempAttr, 0, 0, 0, 0)

            ' This must stay after SetMBpacket so the send handler sends the packet just built.
            Call cmdSend1_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    '+++++++++++++++++++++++++++++ WRITES +++++++++++++++++++++++++++++
    Private Sub cmdWriteMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteD.Click, cmdWriteMA.Click, cmdWriteMR.Click, _
     cmdWriteVM.Click, cmdWriteVI.Click, cmdWriteSL.Click, cmdWriteER.Click, cmdWriteA.Click

        ' One handler serves every write button. The Tag picks the register and the text box whose
        ' value is written.
        Dim tempTransID As Long = 1
        Dim sendBytes As String
        Dim tempText As String  'used to input text value to network packet
        Dim tempByteArr() As Byte
        Dim tempU8 As Byte = &H1
        Dim tempU32 As UInt32 = &H0
        Dim tempI32 As Byte = &H10
        Dim tempIns As Byte = &H1
        Dim tempAttr As Byte = &H0

        tempByteArr = New Byte(4) {}

        Try
            tempText = "0"   'Starting text value when creating packet for UART transmission
            'Which command is being pressed?
            Select Case Strings.Right(sender.tag, 2)
                Case "00" 'Active Control Register onboard velocity mode ((moveVelAccel()
                    sendBytes = Strings.Right(sender.tag, 2)
                    ' The third argument is 7 plus twice tempIns: 11 for the two-register values
                    ' here, 9 for the one-register motion error. Change it together with tempIns.
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtACCL.Text
                Case "18" 'Active Control Register onboard velocity mode ((moveVelAccel()
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtDECL.Text
                Case "89" 'Get velocity initial (speed at start of move)
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtVI.Text
                Case "8B" 'Final velocity (speed at end of move)
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtVM.Text
                Case "43" 'Move Accel
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtMA.Text
                Case "46" 'Move Decel
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtMR.Text
                Case "78" 'Slow Velocity
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &HB '11
                    tempIns = 2
                    tempText = txtSL.Text
                Case "21" 'Motion Error
                    sendBytes = Strings.Right(sender.tag, 2)
                    tempU32 = &H9 '9
                    tempIns = 1
                    tempText = txtER.Text
                Case Else
                    sendBytes = Strings.Right(sender.tag, 2)
            End Select

            tempU8 = Val("&H" & sendBytes)

            If IsNumeric(txtMotTransID.Text) Then tempTransID = txtMotTransID.Text

            ' Val reads only a leading number, so "abc" writes 0 and "12abc" writes 12. Its Double
            ' is rounded to an Integer, and a value outside the Integer range raises an
            ' OverflowException, which the Catch shows.
            tempByteArr = intToByteArray(Val(tempText))
            'SetMBpacket([transID], unitID, Pro, funcC, bytCo, regHi, regLo, reg#Hi, reg#Lo, datBytC, d1, d2, d3, d4)

            If tempIns > 1 Then
                ' On a little-endian machine GetBytes returns the low byte first, so the order 1,
                ' 0, 3, 2 sends the low word first, each word high byte first. For 100000
                ' (&H000186A0) the bytes A0 86 01 00 go out as 86 A0 00 01.
                SetMBpacket(tempTransID, 0, tempU32, 1, tempI32, 0, tempU8, 0, tempIns, (tempIns * 2), tempByteArr(1), tempByteArr(0), tempByteArr(3), tempByteArr(2))
            Else
                ' The one-register path overwrites the first two bytes with the low 16 bits taken
                ' from Val.
                tempByteArr(0) = Val(tempText) And &HFF 'lsB so its sent fist for storage into byte 1
                ' Only the low 16 bits are kept: 300 (&H12C) goes out as 01 2C, and 70000
                ' (&H11170) goes out as &H1170.
                tempByteArr(1) = (Val(tempText) And &HFF00) >> 8 'msB
                SetMBpacket(tempTransID, 0, tempU32, 1, tempI32, 0, tempU8, 0, tempIns, (tempIns * 2), tempByteArr(1), tempByteArr(0), 0, 0)
            End If


            Call cmdSend1_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' This returns four bytes in the machine's byte order, as given by
    ''' BitConverter.IsLittleEndian.
    ''' </summary>
    Public Function intToByteArray(ByVal intValue As Integer) As [Byte]()
        Dim buffer As [Byte]() = BitConverter.GetBytes(intValue)
        Return buffer
    End Function

    Private Function CountListed(ByVal list As Array, ByVal ParamArray texts() As String) As Integer
        Dim n As Integer = 0
        For Each t As String In texts
            If Array.IndexOf(list, t) >= 0 Then n += 1
        Next
        Return n
    End Function


End Class
