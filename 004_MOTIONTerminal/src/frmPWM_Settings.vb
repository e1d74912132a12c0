''' <summary>
''' Lets the user read, edit and write back the four PWM values of an attached module (mask, period,
''' sfreq and ctl), over the form's own serial port or a TCP socket. Get_Disp_PWM_Settings either
''' queries the module with "pr pw" or takes a supplied "a, b, c, d" line from a motor preset or a
''' file. It then spreads the values over the editors: the mask and sfreq as two nibbles each, and
''' ctl as single bit boxes. Edit handlers set bits in iChanges and make bold each field that
''' differs from the last read or written values, and OK sends "pw = ..." and reads back. If the
''' terminal window holds the port, it is released before each exchange and reconnected after.
''' </summary>
Public Class frmPWM_Settings
    'used by setting controls from external threads
    Delegate Sub WriteRXDelegate(ByVal strMsg As String)      'must match the declared function
    Delegate Sub WriteTXDelegate(ByVal strMsg As String)      'must match the declared function
    'used to stop processing changes from causing changes
    '  ie the revers value updating the forward, and the reave
    Dim bProcessing As Boolean
    ''' <summary>
    ''' Bit flags of unsaved edits: &amp;H1 mask, &amp;H2 period, &amp;H4 sfreq, &amp;H8 ctl;
    ''' SET_Changes enables OK while any bit is set.
    ''' </summary>
    Dim iChanges As Integer
    ''' <summary>
    ''' Working copies of the four values, filled by parsing a reply or a preset and by OK.
    ''' </summary>
    Dim iPWMCtl As Integer
    Dim iPWMMsk As Integer
    Dim iPWMPer As Integer
    Dim iPWMSfreq As Integer
    ''' <summary>
    ''' Values last read from the module or last sent by OK; the text and period editors turn bold
    ''' when they differ from these.
    ''' </summary>
    Dim iCurPWMCtl As Integer
    Dim iCurPWMMsk As Integer
    Dim iCurPWMPer As Integer
    Dim iCurPWMSfreq As Integer
    ''' <summary>
    ''' True only after a successful module query, so a preset or file line never overwrites the
    ''' iCur values.
    ''' </summary>
    Dim bSetCurrent As Boolean = False
    ''' <summary>
    ''' Cleared by Delay_MSec and set by Timer3_Tick to end its wait loop.
    ''' </summary>
    Dim bDelayDone As Boolean
    Dim bReading As Boolean
    ''' <summary>
    ''' Baseline state of ctl bits 0 to 7, taken when a display is not marked as changed; each bit
    ''' box is bold while its value differs from its entry.
    ''' </summary>
    Dim bCtlBits(8) As Boolean
    ''' <summary>
    ''' Baseline nibbles: iRev/iFor are the high and low nibble of the mask, iMax/iMin those of
    ''' sfreq, used to bold the four up-down editors.
    ''' </summary>
    Dim iFor As Integer
    Dim iRev As Integer
    Dim iMax As Integer
    Dim iMin As Integer
    ''' <summary>
    ''' True while this form's own port or socket is open, so Get_Disp_PWM_Settings does not open it
    ''' twice.
    ''' </summary>
    Dim bConnected As Boolean = False

    ''' <summary>
    ''' Remembers that the terminal window held the port when this form took it, so the matching
    ''' reconnect is made on read completion or Cancel.
    ''' </summary>
    Dim bTermCnctd As Boolean = False

    Private WithEvents WinSock As New modEthernet.ClientSocket
    Dim EndPt As System.Net.IPEndPoint

    Private Sub frmPWM_Settings_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Unchecks the menu entry that opened the form and keeps its position, so the next Load
        ' can restore it.
        frmVELLENOTerminal.mnuMotorPWMSettings.Checked = False
        PWM_LEFT = Me.Left
        PWM_TOP = Me.Top
    End Sub
    Private Sub frmPWM_Settings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing with the window frame goes through the same Dispose path as Cancel.
        Me.Dispose()
    End Sub
    Private Sub frmPWM_Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = frmVELLENOTerminal.Icon
        frmVELLENOTerminal.mnuMotorPWMSettings.Checked = True

        ' Only the SM6620 PWM speed device type is served; any other device gets a message, the
        ' timers are stopped and the form is disposed.
        If ANSI_Win(iActiveCom).Device = e_DevType.PWM_SPEED_SM6620 Then
            With spPWMSettings
                ' The serial port copies the active terminal's port number and baud rate, fixed at
                ' 8 data bits, no parity, one stop bit.
                .PortName = "Com" & ANSI_Win(iActiveCom).Port.ToString
                .BaudRate = Val(ANSI_Win(iActiveCom).Settings)
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
            End With

            ShowCommSettings()

            Left = PWM_LEFT
            Top = PWM_TOP
            ' The form is shown and painted before the blocking read below, so the user sees it
            ' while the module is queried.
            Show()
            Application.DoEvents()

            If ANSI_Win(iActiveCom).Connected Then
                bTermCnctd = True
                ' The terminal window must give up the port before this form opens it; the 500 ms
                ' delay lets that finish.
                NT(iActiveCom).CTLt.Connect_Comm(False)
                Delay_MSec(500)
            End If

            Clear_Bolds()
            ' Empty string means read from the module; False makes the values read the new
            ' baseline for bolding.
            Get_Disp_PWM_Settings("", False)
        Else
            MDMsgBox("Illegal Device", MsgBoxStyle.Exclamation + vbOKOnly, "Wrong Device", False, "")
            Timer3.Stop()
            Timer4.Stop()
            Timer5.Stop()
            Dispose()
        End If

    End Sub
    Private Sub Clear_Bolds()
        nudMSK_REV.Font = New Font(nudMSK_REV.Font, FontStyle.Regular)
        nudMSK_FOR.Font = New Font(nudMSK_FOR.Font, FontStyle.Regular)
        txtMSK.Font = New Font(txtMSK.Font, FontStyle.Regular)
        nudPER.Font = New Font(nudPER.Font, FontStyle.Regular)
        nudSFRQ_MAX.Font = New Font(nudSFRQ_MAX.Font, FontStyle.Regular)
        nudSFRQ_MIN.Font = New Font(nudSFRQ_MIN.Font, FontStyle.Regular)
        txtSFRQ.Font = New Font(txtSFRQ.Font, FontStyle.Regular)
        txtCTL_B0.Font = New Font(txtCTL_B0.Font, FontStyle.Regular)
        txtCTL_B1.Font = New Font(txtCTL_B1.Font, FontStyle.Regular)
        txtCTL_B2.Font = New Font(txtCTL_B2.Font, FontStyle.Regular)
        txtCTL_B3.Font = New Font(txtCTL_B3.Font, FontStyle.Regular)
        txtCTL_B4.Font = New Font(txtCTL_B4.Font, FontStyle.Regular)
        txtCTL_B5.Font = New Font(txtCTL_B5.Font, FontStyle.Regular)
        txtCTL_B7.Font = New Font(txtCTL_B7.Font, FontStyle.Regular)
        txtCTL.Font = New Font(txtCTL.Font, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' strPWM empty queries the module, otherwise it is a "mask, period, sfreq, ctl" line to show;
    ''' bChanged True keeps the existing nibble and bit baselines so the new values show bold where
    ''' they differ.
    ''' </summary>
    Private Sub Get_Disp_PWM_Settings(ByVal strPWM As String, ByVal bChanged As Boolean)

        Dim bTempEcho As Boolean = False
        Dim bEcho As Boolean

        bReading = True
        UseWaitCursor = True
        ' Assumed bad until a reply line without "?" is parsed; the early exit below depends on
        ' this.
        bPWM_BadComm = True

        bSetCurrent = False
        ' Bit 0 of the ctl value shown before this call, kept so a supplied line cannot change it.
        If iPWMCtl And &H1 Then
            bEcho = True
        Else
            bEcho = False
        End If

        If strPWM.Length = 0 Then
            ' Opens the link only when the caller has not already done so (OK and Recall open it
            ' first).
            If Not bConnected Then Connect_Comm(True)
            strPWM_View_Response = ""
            ' "^M" is turned into a carriage return by Send_Command; the reply is gathered into
            ' strPWM_View_Response by the receive handlers during the delays.
            Send_Command("pr pw^M")

            Delay_MSec(50)
            If strPWM_View_Response.Length > 0 Then
                Dim istart As Integer
                Dim istop As Integer
                ' Proceeds only if a second CRLF follows the first, so a complete second line
                ' exists.
                If InStr(InStr(1, strPWM_View_Response, vbCrLf) + 2, strPWM_View_Response, vbCrLf) > 0 Then
                    istart = InStr(1, strPWM_View_Response, vbCrLf) + 2
                    istop = InStr(istart, strPWM_View_Response, vbCrLf)
                    ' The value is the second line of the reply, between the first and second
                    ' CRLF; the first line is taken as the echoed command.
                    strPWM = Trim(Mid$(strPWM_View_Response, istart, istop - istart))
                    ' A "?" anywhere in the reply is treated as an error; the module is then asked
                    ' for its error value with "pr er" and that is parsed the same way.
                    If InStr(strPWM_View_Response, "?") Then
                        strPWM_View_Response = ""
                        Send_Command("pr er^M")
                        Delay_MSec(50)
                        If InStr(InStr(1, strPWM_View_Response, vbCrLf) + 2, strPWM_View_Response, vbCrLf) > 0 Then
                            istart = InStr(1, strPWM_View_Response, vbCrLf) + 2
                            istop = InStr(istart, strPWM_View_Response, vbCrLf)
                            strPWM = Trim(Mid$(strPWM_View_Response, istart, istop - istart))
                            If strPWM.Length > 0 Then
                                ' An error value of "37" gets its own message; any other non-empty
                                ' value gets the generic communication error.
                                If strPWM = "37" Then
                                    MDMsgBox("Not Connected to an LMMxM Module!", MsgBoxStyle.Exclamation + vbOKOnly, "Error", False, "")

                                Else
                                    MDMsgBox("Communication Error!" & vbCrLf & "Verify connections and try again.", MsgBoxStyle.Exclamation + vbOKOnly, "No Response", False, "")
                                End If
                            Else
                                MDMsgBox("No Response from LMMxM Module!" & vbCrLf & "Verify connections and try again.", MsgBoxStyle.Exclamation + vbOKOnly, "No Response", False, "")
                            End If
                        Else
                            MDMsgBox("No Response from LMMxM Module!" & vbCrLf & "Verify connections," & vbCrLf & "and try again.", MsgBoxStyle.Exclamation + vbOKOnly, "No Response", False, "")
                        End If
                    Else
                        tsslMessages.Text = "Pw = " & strPWM
                        bPWM_BadComm = False
                    End If
                Else
                    MDMsgBox("Error response from LMMxM Module!" & vbCrLf & "Verify connections and try again.", MsgBoxStyle.Exclamation + vbOKOnly, "Error Response", False, "")
                End If
            Else
                MDMsgBox("No Response from LMMxM Module!" & vbCrLf & "Verify connections and try again.", MsgBoxStyle.Exclamation + vbOKOnly, "No Response", False, "")
            End If
            ' The link is always closed after a query, whether or not it succeeded.
            Connect_Comm(False)
            Delay_MSec(500)
            ' Reconnects the terminal only if it held the port before and is not already
            ' connected.
            If bTermCnctd And Not ANSI_Win(iActiveCom).Connected Then
                NT(iActiveCom).CTLt.Connect_Comm(True)
                Delay_MSec(500)
            End If
            UseWaitCursor = False
            ' On any failure the editors keep their previous values and nothing below runs.
            If bPWM_BadComm Then Exit Sub
            bSetCurrent = True
        Else
            ' A supplied line goes through the bit 0 override below.
            bTempEcho = True
        End If
        If strPWM.Length > 0 Then
            Dim lPtrA As Integer
            Dim lPtrB As Integer
            ' Parsing assumes ", " separators: each next field starts two characters after a
            ' comma. For "17, 100, 35, 1" the commas are at 3, 8 and 12, giving 17,
            ' Mid(5,3)="100", Mid(10,2)="35" and Mid(14,1)="1".
            lPtrA = InStr(1, strPWM, ",")
            ' Val stops at the comma, so taking the comma with the first field does no harm.
            iPWMMsk = Val(Mid$(strPWM, 1, lPtrA))

            lPtrB = lPtrA + 2
            lPtrA = InStr(lPtrB, strPWM, ",")
            iPWMPer = Val(Mid$(strPWM, lPtrB, lPtrA - lPtrB))

            lPtrB = lPtrA + 2
            lPtrA = InStr(lPtrB, strPWM, ",")
            iPWMSfreq = Val(Mid$(strPWM, lPtrB, lPtrA - lPtrB))

            lPtrB = lPtrA + 2
            ' The last field runs to the end of the line.
            lPtrA = strPWM.Length + 1
            iPWMCtl = Val(Mid$(strPWM, lPtrB, lPtrA - lPtrB))
            If bTempEcho Then
                If bEcho Then
                    ' Keeps ctl bit 0 as it was before the call: set when it was set, cleared (and
                    ' bits above 7 dropped by &HFE) when it was not.
                    iPWMCtl = iPWMCtl Or &H1
                Else
                    iPWMCtl = iPWMCtl And &HFE
                End If
            End If
        End If
        If bSetCurrent Then
            iCurPWMMsk = iPWMMsk
            iCurPWMPer = iPWMPer
            iCurPWMSfreq = iPWMSfreq
            iCurPWMCtl = iPWMCtl
        End If
        If Not bChanged Then
            ' Example: mask 17 (&H11) gives iRev = 16/16 = 1 and iFor = 1; sfreq 35 (&H23) gives
            ' iMax = 2 and iMin = 3.
            iRev = (iPWMMsk And &HF0) / 16
            iFor = iPWMMsk And &HF
        End If
        ' Setting the text raises txtMSK_TextChanged, which moves the two nibble editors and sets
        ' the change flag and bolding.
        txtMSK.Text = iPWMMsk.ToString
        nudPER.Value = iPWMPer
        If Not bChanged Then
            iMax = (iPWMSfreq And &HF0) / 16
            iMin = iPWMSfreq And &HF
        End If
        txtSFRQ.Text = iPWMSfreq.ToString
        If Not bChanged Then
            Dim iPtr As Integer
            Dim iVal As Integer
            For iPtr = 0 To 7
                ' Tests each of bits 0 to 7 of ctl; any nonzero result is stored as True.
                iVal = iPWMCtl And 2 ^ iPtr
                If iVal > 0 Then iVal = 1
                bCtlBits(iPtr) = CBool(iVal)
            Next
        End If
        txtCTL.Text = iPWMCtl.ToString
        ' Redraws every bit box from txtCTL after the baseline may have moved.
        Set_PWM_Bits(True)
        UseWaitCursor = False
    End Sub
    Private Sub ShowCommSettings()
        ' Status bar shows the remote IP address in TCP mode, otherwise the port number and baud
        ' rate.
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iActiveCom).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iActiveCom).Port.ToString & " : " & spPWMSettings.BaudRate.ToString
        End If
    End Sub
    ''' <summary>
    ''' Sends a string one character at a time so the terminal's per-character and per-line delays
    ''' can be applied on serial links; errors are reported once and end the send.
    ''' </summary>
    Friend Sub Send_To_Comm(ByVal strData As String, ByVal bDelay As Boolean)
        On Error Resume Next
        Dim iPtrA As Integer
        Dim strA As String
        Dim lLen As Integer

        lLen = Len(strData)
        For iPtrA = 1 To lLen
            tsslTx.Text = "•"
            strA = Mid(strData, iPtrA, 1)
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                ' In TCP mode the call passes strData rather than the single character.
                WinSock.Send(System.Text.Encoding.GetEncoding(0).GetBytes(strData))
            Else
                spPWMSettings.Write(strA)
            End If

            If Err.Number > 0 Then
                MDMsgBox(Err.Description, MsgBoxStyle.Information, "", False, "")
                On Error GoTo 0
                Exit Sub
            End If

            If bDelay Then
                If Not ANSI_Win(iActiveCom).TCPIPEnabled Then
                    ' After the terminator character the line delay plus 10 ms is used; any other
                    ' character waits CharDelay; both apply only to serial links.
                    If strA = strTerminator Then
                        If ANSI_Win(iActiveCom).LineDelay > 0 Then
                            Delay_MSec(ANSI_Win(iActiveCom).LineDelay + 10)
                        End If
                    Else
                        If ANSI_Win(iActiveCom).CharDelay > 0 Then
                            Delay_MSec(ANSI_Win(iActiveCom).CharDelay)
                        End If
                    End If
                End If
            End If
        Next
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Shared by both mask nibble editors: rebuilds the mask as REV*16 + FOR, e.g. REV 2 and FOR 5
    ''' give 37, and writes it to txtMSK, whose handler updates iChanges.
    ''' </summary>
    Private Sub nudMSK_REV_FOR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMSK_FOR.ValueChanged, nudMSK_REV.ValueChanged
        Dim iVal As Integer
        If Not bProcessing Then
            bProcessing = True
            iVal = (nudMSK_REV.Value * 16) + nudMSK_FOR.Value
            txtMSK.Text = iVal.ToString
            With nudMSK_FOR
                ' Each nibble editor is bold while it differs from the baseline nibble, not from
                ' iCurPWMMsk.
                If .Value <> iFor Then
                    .Font = New Font(.Font, FontStyle.Bold)
                Else
                    .Font = New Font(.Font, FontStyle.Regular)
                End If
            End With
            With nudMSK_REV
                If .Value <> iRev Then
                    .Font = New Font(.Font, FontStyle.Bold)
                Else
                    .Font = New Font(.Font, FontStyle.Regular)
                End If
            End With
            bProcessing = False
        End If
    End Sub
    Private Sub txtMSK_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSK.TextChanged
        ' Set without a check, so the nibble editors moved below do not write back into this box;
        ' it is cleared at the end even when a nibble handler is still running on the outer call.
        bProcessing = True
        With txtMSK
            Dim iVal As Integer
            iVal = Val(.Text)
            ' Values over 255 are shown in red; the mask change flag is cleared and the nibble
            ' editors are left unchanged.
            If iVal > 255 Then
                iChanges = iChanges And &H1FE
                .ForeColor = Color.Red
            Else
                If iVal = iCurPWMMsk Then
                    iChanges = iChanges And &H1FE
                    .Font = New Font(.Font, FontStyle.Regular)
                Else
                    iChanges = iChanges Or &H1
                    .Font = New Font(.Font, FontStyle.Bold)
                End If
                ' Splits the byte back into nibbles; e.g. 37 gives REV 2 and FOR 5.
                nudMSK_REV.Value = (iVal And &HF0) / 16
                nudMSK_FOR.Value = iVal And &HF
                With nudMSK_FOR
                    If .Value <> iFor Then
                        .Font = New Font(.Font, FontStyle.Bold)
                    Else
                        .Font = New Font(.Font, FontStyle.Regular)
                    End If
                End With
                With nudMSK_REV
                    If .Value <> iRev Then
                        .Font = New Font(.Font, FontStyle.Bold)
                    Else
                        .Font = New Font(.Font, FontStyle.Regular)
                    End If
                End With
                Set_Changes()
            End If
        End With
        bProcessing = False
    End Sub
    ''' <summary>
    ''' Period is a single editor compared directly with iCurPWMPer, setting or clearing change flag
    ''' &amp;H2.
    ''' </summary>
    Private Sub nudPER_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPER.ValueChanged
        If Not bProcessing Then
            bProcessing = True
            If CInt(nudPER.Value) <> iCurPWMPer Then
                iChanges = iChanges Or &H2
                nudPER.Font = New Font(nudPER.Font, FontStyle.Bold)
            Else
                iChanges = iChanges And &H1FD
                nudPER.Font = New Font(nudPER.Font, FontStyle.Regular)
            End If
            Set_Changes()
            bProcessing = False
        End If
    End Sub
    Private Sub nudSFRQ_MAX_MIN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSFRQ_MAX.ValueChanged, nudSFRQ_MIN.ValueChanged
        Dim iVal As Integer
        If Not bProcessing Then
            bProcessing = True
            ' Sfreq is rebuilt as MAX*16 + MIN the same way as the mask; txtSFRQ_TextChanged then
            ' sets flag &H4.
            iVal = (nudSFRQ_MAX.Value * 16) + nudSFRQ_MIN.Value
            txtSFRQ.Text = iVal.ToString
            With nudSFRQ_MAX
                If .Value <> iMax Then
                    .Font = New Font(.Font, FontStyle.Bold)
                Else
                    .Font = New Font(.Font, FontStyle.Regular)
                End If
            End With
            With nudSFRQ_MIN
                If .Value <> iMin Then
                    .Font = New Font(.Font, FontStyle.Bold)
                Else
                    .Font = New Font(.Font, FontStyle.Regular)
                End If
            End With
            bProcessing = False
        End If
    End Sub
    ''' <summary>
    ''' Same rules as txtMSK_TextChanged for the sfreq byte, using flag &amp;H4 and the iMax/iMin
    ''' baselines.
    ''' </summary>
    Private Sub txtSFRQ_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSFRQ.TextChanged
        bProcessing = True
        With txtSFRQ
            Dim iVal As Integer
            iVal = Val(.Text)
            If iVal > 255 Then
                iChanges = iChanges And &H1FB
                .ForeColor = Color.Red
            Else
                If iVal = iCurPWMSfreq Then
                    iChanges = iChanges And &H1FB
                    .Font = New Font(.Font, FontStyle.Regular)
                Else
                    iChanges = iChanges Or &H4
                    .Font = New Font(.Font, FontStyle.Bold)
                End If
                nudSFRQ_MAX.Value = (iVal And &HF0) / 16
                nudSFRQ_MIN.Value = iVal And &HF
                With nudSFRQ_MAX
                    If .Value <> iMax Then
                        .Font = New Font(.Font, FontStyle.Bold)
                    Else
                        .Font = New Font(.Font, FontStyle.Regular)
                    End If
                End With
                With nudSFRQ_MIN
                    If .Value <> iMin Then
                        .Font = New Font(.Font, FontStyle.Bold)
                    Else
                        .Font = New Font(.Font, FontStyle.Regular)
                    End If
                End With
                Set_Changes()
            End If
        End With
        bProcessing = False
    End Sub
    ''' <summary>
    ''' Shared click handler for the bit boxes; there is no box for bit 6. A click toggles the box
    ''' between "0" and "1" and rewrites the matching bit of txtCTL.
    ''' </summary>
    Private Sub txtCTL_B0_5_7_Click(ByVal sender As TextBox, ByVal e As System.EventArgs) Handles txtCTL_B0.Click, txtCTL_B1.Click, txtCTL_B2.Click, txtCTL_B5.Click, txtCTL_B7.Click, txtCTL_B3.Click, txtCTL_B4.Click
        Dim bValue As Boolean
        Dim iPtr As Integer
        Dim lVal As Long
        Dim lChk As Long
        If Not bProcessing Then
            bProcessing = True
            ' The bit number is the ninth character of the control name, e.g. "txtCTL_B3" gives 3.
            iPtr = Val(Mid$(sender.Name, 9, 1))
            If sender.Text = "1" Then
                sender.Text = "0"
                lVal = 0
                bValue = False
            Else
                sender.Text = "1"
                lVal = 1
                bValue = True
            End If
            sender.Refresh()
            lChk = Val(txtCTL.Text)
            ' Clears then sets the chosen bit; e.g. ctl 1 with bit 3 turned on gives (1 And Not 8)
            ' Or 8 = 9.
            lChk = lChk And Not 2 ^ iPtr
            lChk = lChk Or lVal * 2 ^ iPtr
        End If
        With sender
            If bValue <> bCtlBits(iPtr) Then
                iChanges = iChanges Or &H8
                .Font = New Font(.Font, FontStyle.Bold)
            Else
                iChanges = iChanges And &H1F7
                .Font = New Font(.Font, FontStyle.Regular)
            End If
        End With
        ' Writing txtCTL raises txtCTL_TextChanged, which sets flag &H8 against iCurPWMCtl and
        ' redraws all bit boxes.
        txtCTL.Text = lChk.ToString
        bProcessing = False
        ' Moves focus off the clicked box.
        btnCancel.Focus()
    End Sub
    Private Sub txtCTL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCTL.TextChanged
        bProcessing = True
        With txtCTL
            Dim iVal As Integer
            iVal = Val(.Text)
            ' Values over 255 are shown in red and clear the ctl change flag without redrawing the
            ' bits.
            If iVal > 255 Then
                iChanges = iChanges And &H1F7
                .ForeColor = Color.Red
            Else
                If iVal = iCurPWMCtl Then
                    iChanges = iChanges And &H1F7
                    .Font = New Font(.Font, FontStyle.Regular)
                Else
                    iChanges = iChanges Or &H8
                    .Font = New Font(.Font, FontStyle.Bold)
                End If
                Set_PWM_Bits(True)
                Set_Changes()
            End If
        End With
        bProcessing = False
    End Sub
    ''' <summary>
    ''' Copies each bit of txtCTL into its box, except bit 6, which can only be changed by typing in
    ''' txtCTL; bAll is not read.
    ''' </summary>
    Private Sub Set_PWM_Bits(ByVal bAll As Boolean)
        Dim iVal As Integer
        Dim lVal As Integer
        Dim iPtr As Integer
        lVal = Val(txtCTL.Text)

        For iPtr = 0 To 7
            iVal = lVal And 2 ^ iPtr
            If iVal > 0 Then iVal = 1
            If iPtr <> 6 Then
                Select Case iPtr
                    Case 0
                        SetBold(txtCTL_B0, iVal, iPtr)
                    Case 1
                        SetBold(txtCTL_B1, iVal, iPtr)
                    Case 2
                        SetBold(txtCTL_B2, iVal, iPtr)
                    Case 3
                        SetBold(txtCTL_B3, iVal, iPtr)
                    Case 4
                        SetBold(txtCTL_B4, iVal, iPtr)
                    Case 5
                        SetBold(txtCTL_B5, iVal, iPtr)
                    Case 7
                        SetBold(txtCTL_B7, iVal, iPtr)
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes 0 or 1 into a bit box and makes it bold when it differs from that bit's baseline in
    ''' bCtlBits.
    ''' </summary>
    Private Sub SetBold(ByRef TB As TextBox, ByVal iVal As Integer, ByVal iPtr As Integer)
        Dim bVal As Boolean

        With TB
            .Text = iVal.ToString
            If iVal = 0 Then
                bVal = False
            Else
                bVal = True
            End If
            If bVal <> bCtlBits(iPtr) Then
                .Font = New Font(txtCTL_B1.Font, FontStyle.Bold)
            Else
                .Font = New Font(.Font, FontStyle.Regular)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens (True) or closes (False) this form's own link. TCP binds to the local NIC address with
    ''' any port and connects to the module address on port 503; serial opens spPWMSettings. Timers
    ''' 4 and 5 run only while open and blank the Rx/Tx indicators.
    ''' </summary>
    Private Sub Connect_Comm(ByVal bConnect As Boolean)
        On Error Resume Next
        If bConnect Then
            Timer4.Start()
            Timer5.Start()
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                If spPWMSettings.IsOpen Then
                    spPWMSettings.Close()
                End If
                WinSock.Disconnect(False)
                ' Port 0 lets the system pick the local port.
                EndPt = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(ANSI_Win(iActiveCom).NICIPAddress), 0)
                WinSock.Bind(EndPt)
                EndPt = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(ANSI_Win(iActiveCom).IPAddress), 503)
                WinSock.Connect(EndPt)
                ' Raises the socket's events on the form's thread.
                WinSock.SynchronizingObject = Me

                ' With On Error Resume Next, any failure in the steps above surfaces here;
                ' bConnected then stays unchanged.
                If Err.Number > 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Information)
                    On Error GoTo 0
                    Exit Sub
                End If
            Else
                If Not spPWMSettings.IsOpen() Then spPWMSettings.Open()
                If Err.Number > 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Information)
                    On Error GoTo 0
                    Exit Sub
                End If
            End If
            bConnected = True
            Application.DoEvents()
        Else
            Timer4.Stop()
            Timer5.Stop()
            tsslRx.Text = ""
            tsslTx.Text = ""
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                WinSock.Disconnect(False)
            Else
                spPWMSettings.Close()
            End If
            bConnected = False
        End If
        ' Every open or close waits 500 ms before returning.
        Delay_MSec(500)
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Waits without blocking the UI: Timer3 is armed once, and messages are pumped until its tick
    ''' sets bDelayDone. Replies reach strPWM_View_Response only during such waits, so each command
    ''' is followed by a delay.
    ''' </summary>
    Private Sub Delay_MSec(ByVal lMSec As Long)
        If lMSec > 0 Then
            bDelayDone = False
            ' Timer3.Interval takes an Integer, so the 32767 cap in Send_Command keeps a "^d"
            ' delay in range.
            Timer3.Interval = lMSec
            Timer3.Enabled = True
            While Not bDelayDone
                Application.DoEvents()
                ' Mono never raises DataReceived: the waiting bytes are read here as it would.
                If spPWMSettings.IsOpen AndAlso spPWMSettings.BytesToRead > 0 Then spPWMSettings_DataReceived(spPWMSettings, Nothing)
            End While
        End If
    End Sub
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Stopping makes the timer one-shot.
        Timer3.Stop()
        bDelayDone = True
    End Sub
    Private Sub spPWMSettings_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles spPWMSettings.DataReceived
        'handler triggered on background thread (not UI thread)
        'if handler used to update UI, use Invoke - per Microsoft
        Dim strComm As String = ""
        With spPWMSettings
            If .IsOpen Then
                If .BytesToRead > 0 Then
                    strComm = spPWMSettings.ReadExisting
                End If
            End If
        End With
        ' Reads on the serial thread but appends on the UI thread; an empty string is posted when
        ' nothing was waiting.
        BeginInvoke(New WriteRXDelegate(AddressOf Append_Response), New Object() {strComm})
    End Sub
    ''' <summary>
    ''' Flags receive activity and adds the text to the shared reply buffer that
    ''' Get_Disp_PWM_Settings parses.
    ''' </summary>
    Private Sub Append_Response(ByVal strComm As String)
        tsslRx.Text = "•"
        strPWM_View_Response += strComm
    End Sub
    Private Sub Winsock_DataArrival1(ByVal bytComm() As Byte) Handles WinSock.Receive
        'handler triggered on background thread (not UI thread)
        tsslRx.Text = "•"
        ' Socket bytes are converted and appended to the same buffer as serial replies.
        strPWM_View_Response += strByteArray_To_String(bytComm, 0)
    End Sub
    ''' <summary>
    ''' Sets the receive indicator, re-calling itself on the UI thread when called from another
    ''' thread.
    ''' </summary>
    Private Sub Write_RX(ByVal strMsg As String)
        If ssPWMSettings.InvokeRequired Then
            Dim x As New WriteRXDelegate(AddressOf Write_RX)
            Invoke(x, New Object() {strMsg})
        Else
            tsslRx.Text = strMsg
        End If
    End Sub
    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Each tick blanks the receive indicator, so it only flashes after data.
        Write_RX("")
    End Sub
    Private Sub Write_TX(ByVal strMsg As String)
        If ssPWMSettings.InvokeRequired Then
            Dim x As New WriteTXDelegate(AddressOf Write_TX)
            Invoke(x, New Object() {strMsg})
        Else
            tsslTx.Text = strMsg
        End If
    End Sub
    Private Sub Timer5_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Write_TX("")
    End Sub
    ''' <summary>
    ''' Sends a command, interpreting caret sequences: "^p" waits 1000 ms, "^m" 50 ms, "^d" followed
    ''' by digits waits that many ms (up to 32767), "^^" sends one caret, and "^" followed by a
    ''' character from "@" to "_" sends that character minus 64, so "^M" sends carriage return 13.
    ''' Any other character is sent as is.
    ''' </summary>
    Private Sub Send_Command(ByVal strCommand As String)
        Dim bError As Boolean
        Dim iVal As Integer
        Dim iVal2 As Integer
        Dim iLen As Integer
        Dim strP As String
        Dim iPtr As Integer

        If Len(strCommand) > 0 Then
            iLen = Len(strCommand)
            For iPtr = 1 To iLen
                iVal = Asc(Mid(strCommand, iPtr, 1))
                ' 94 is the caret.
                If iVal = 94 Then        'check for control command
                    If iPtr + 1 <= iLen Then
                        iVal2 = Asc(Mid(strCommand, iPtr + 1, 1))
                        If iVal2 <> 94 Then  'check for escape
                            If iVal2 = 112 Then 'Pause
                                Delay_MSec(1000)
                            ElseIf iVal2 = 109 Then 'Milliseconds
                                Delay_MSec(50)
                            ElseIf iVal2 = 100 Then 'Duration
                                ' Skips "^d" to the first digit; strP starts as "0" so a "^d" with
                                ' no digits waits 0 ms.
                                iPtr = iPtr + 2
                                strP = "0"
                                If iPtr <= iLen Then
                                    iVal2 = Asc(Mid(strCommand, iPtr, 1))
                                    While iVal2 >= 48 And iVal2 <= 57
                                        iPtr = iPtr + 1
                                        strP = strP & Chr(iVal2)
                                        If iPtr <= iLen Then
                                            iVal2 = Asc(Mid(strCommand, iPtr, 1))
                                        Else
                                            iVal2 = 0
                                        End If
                                    End While
                                End If
                                If Val(strP) > 32767 Then
                                    strP = "32767"
                                End If
                                Delay_MSec(CLng(Math.Abs(Val(strP))))
                                ' Backs up two so the +1 below and the loop's Next land on the
                                ' first character after the digits; e.g. in "^d250X" the next
                                ' character sent is X.
                                iPtr = iPtr - 2
                            Else
                                bError = True

                                ' Another caret, or a character outside "@" to "_", leaves iVal as
                                ' the caret, which is sent and the following character skipped.
                                If iVal2 >= Asc("@") And iVal2 <= Asc("_") Then
                                    iVal2 = iVal2 - 64    'make escape chars control chars
                                    iVal = iVal2
                                End If
                            End If
                        Else
                            bError = True
                        End If
                        ' Skips the character after the caret, which has been consumed.
                        iPtr = iPtr + 1
                    Else
                        bError = True
                    End If
                Else
                    bError = True
                End If
                ' bError here means "send this character"; it is reset for the next one.
                If bError Then
                    bError = False
                    Send_To_Comm(Chr(iVal), True)
                End If
            Next
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Gives the port back to the terminal window if this form took it at load.
        If bTermCnctd Then
            NT(iActiveCom).CTLt.Connect_Comm(True)
            Delay_MSec(500)
        End If
        Timer3.Stop()
        Timer4.Stop()
        Timer5.Stop()
        ' Ends any Delay_MSec loop still waiting, since the timer that would end it has been
        ' stopped.
        bDelayDone = True
        Me.Dispose()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strPW As String = ""
        UseWaitCursor = True
        ' The editor values become the current values before sending, so nothing shows bold while
        ' the write is in progress.
        iPWMMsk = Val(txtMSK.Text)
        iPWMPer = nudPER.Value
        iPWMSfreq = Val(txtSFRQ.Text)
        iPWMCtl = Val(txtCTL.Text)

        iCurPWMMsk = iPWMMsk
        iCurPWMPer = iPWMPer
        iCurPWMSfreq = iPWMSfreq
        iCurPWMCtl = iPWMCtl

        Clear_Bolds()

        bTermCnctd = False
        ' Takes the port from the terminal window again, as at load.
        If ANSI_Win(iActiveCom).Connected Then
            bTermCnctd = True
            NT(iActiveCom).CTLt.Connect_Comm(False)
            Delay_MSec(500)
        End If
        Connect_Comm(True)
        strPWM_View_Response = ""
        ' E.g. mask 17, period 100, sfreq 35, ctl 1 gives "pw = 17, 100, 35, 1^M", where the "^M"
        ' becomes a carriage return.
        strPW = "pw = " & iPWMMsk.ToString & ", " & iPWMPer.ToString & ", " & iPWMSfreq.ToString & ", " & iPWMCtl.ToString & "^M"
        Send_Command(strPW)
        Delay_MSec(500)
        ' Reads the module back; a successful reply replaces the current values and baselines, and
        ' the read closes the link and restores the terminal.
        Get_Disp_PWM_Settings("", False)

        ' Cleared after the read-back, because the text handlers it triggers can set flags.
        iChanges = 0
        SET_Changes()
    End Sub
    ''' <summary>
    ''' Same method as Set_Changes; OK is enabled while any change bit is set.
    ''' </summary>
    Private Sub SET_Changes()
        If iChanges > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub mnuSEMMotors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSEMMotors.Click
        bMtrSelected = False
        ' The motor dialog sets bMtrSelected and leaves its values in strSettings as one "a, b, c,
        ' d" line.
        frmVELLENO_Motors.ShowDialog(Me)
        If bMtrSelected Then
            tsslMessages.Text = ""
            ' True keeps the baselines, so the preset shows bold where it differs from the module.
            Get_Disp_PWM_Settings(strSettings, True)
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the module without resetting the nibble and bit baselines, so those editors stay
    ''' bold against the earlier read.
    ''' </summary>
    Private Sub mnuRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecall.Click
        tsslMessages.Text = ""

        bTermCnctd = False
        If ANSI_Win(iActiveCom).Connected Then
            bTermCnctd = True
            NT(iActiveCom).CTLt.Connect_Comm(False)
            Delay_MSec(500)
        End If
        ' Opens the link first; Get_Disp_PWM_Settings closes it and restores the terminal when
        ' done.
        Connect_Comm(True)
        Clear_Bolds()
        Get_Disp_PWM_Settings("", True)
    End Sub

    ' File menu: a settings file (strSettingsFile) holds one line, the PW values "mask, period,
    ' sfreq, ctl" as the module reports them. Open shows them against the module's values, as a
    ' motor preset does (bold where they differ; Set sends them).
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Using dlg As New OpenFileDialog With {.Filter = "PWM Settings (*.pwm)|*.pwm|All Files (*.*)|*.*", .FileName = strSettingsFile}
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                strSettingsFile = dlg.FileName
                tsslMessages.Text = ""
                ' Only the first line is read; it goes through the same ", " parser as a module
                ' reply and is marked as changed.
                Get_Disp_PWM_Settings(IO.File.ReadAllLines(strSettingsFile)(0).Trim, True)
            End If
        End Using
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveAsToolStripMenuItem.Click
        ' Save prompts only when no file name is known yet; Save As always prompts, and cancelling
        ' writes nothing.
        If sender Is SaveAsToolStripMenuItem OrElse String.IsNullOrEmpty(strSettingsFile) Then
            Using dlg As New SaveFileDialog With {.Filter = "PWM Settings (*.pwm)|*.pwm|All Files (*.*)|*.*", .FileName = strSettingsFile}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                strSettingsFile = dlg.FileName
            End Using
        End If
        ' Writes the editor values in the ", " form that Open and the parser expect, even if they
        ' have not been sent.
        IO.File.WriteAllText(strSettingsFile, Val(txtMSK.Text) & ", " & nudPER.Value & ", " & Val(txtSFRQ.Text) & ", " & Val(txtCTL.Text) & vbCrLf)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Exit goes through Cancel so the port is handed back and the timers are stopped.
        btnCancel.PerformClick()
    End Sub
End Class
