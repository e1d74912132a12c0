Imports System.Net 'Winsock
Imports System.Drawing.Color

Public Class frmCommSettings
#Region "Declares"
    'Changes in this class affect other classes - test them.
    Private LocalCommSettings As COMM_SETTINGS = New COMM_SETTINGS
    ''' <summary>
    ''' Each tracked field owns one bit, and Set is enabled only while at least one bit is set. The
    ''' And masks used to clear bits are positive Long literals whose upper 32 bits are zero, so
    ''' every clear also wipes bits 32-63. Flags must therefore stay within &amp;H1 to
    ''' &amp;H80000000. The per-bit comments count from 1, so "Bit 1" is &amp;H1.
    ''' </summary>
    Dim lChanges As Long  '64 bits => up to sixty-four fields
    Dim bLoading As Boolean = True
    Dim bTcpIpEnabled As Boolean
    Dim strData As String
    ''' <summary>
    ''' Entries are only " " markers, one per reply, and their count drives the parse in FillIPs.
    ''' </summary>
    Dim strIPs() As String
    Dim strSN() As String
    Dim strDevice() As String
    Dim iIPCt As Integer
    Dim bDevicesFilled As Boolean
    Dim strConnectedIP() As String
    Dim bDone As Boolean
    Dim bConnected As Boolean
    ''' <summary>
    ''' 1-based; slot 0 is never filled.
    ''' </summary>
    Dim NICArray() As IPAddress

    Private WithEvents WinSock As New ClientSocket
    Private EndPt As IPEndPoint
    Dim bIP_OK As Boolean
    Dim bActv As Boolean = True
    Dim bDeflt As Boolean = False

    Dim TT As New System.Windows.Forms.ToolTip 'for CheckBox MouseOverToolTip Help
    Dim iStopBits As Integer
    Private iSERct As Integer = 0
#End Region

#Region "Form Events"
    Private Sub frmCommSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strTemp As String
        Dim iIndex As Integer

        'Center this Modal window on frmVELLENOTerminal.
        With Me
            ' A parent at Left 100 with Width 800 and a form Width of 400 gives 100 + 200 = 300.
            ' The designer sets StartPosition to Manual, so these values are kept.
            .Left = frmVELLENOTerminal.Left + (frmVELLENOTerminal.Width - .Width) / 2
            .Top = frmVELLENOTerminal.Top + (frmVELLENOTerminal.Height - .Height) / 2
        End With
        'Get the existing Comm settings.
        LocalCommSettings = CommSettings

        'Set the ToolTip text for the CheckBoxes.
        TT.SetToolTip(chkAll, "Sets ALL Terminals to all settings except for; Terminal Name, Comm Port, Comm Settings and IP Address." & vbNewLine & _
                              "Note: Function Key Group counts will only increase.")
        TT.SetToolTip(chkActive, "Sets Active Terminal to all settings.")
        TT.SetToolTip(chkDefault, "Also sets all settings as new default settings." & vbNewLine & _
                      "These settings will be applied to any NEW Terminal.")

        'Fill in the info for the controls starting with the ComboBox items.
        'Fill the Ports such as cboport.
        cboPort.Items.Clear()
        Dim strPorts() As String = System.IO.Ports.SerialPort.GetPortNames()
        ' Mono lists /dev/tty* names, but a port opens as "Com" & number in the working folder:
        ' the Com links there are listed too, and only names that give "COM" plus digits are kept.
        strPorts = strPorts.Concat(IO.Directory.GetFiles(".", "Com*").Select(AddressOf IO.Path.GetFileName)).Where(Function(s) UCase(s) Like "COM#*").ToArray()
        For iIndex = 0 To strPorts.Length - 1
            strTemp = strPorts(iIndex)
            ' iSERct counts the ports found. Zero makes OK leave Port and Settings untouched.
            iSERct = iSERct + 1
            cboPort.Items.Add(Me.strGetPort(strTemp))
        Next
        ' Sorting compares text, so "COM10" lists before "COM2".
        cboPort.Sorted = True

        If iSERct > 0 Then
            ' Selecting fires cboPort_SelectedIndexChanged, whose bit is discarded a few lines
            ' below.
            cboPort.SelectedIndex = 0
        Else
            ' After checking for Serial Ports (COM), no Serial Ports (COM) = > Message to User.
            MDMsgBox("No Serial Communication Ports Available!" & vbNewLine, _
                     MsgBoxStyle.Critical, "No Comm. Ports", False, "")
        End If
        'All items are set and cboxes sorted so reset lChanges = 0.
        lChanges = 0

        'See if the LocalCommSettings are changed
        With LocalCommSettings

            If iSERct > 0 Then
                ' Matches the "COM" plus digits form that strGetPort puts in the list, so Port 3
                ' selects "COM3".
                cboPort.SelectedItem = "COM" & Format(.Port, "")
                ' The baud rate is the text before the first comma, so "115200,n,8,1" gives
                ' "115200". Settings must contain a comma.
                cboBaud.SelectedItem = Mid(.Settings, 1, InStr(.Settings, ",") - 1)
            End If

            ' Settings reads "baud,parity,data,stop", e.g. "9600,n,8,2". The last character gives
            ' the stop bits, and anything but "2" means one.
            If Mid(.Settings, .Settings.Length, 1) = "2" Then
                iStopBits = 2
                rbtnTwoStopBits.Checked = True
            Else
                iStopBits = 1
                rbtnOneStopBit.Checked = True
            End If

            nudCharDelay.Value = .CharDelay
            ' Serial and TCP keep separate line delays, and the box shows the one for the stored
            ' transport.
            If .TCPIPEnabled Then
                nudLineDelay.Value = .TCP_LineDelay
            Else
                nudLineDelay.Value = .LineDelay
            End If

            ' cboDevice holds 9 entries with indexes 0 to 8, so larger stored values are clamped
            ' to the last one.
            If .Device > 8 Then .Device = 8 'We only have 9 entries indexed 0-8, cannot have # 9.
            cboDevice.SelectedIndex = .Device

            ckbTCP.Checked = .TCPIPEnabled
            ckbFuncKeyEnable.Checked = .FKey_En
            nudGroups.Value = .FuncGrpCt
            ckbXmitTranslate.Checked = (.TranslateCR <> 0)
            ckbRcvTranslate.Checked = (.CRTranslate <> 0)
            ckbCtlCharsDecode.Checked = (.ControlHEX <> 0)
            ckbNotCRLF.Checked = (.NotCRLF <> 0)
            ckbVisCharsDecode.Checked = False
            ckbAbove7F.Checked = False
            If (.DisplayHEX And 1) = 1 Then ckbVisCharsDecode.Checked = True
            If (.DisplayHEX And 2) = 2 Then ckbAbove7F.Checked = True
            ckbRTS.Checked = .RTSActive
            ckbDTR.Checked = .DTRActive
            If .TCPIPEnabled Then
                pnlSerComm.Visible = False
                pnlIPSettings.Visible = True
                ' NICArray is not filled until FillNICs runs. If this changes the text, the bind
                ' in cboNICIPAddress_TextChanged fails inside its Try and no broadcast is sent.
                cboNICIPAddress.Text = .NICIPAddress
                cboTCPIPDevices.Text = .IPAddress
                ckbRefresh.Visible = True
                ckbRefresh.Checked = False
            Else
                ckbRefresh.Visible = False
                pnlIPSettings.Visible = False
                pnlSerComm.Visible = True
            End If

            ' CInt rounds, so a stored 9.75 shows as "10".
            cboSize.Text = CInt(.Font.Size)
            txtTermName.Text = .Name
            txtFontName.Text = .Font.Name
            If .Bold Then
                ckbBold.Checked = True
            Else
                ckbBold.Checked = False
            End If
            If .Italic Then
                ckbItalic.Checked = True
            Else
                ckbItalic.Checked = False
            End If
            ckbAutoName.Checked = .AutoName
            cboScrollBars.SelectedIndex = .ScrollBars
            nudScrollRows.Value = .ScrollRows
            ckbWrapLines.Checked = .WordWrap
            nudTabSize.Value = .TabSize
            ' Index 0 is "Text", so the Color button edits the foreground until the user picks
            ' Background.
            lbxField.SelectedIndex = 0  'sets Foreground to highlighted at start
            tbcTerminal.SelectedIndex = .Tab

        End With
        'Store connection status for process after this dispose. 
        bConnected = ANSI_Win(iActiveCom).Connected
        ' The connection state is captured on the line above, before this call. OK and Cancel both
        ' write bConnected back so the main program can reconnect.
        NT(iActiveCom).CTLt.Connect_Comm(False) 'Disconnect and save settings. Will be re-connected if still connected.
        'We're done creating the Form.
        'Set the sample Lable to the form font & color.
        Call Set_Sample()
        ' chkActive and chkAll are radio buttons in one group, and chkDefault is an independent
        ' check box. These values match bActv = True and bDeflt = False, the baselines their
        ' handlers compare against.
        chkActive.Checked = True
        chkDefault.Checked = False
        ' A Sync Conn. set earlier and not yet used by a connection stays ticked.
        chkSyncConn.Checked = bInitConn
        ' Handlers without a bLoading check set bits while the fields above are filled. These
        ' include port, baud, delays, device, name, font size and name, stop bits, scroll rows,
        ' word wrap and apply-to. For example, checking rbtnTwoStopBits sets &H80000000. Clearing
        ' here discards those load-time bits so later edits are measured from zero.
        lChanges = 0
        ' Cleared last so the guarded check box handlers stay silent for every assignment above.
        bLoading = False

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Keeps the first three characters, then digits from position 4 until the first non-digit.
    ''' "COM12" stays "COM12" and "COM7x" becomes "COM7". A name shorter than four characters comes
    ''' back unchanged.
    ''' </summary>
    Private Function strGetPort(ByVal strPort As String) As String
        Dim iIndex, iEnd As Integer
        Dim strChar As String = ""
        Dim strData As String = ""

        'Will parse the string and extract the port number.
        strData = UCase(Mid(strPort, 1, 3))    'The first three characters are "COM".
        iEnd = strPort.Length
        For iIndex = 4 To iEnd
            strChar = Mid(strPort, iIndex, 1)
            If IsNumeric(strChar) Then
                strData = strData + strChar
            Else
                Exit For
            End If
        Next
        Return strData
    End Function

    ''' <summary>
    ''' Rebuilds the sample font from the name, size and style controls.
    ''' </summary>
    Private Sub Set_Sample()
        Dim iStyle As FontStyle = FontStyle.Regular

        If ckbBold.Checked Then iStyle += FontStyle.Bold
        If ckbItalic.Checked Then iStyle += FontStyle.Italic

        ' FontStyle Bold is 1 and Italic is 2, and each is added at most once, so += acts as Or:
        ' both checked gives 3. While cboSize holds no size above 0 (cleared to type a new one) the
        ' sample keeps its font.
        If Val(cboSize.Text) > 0 Then lblSample.Font = New Font(txtFontName.Text, CSng(cboSize.Text), iStyle)
        lblSample.ForeColor = LocalCommSettings.ForeColor
        lblSample.BackColor = LocalCommSettings.BackColor

    End Sub

    'Change events
    Private Sub cboPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPort.TextChanged, cboPort.SelectedIndexChanged
        If cboPort.Text = "COM" & LocalCommSettings.Port.ToString Then
            '0xFFFFFFFE, Set Bit 1 to 0
            lChanges = lChanges And &HFFFFFFFEL
            cboPort.ForeColor = Black
        Else
            '0x00000001, Set Bit 1 to 1.
            lChanges = lChanges Or &H1
            cboPort.ForeColor = Blue
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub cboBaud_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaud.TextChanged, cboBaud.SelectedIndexChanged
        If cboBaud.Text = Mid(LocalCommSettings.Settings, 1, InStr(LocalCommSettings.Settings, ",") - 1) Then
            '0xFFFFFFFD, Set Bit 2 to 0
            lChanges = lChanges And &HFFFFFFFDL
            cboBaud.ForeColor = Black
        Else
            '0x00000002, Set Bit 2 to 1.
            lChanges = lChanges Or &H2
            cboBaud.ForeColor = Blue
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub nudCharDelay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCharDelay.ValueChanged
        If nudCharDelay.Value <> LocalCommSettings.CharDelay Then
            '0x00000004, Set Bit 3 to 1.
            lChanges = lChanges Or &H4
            nudCharDelay.ForeColor = Blue
        Else
            '0xFFFFFFFB,Set Bit 3 to 0
            lChanges = lChanges And &HFFFFFFFBL
            nudCharDelay.ForeColor = Black
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reading Value commits text typed into the box, so pressing Enter updates the flag without
    ''' leaving the control.
    ''' </summary>
    Private Sub nudCharDelay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCharDelay.KeyUp
        If e.KeyCode = Keys.Enter Then
            If nudCharDelay.Value <> LocalCommSettings.CharDelay Then
                '0x00000004, Set Bit 3 to 1.
                lChanges = lChanges Or &H4
                nudCharDelay.ForeColor = Blue
            Else
                '0xFFFFFFFB, Set Bit 3 to 0
                lChanges = lChanges And &HFFFFFFFBL
                nudCharDelay.ForeColor = Black
            End If
            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub nudLineDelay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLineDelay.ValueChanged
        ' The comparison uses the delay for the transport stored in LocalCommSettings, not the
        ' current state of ckbTCP.
        If ((Not LocalCommSettings.TCPIPEnabled) And (nudLineDelay.Value <> LocalCommSettings.LineDelay)) Or _
           (LocalCommSettings.TCPIPEnabled And (nudLineDelay.Value <> LocalCommSettings.TCP_LineDelay)) Then
            '0x00000008, Set Bit 4 to 1.
            lChanges = lChanges Or &H8
            nudLineDelay.ForeColor = Blue
        Else
            '0xFFFFFFF7, Set Bit 4 to 0.
            lChanges = lChanges And &HFFFFFFF7L
            nudLineDelay.ForeColor = Black
        End If
        'also change cases in btnOK_click()

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same Enter check as nudCharDelay_KeyUp, for bit &amp;H8.
    ''' </summary>
    Private Sub nudLineDelay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudLineDelay.KeyUp
        If e.KeyCode = Keys.Enter Then
            If ((Not LocalCommSettings.TCPIPEnabled) And (nudLineDelay.Value <> LocalCommSettings.LineDelay)) Or _
           (LocalCommSettings.TCPIPEnabled And (nudLineDelay.Value <> LocalCommSettings.TCP_LineDelay)) Then
                '0x00000008, Set Bit 4 to 1.
                lChanges = lChanges Or &H8
                nudLineDelay.ForeColor = Blue
            Else
                '0xFFFFFFF7, Set Bit 4 to 0.
                lChanges = lChanges And &HFFFFFFF7L
                nudLineDelay.ForeColor = Black
            End If
            'also change cases in btnOK_click()

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub cboDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDevice.SelectedIndexChanged
        If cboDevice.SelectedIndex <> LocalCommSettings.Device Then
            '0x00000010, Set Bit 5 to 1.
            lChanges = lChanges Or &H10
            cboDevice.ForeColor = Blue
            ' A newly picked device resets the char delay to 0 and presets the line delay. Entries
            ' 1-3 get 50 ms on serial, entries 5-7 get 60 ms, and both groups get 100 ms over TCP.
            ' Entry 8 gets 0, while entries 0 and 4 keep the current line delay. Each assignment
            ' fires the delay handlers, which update bits &H4 and &H8.
            nudCharDelay.Value = 0
            Select Case cboDevice.SelectedIndex
                Case 1, 2
                    If ckbTCP.Checked Then
                        nudLineDelay.Value = 100
                    Else
                        nudLineDelay.Value = 50
                    End If
                Case 3
                    If ckbTCP.Checked Then
                        nudLineDelay.Value = 100
                    Else
                        nudLineDelay.Value = 50
                    End If
                Case 5, 6
                    If ckbTCP.Checked Then
                        nudLineDelay.Value = 100
                    Else
                        nudLineDelay.Value = 60
                    End If
                Case 7
                    If ckbTCP.Checked Then
                        nudLineDelay.Value = 100
                    Else
                        nudLineDelay.Value = 60
                    End If
                Case 8
                    nudLineDelay.Value = 0
                Case Else
                    'do nothing
            End Select
        Else
            '0xFFFFFFEF, Set Bit 5 to 0
            lChanges = lChanges And &HFFFFFFEFL
            cboDevice.ForeColor = Black
            ' Returning to the stored device also restores the stored delays, which clears bits
            ' &H4 and &H8 through their handlers.
            nudCharDelay.Value = LocalCommSettings.CharDelay
            If LocalCommSettings.TCPIPEnabled Then
                nudLineDelay.Value = LocalCommSettings.TCP_LineDelay
            Else
                nudLineDelay.Value = LocalCommSettings.LineDelay
            End If
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub ckbTCP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbTCP.CheckedChanged
        '0x00000020, See if there is an EtherNet. If so, set Bit 6 to 1 else clear bit 6.
        Try
            ' Load sets ckbTCP before bLoading is cleared, so the panel switch and NIC scan happen
            ' only on user clicks.
            If bLoading = False Then
                If Not (ckbTCP.Checked = LocalCommSettings.TCPIPEnabled) Then
                    lChanges = lChanges Or &H20
                    ckbTCP.ForeColor = Blue
                Else
                    lChanges = lChanges And &HFFFFFFDFL
                    ckbTCP.ForeColor = Black
                End If

                If ckbTCP.Checked Then
                    pnlSerComm.Visible = False
                    pnlIPSettings.Visible = True
                    nudLineDelay.Value = LocalCommSettings.TCP_LineDelay
                    ' FillNICs selects the first address when it finds one, which already binds
                    ' and broadcasts through cboNICIPAddress_SelectedIndexChanged. SelectedIndex
                    ' >= 0 here means at least one IPv4 address was found.
                    FillNICs()
                    If (cboNICIPAddress.SelectedIndex >= 0) Then
                        cboNICIPAddress.SelectedIndex = 0
                        FillIPs()
                    Else
                        cboNICIPAddress.Text = "No NICs"
                        cboTCPIPDevices.Text = ""
                    End If
                Else
                    pnlIPSettings.Visible = False
                    pnlSerComm.Visible = True
                    nudLineDelay.Value = LocalCommSettings.LineDelay
                End If

                If lChanges = 0 Then
                    btnOK.Enabled = False
                Else
                    btnOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Any exception in the block lands here, including one from the NIC scan or broadcast.
            MDMsgBox("No EtherNet Communication Available!", MsgBoxStyle.Critical, "EtherNet Error", False, "")
        End Try

    End Sub

    Private Sub ckbFuncKeyEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbFuncKeyEnable.CheckedChanged
        If bLoading = False Then

            If ckbFuncKeyEnable.Checked <> LocalCommSettings.FKey_En Then
                '0x00000040, Set Bit 7 to 1.
                lChanges = lChanges Or &H40
                ckbFuncKeyEnable.ForeColor = Blue
            Else
                '0xFFFFFFBF, Set Bit 7 to 0
                lChanges = lChanges And &HFFFFFFBFL
                ckbFuncKeyEnable.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub nudGroups_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGroups.ValueChanged
        If nudGroups.Value <> LocalCommSettings.FuncGrpCt Then
            '0x00000080, Set Bit 8 to 1.
            lChanges = lChanges Or &H80
            nudGroups.ForeColor = Blue
        Else
            '0xFFFFFF7F, Set Bit 8 to 0.
            lChanges = lChanges And &HFFFFFF7FL
            nudGroups.ForeColor = Black
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub ckbXmitTranslate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbXmitTranslate.CheckedChanged
        If bLoading = False Then
            If ckbXmitTranslate.Checked <> (LocalCommSettings.TranslateCR <> 0) Then
                '0x00000100, Set Bit 9 to 1.
                lChanges = lChanges Or &H100
                ckbXmitTranslate.ForeColor = Blue
            Else
                '0xFFFFFEFF, Set Bit 9 to 0.
                lChanges = lChanges And &HFFFFFEFFL
                ckbXmitTranslate.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbRcvTranslate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbRcvTranslate.CheckedChanged
        If bLoading = False Then
            If ckbRcvTranslate.Checked <> (LocalCommSettings.CRTranslate <> 0) Then
                '0x00000200, Set Bit 10 to 1.
                lChanges = lChanges Or &H200
                ckbRcvTranslate.ForeColor = Blue
            Else
                '0xFFFFFDFF, Set Bit 10 to 0.
                lChanges = lChanges And &HFFFFFDFFL
                ckbRcvTranslate.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbCtlCharsDecode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbCtlCharsDecode.CheckedChanged
        If bLoading = False Then
            If ckbCtlCharsDecode.Checked <> (LocalCommSettings.ControlHEX <> 0) Then
                '0x00000400, Set Bit 11 to 1.
                lChanges = lChanges Or &H400
                ckbCtlCharsDecode.ForeColor = Blue
            Else
                '0xFFFFFBFF, Set Bit 11 to 0.
                lChanges = lChanges And &HFFFFFBFFL
                ckbCtlCharsDecode.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbNotCRLF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbNotCRLF.CheckedChanged
        If bLoading = False Then
            If ckbNotCRLF.Checked <> (LocalCommSettings.NotCRLF <> 0) Then
                '0x00000800, Set Bit 12 to 1.
                lChanges = lChanges Or &H800
                ckbNotCRLF.ForeColor = Blue
            Else
                '0xFFFFF7FF, Set Bit 12 to 0.
                lChanges = lChanges And &HFFFFF7FFL
                ckbNotCRLF.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbVisCharsDecode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbVisCharsDecode.CheckedChanged
        If bLoading = False Then
            ' Bit value 1 covers 20-7F and value 2 covers 80-FF, per the labels beside the boxes.
            If ckbVisCharsDecode.Checked <> ((LocalCommSettings.DisplayHEX And 1) <> 0) Then
                '0x00001000, Set Bit 13 to 1.
                lChanges = lChanges Or &H1000
                ckbVisCharsDecode.ForeColor = Blue
            Else
                '0xFFFFEFFF, Set Bit 13 to 0.
                lChanges = lChanges And &HFFFFEFFFL
                ckbVisCharsDecode.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbAbove7F_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAbove7F.CheckedChanged
        If bLoading = False Then
            If ckbAbove7F.Checked <> ((LocalCommSettings.DisplayHEX And 2) <> 0) Then
                '0x00002000, Set Bit 14 to 1.
                lChanges = lChanges Or &H2000
                ckbAbove7F.ForeColor = Blue
            Else
                '0xFFFFDFFF, Set Bit 14 to 0.
                lChanges = lChanges And &HFFFFDFFFL
                ckbAbove7F.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbRTS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbRTS.CheckedChanged
        If bLoading = False Then
            If ckbRTS.Checked <> LocalCommSettings.RTSActive Then
                '0x00004000, Set Bit 15 to 1.
                lChanges = lChanges Or &H4000
                ckbRTS.ForeColor = Blue
            Else
                '0xFFFFBFFF, Set Bit 15 to 0.
                lChanges = lChanges And &HFFFFBFFFL
                ckbRTS.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbDTR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbDTR.CheckedChanged
        If bLoading = False Then
            If ckbDTR.Checked <> LocalCommSettings.DTRActive Then
                '0x00008000, Set Bit 16 to 1.
                lChanges = lChanges Or &H8000L
                ckbDTR.ForeColor = Blue
            Else
                '0xFFFF7FFF, Set Bit 16 to 0.
                lChanges = lChanges And &HFFFF7FFFL
                ckbDTR.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects every digit up to the first space and skips other characters, so "COM12" gives 12.
    ''' No digits gives 0, since Val("") is 0.
    ''' </summary>
    Private Function iGetNumber(ByVal strPort As String) As Integer
        Dim iIndex, iEnd As Integer
        Dim strData As String = ""

        'Will parse the string and extract the port number.
        iGetNumber = 0
        iEnd = strPort.Length
        For iIndex = 1 To iEnd
            If IsNumeric(Mid(strPort, iIndex, 1)) Then
                strData = strData + Mid(strPort, iIndex, 1)
            Else
                If Mid(strPort, iIndex, 1) = " " Then
                    Exit For
                End If
            End If
        Next
        iGetNumber = Val(strData)

    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Changes in this class affect other classes - test them.
        With CommSettings   ' Which is module StartUp.COMM_SETTINGS.

            ' With no serial ports, Port and Settings keep their previous values.
            If iSERct > 0 Then
                .Port = iGetNumber(cboPort.Text)
                ' Written in the layout Load parses, so baud 19200 with two stop bits gives
                ' "19200,n,8,2". Parity and data bits are always n and 8.
                .Settings = cboBaud.Text & ",n,8," & iStopBits.ToString
            Else
                ' After checking for Serial Ports (COM), no Serial Ports (COM) = > Message to User.
                MDMsgBox("No Serial Communication Ports Available!" & vbNewLine, _
                         MsgBoxStyle.Critical, "No Comm. Ports", False, "")
            End If

            .CharDelay = nudCharDelay.Value
            If ckbTCP.Checked Then
                .TCP_LineDelay = nudLineDelay.Value
            Else
                .LineDelay = nudLineDelay.Value
            End If
            .Device = cboDevice.SelectedIndex
            .TCPIPEnabled = ckbTCP.Checked
            .IPAddress = cboTCPIPDevices.Text
            .NICIPAddress = cboNICIPAddress.Text
            .FKey_En = ckbFuncKeyEnable.Checked
            .FuncGrpCt = nudGroups.Value
            .TranslateCR = ckbXmitTranslate.Checked
            .CRTranslate = ckbRcvTranslate.Checked
            .ControlHEX = ckbCtlCharsDecode.Checked
            .NotCRLF = ckbNotCRLF.Checked
            ' Rebuilt from both boxes, so both checked gives 1 Or 2 = 3.
            .DisplayHEX = 0  'hard set .DisplayHEX to zero
            If ckbVisCharsDecode.Checked Then .DisplayHEX = .DisplayHEX Or 1
            If ckbAbove7F.Checked Then .DisplayHEX = .DisplayHEX Or 2
            .RTSActive = ckbRTS.Checked
            .DTRActive = ckbDTR.Checked

            .Name = txtTermName.Text
            .AutoName = ckbAutoName.Checked
            ' Only name and size go into Font. Bold and italic are stored separately in .Bold and
            ' .Italic.
            .Font = New Font(lblSample.Font.Name, lblSample.Font.Size)
            .ForeColor = lblSample.ForeColor
            .BackColor = lblSample.BackColor
            .Bold = lblSample.Font.Bold
            .Italic = lblSample.Font.Italic
            .ScrollBars = cboScrollBars.SelectedIndex
            .ScrollRows = nudScrollRows.Value
            .WordWrap = ckbWrapLines.Checked
            .TabSize = nudTabSize.Value
        End With
        ' Default adds 1, Active 2 and All 4. Active and All are radio buttons, so 6 and 7 cannot
        ' occur. Default with All gives 5.
        iApplyTo = 0
        If chkDefault.Checked = True Then
            iApplyTo = iApplyTo + 1
        End If
        If chkActive.Checked = True Then
            iApplyTo = iApplyTo + 2
        End If
        If chkAll.Checked = True Then
            iApplyTo = iApplyTo + 4
        End If
        bInitConn = chkSyncConn.Checked

        ' Any flag in bits 0-31 makes lChanges positive.
        If lChanges > 0 Then
            CommSettings.Changed = True
        Else
            CommSettings.Changed = False
        End If
        ''Main program will re-connect if required. 
        ANSI_Win(iActiveCom).Connected = bConnected


        'catch when no IP Device is available / != 255.255.255.255 .
        If WinSock.IsConnected Then
            WinSock.Disconnect(False)
        End If
        ' btnOK has no DialogResult, so this Close is what closes the dialog. Disposing it inside its
        ' modal loop leaves Mono's windows disabled and without keyboard; the caller disposes it.
        Me.Close() 'clean up and close
    End Sub

    ''' <summary>
    ''' Writes nothing to CommSettings apart from Changed, but the stored connection state is still
    ''' restored.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        lChanges = 0
        CommSettings.Changed = False
        ''Main program will re-connect if required. 
        ANSI_Win(iActiveCom).Connected = bConnected
        Me.Close() 'clean up and close
    End Sub

    Private Sub txtTermName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTermName.TextChanged

        If txtTermName.Text <> LocalCommSettings.Name Then
            '0x00010000, Set Bit 17 to 1.
            lChanges = lChanges Or &H10000
            txtTermName.ForeColor = Blue
        Else
            '0xFFFEFFFF, Set Bit 17 to 0.
            lChanges = lChanges And &HFFFEFFFFL
            txtTermName.ForeColor = Black
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
#End Region

    Private Sub tbcTerminal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcTerminal.SelectedIndexChanged
        ' Switching tabs touches no bit, so it never enables Set by itself.
        LocalCommSettings.Tab = tbcTerminal.SelectedIndex
    End Sub

    Private Sub btnColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim res As DialogResult
        With lblSample
            ' lbxField item 0 is "Text". Any other selection, including none, edits the
            ' background.
            If lbxField.SelectedItem Is "Text" Then
                ColorDialog1.Color = .ForeColor
            Else
                ColorDialog1.Color = .BackColor
            End If

            ColorDialog1.AnyColor = False
            ColorDialog1.SolidColorOnly = True
            ColorDialog1.AllowFullOpen = False
            ColorDialog1.CustomColors = New Integer() _
                                        {0, 128, 32768, 32896, 8388608, 8388736, 8421376, 12632256, _
                                         8421504, 200, 65280, 65535, _
                                         16711680, 16711935, 16776960, 16777215}

            res = ColorDialog1.ShowDialog(Me)

            If res = System.Windows.Forms.DialogResult.OK Then
                If lbxField.SelectedItem Is "Text" Then
                    lblSample.ForeColor = ColorDialog1.Color
                Else
                    lblSample.BackColor = ColorDialog1.Color
                End If
                'test if true. Compare Lable (new settings) with old settings.
                If lblSample.ForeColor <> LocalCommSettings.ForeColor Or lblSample.BackColor <> LocalCommSettings.BackColor Then
                    '0x00100000, Set Bit 21 to 1.
                    lChanges = lChanges Or &H100000
                    btnOK.Enabled = True
                Else
                    '0xFFEFFFFF, Set Bit 21 to 0.
                    lChanges = lChanges And &HFFEFFFFFL
                    btnOK.Enabled = False
                End If
            End If
        End With
    End Sub
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        'Open the Font Selection Dialog select the new font.
        Dim fResult As DialogResult
        With lblSample
            FontDialog1.Font = .Font
            ' Only fixed-pitch fonts are offered.
            FontDialog1.FixedPitchOnly = True

            fResult = FontDialog1.ShowDialog(Me)
            If fResult = System.Windows.Forms.DialogResult.OK Then
                'Set the Sample lable font to the New font.
                lblSample.Font = FontDialog1.Font
                ' These assignments fire the bold, italic, name and size handlers, which set their
                ' bits. Set_Sample then rebuilds the sample from the controls.
                ckbBold.Checked = FontDialog1.Font.Bold
                ckbItalic.Checked = FontDialog1.Font.Italic
                txtFontName.Text = FontDialog1.Font.Name
                cboSize.Text = FontDialog1.Font.Size
                'Test for change. 
                Call Set_Sample()

            End If
        End With
    End Sub

    Private Sub ckbBold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbBold.CheckedChanged
        If bLoading = False Then
            If ckbBold.Checked <> LocalCommSettings.Bold Then
                '0x00020000, Set Bit 18 to 1.
                lChanges = lChanges Or &H20000
                ckbBold.ForeColor = Blue
            Else
                '0xFFFDFFFF, Set Bit 18 to 0.
                lChanges = lChanges And &HFFFDFFFFL
                ckbBold.ForeColor = Black
            End If
            Call Set_Sample()
            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub ckbItalic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbItalic.CheckedChanged
        If bLoading = False Then
            If ckbItalic.Checked <> LocalCommSettings.Italic Then
                '0x00040000, Set Bit 19 to 1.
                lChanges = lChanges Or &H40000
                ckbItalic.ForeColor = Blue
            Else
                '0xFFFBFFFF, Set Bit 19 to 0.
                lChanges = lChanges And &HFFFBFFFFL
                ckbItalic.ForeColor = Black
            End If
            Call Set_Sample()
            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    'cboSize_SelectedIndexChanged doesn't get fired by sample.font.size
    'because it is not a bound data source.
    Private Sub cboSize_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSize.SelectedValueChanged

        ' Compared as text, so a stored size of 10 reads "10" and 9.75 reads "9.75".
        If cboSize.Text <> LocalCommSettings.Font.Size.ToString Then
            '0x00080000, Set Bit 20 to 1.
            lChanges = lChanges Or &H80000
            cboSize.ForeColor = Blue
        Else
            ' 0xFFF7FFFF, Set Bit 20 to 0.
            lChanges = lChanges And &HFFF7FFFFL
            cboSize.ForeColor = Black
        End If
        Call Set_Sample()

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Typing raises TextChanged and list picks raise SelectedValueChanged, and both keep bit
    ''' &amp;H80000 in step.
    ''' </summary>
    Private Sub cboSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSize.TextChanged

        If cboSize.Text <> LocalCommSettings.Font.Size.ToString Then
            lChanges = lChanges Or &H80000
            cboSize.ForeColor = Blue
        Else
            lChanges = lChanges And &HFFF7FFFFL
            cboSize.ForeColor = Black
        End If
        Call Set_Sample()

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub txtFontName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFontName.TextChanged
        If txtFontName.Text <> LocalCommSettings.Font.Name Then
            '0x00200000, Set Bit 22 to 1.
            lChanges = lChanges Or &H200000
            txtFontName.ForeColor = Blue
        Else
            '0xFFDFFFFF, Set Bit 22 to 0.
            lChanges = lChanges And &HFFDFFFFFL
            txtFontName.ForeColor = Black
        End If
        Call Set_Sample()

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lists every IPv4 address of every interface, one entry per address rather than per card.
    ''' NICArray is 1-based with slot 0 unused, so list index i maps to NICArray(i + 1).
    ''' </summary>
    Private Sub FillNICs()
        'Purpose, to fill the cboNIC_IP with all the IP Addresses.
        Dim iNICct As Integer
        Dim objeni As System.Net.NetworkInformation.NetworkInterface()
        Dim objeni1 As System.Net.NetworkInformation.NetworkInterface
        Dim objNICprop As System.Net.NetworkInformation.IPInterfaceProperties
        Dim objunicast As System.Net.NetworkInformation.UnicastIPAddressInformation

        objeni = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        iNICct = 0
        cboNICIPAddress.Items.Clear()
        'Get each Network Interface Card and associated IP Address.
        'The IP Address can be NULL, only 1 per card, but may be more then 1 card.
        'Associate each card with the IP Address.
        For Each objeni1 In objeni

            'A NIC name and properties
            objNICprop = objeni1.GetIPProperties()  ' used on each NIC.

            For Each objunicast In objNICprop.UnicastAddresses
                If objunicast.Address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    iNICct = iNICct + 1
                    ' Grows by one slot per address, and NICArray(0) is never filled.
                    ReDim Preserve NICArray(iNICct)
                    NICArray(iNICct) = objunicast.Address
                    cboNICIPAddress.Items.Add(NICArray(iNICct))
                End If
            Next objunicast

        Next objeni1
        'Select the first NIC if any were found.
        If iNICct > 0 Then
            cboNICIPAddress.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Broadcasts a query, waits for replies, then fills cboTCPIPDevices. Index 0 always holds a
    ''' placeholder ("No IPs" or "Select IP"). So device n sits at list index n, matching strSN(n),
    ''' strDevice(n) and strConnectedIP(n).
    ''' </summary>
    Private Sub FillIPs()
        ' Receive appends to these, so they are reset before the broadcast.
        iIPCt = 0
        ReDim strIPs(0)
        strData = ""

        'send "Who is out there" IP broadcast.
        With WinSock
            Me.Cursor = Cursors.WaitCursor

            .SynchronizingObject = Me
            .Disconnect(False)
            EndPt = New IPEndPoint(IPAddress.Parse(My.Settings.BroadcastAddress), 503)   'All IP Devices should be listening to port 503
            .Broadcast(EndPt)
        End With

        'Give network enough time, 1 second to respond and sort out responses.
        bDone = False       'Not responded yet.
        ' Timer1 fires once after 100 ms, and replies arriving before then are collected.
        Timer1.Interval = 100
        Timer1.Start()  'Enable the timer.

        ' DoEvents keeps the message loop running so Timer1.Tick can set bDone. Without it this
        ' loop would never end.
        Do While Not bDone
            Application.DoEvents()
        Loop

        cboTCPIPDevices.Items.Clear()

        cboTCPIPDevices.Items.Add("No IPs")
        If iIPCt > 0 Then
            Dim iNextct, iNextCR, iIP, iEND1, iEND2 As Integer

            iNextct = 1
            iNextCR = 1
            txtSerNum.Text = ""
            txtCurrentConn_IP.Text = ""
            ReDim strConnectedIP(0)
            ReDim strSN(0)

            cboTCPIPDevices.Items.Clear()
            cboTCPIPDevices.Items.Add("Select IP")

            ' strData holds the replies back to back. Each record starts with Chr(6) & ":" and
            ' continues with colon-separated fields: IP, serial number, device, connected IP. One
            ' pass runs per reply counted in iIPCt.
            For iIP = 1 To iIPCt
                If strIPs(iIP) <> "" And iNextCR > 0 Then
                    ' Get the next IP address from the string
                    iNextCR = InStr(iNextCR, strData, Chr(6) & ":", CompareMethod.Binary)

                    If iNextCR > 0 Then
                        'get next IP number.

                        iEND1 = InStr(iNextCR + 2, strData, ":", CompareMethod.Binary)
                        cboTCPIPDevices.Items.Add(Mid(strData, iNextCR + 2, iEND1 - (iNextCR + 2)))

                        iEND2 = InStr(iEND1 + 2, strData, ":", CompareMethod.Binary)
                        Dim iEND3 As Integer = InStr(iEND2 + 2, strData, ":", CompareMethod.Binary)
                        ReDim Preserve strSN(iNextct)
                        ReDim Preserve strDevice(iNextct)
                        ReDim Preserve strConnectedIP(iNextct)

                        iNextCR = InStr(iEND1 + 1, strData, ":", CompareMethod.Binary)

                        If iEND1 > 0 Then
                            If iEND2 > iEND1 Then
                                'We have another device on the string.
                                strSN(iNextct) = Mid(strData, iEND1 + 1, iEND2 - (iEND1 + 1))
                            Else
                                'We have the final devise in the string.
                                strSN(iNextct) = Mid(strData, iEND1 + 1)
                            End If
                            'Get the Device
                            If iEND2 > 0 And iEND3 > 0 Then
                                'We have another device on the string.
                                strDevice(iNextct) = Mid(strData, iEND2 + 1, iEND3 - (iEND2 + 1))
                            Else
                                'We have the final device on the string.
                                strDevice(iNextct) = Mid(strData, iEND2 + 1)
                                ' A record with no field after the device ends the parse, and
                                ' later replies are not listed.
                                Exit For
                            End If
                            'Get the connected IP address. 
                            If iEND3 > 0 Then
                                'We're done. The field ends where the next reply's Chr(6) starts.
                                strConnectedIP(iNextct) = Split(Mid(strData, iEND3 + 1), Chr(6))(0)
                            Else
                                'End of string.
                                strConnectedIP(iNextct) = ""
                                Exit For
                            End If
                        Else
                            strSN(iNextct) = Mid(strData, iEND1 + 1)
                            Exit For
                        End If
                    End If
                    iNextct = iNextct + 1   'For next IP address in the array.
                End If
            Next
        End If

        If cboTCPIPDevices.Items.Count > 0 Then
            ' Selecting the placeholder clears the serial number and leaves bit &H800000 as it
            ' was.
            cboTCPIPDevices.SelectedIndex = 0
        End If


        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One-shot: stopping here ends the wait loop in FillIPs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()       'Turn the Timer off.
        bDone = True        'Tell the routine you're done.
    End Sub

    ''' <summary>
    ''' Each reply adds one " " slot to strIPs, which only lets FillIPs loop once per reply. The
    ''' text itself is appended to strData.
    ''' </summary>
    Private Sub Winsock_DataArrival1(ByVal bytComm() As Byte) Handles WinSock.Receive
        'Note that this routine is called on each string transmitted from the Device.
        Dim strChars As String = ""

        strChars = strByteArray_To_String(bytComm, 1)

        iIPCt = iIPCt + 1
        ReDim Preserve strIPs(iIPCt)
        strIPs(iIPCt) = " "

        strData = strData & strChars

    End Sub

    ''' <summary>
    ''' Index 0 is the placeholder, so only index 1 and up read the device arrays, which share its
    ''' index. An empty connected IP means the device is free, so Override is forced on and locked.
    ''' Otherwise the user must tick Override.
    ''' </summary>
    Private Sub cboTCPIPDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTCPIPDevices.SelectedIndexChanged
        'Has more then one IP, select the first one. Connect to it.
        If cboTCPIPDevices.SelectedIndex < 1 Then
            txtSerNum.Text = ""
            bTcpIpEnabled = False
        Else
            txtSerNum.Text = strSN(cboTCPIPDevices.SelectedIndex)
            txtCurrentConn_IP.Text = strConnectedIP(cboTCPIPDevices.SelectedIndex)

            If strConnectedIP(cboTCPIPDevices.SelectedIndex) = "" Then
                txtCurrentConn_IP.ForeColor = Green
                chkOverride.Checked = True
                chkOverride.Enabled = False
                bIP_OK = True
            Else
                txtCurrentConn_IP.ForeColor = Red
                chkOverride.Checked = False
                chkOverride.Enabled = True
                bIP_OK = False
            End If

            bTcpIpEnabled = True

            If cboTCPIPDevices.Text <> LocalCommSettings.IPAddress Then
                '0x00800000, Set Bit 24 to 1.
                lChanges = lChanges Or &H800000
                cboTCPIPDevices.ForeColor = Blue
            Else
                '0xFF7FFFFF, Set Bit 24 to 0.
                lChanges = lChanges And &HFF7FFFFFL
                cboTCPIPDevices.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If

    End Sub

    Private Sub cboTCPIPDevices_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTCPIPDevices.TextChanged
        bTcpIpEnabled = True
        ' The unspecified and broadcast addresses are refused. The bit is cleared and Set disabled
        ' even if other fields changed.
        If cboTCPIPDevices.Text = "0.0.0.0" Or cboTCPIPDevices.Text = "255.255.255.255" Then
            lChanges = lChanges And &HFF7FFFFFL
            cboTCPIPDevices.ForeColor = Red
            'Disallow OK
            btnOK.Enabled = False
        Else

            If cboTCPIPDevices.Text <> LocalCommSettings.IPAddress Then
                '0x00800000, Set Bit 24 to 1.
                lChanges = lChanges Or &H800000
                cboTCPIPDevices.ForeColor = Blue
            Else
                '0xFF7FFFFF, Set Bit 24 to 0.
                lChanges = lChanges And &HFF7FFFFFL
                cboTCPIPDevices.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works as a momentary button: it reruns the scan and unticks itself. The untick re-enters
    ''' this handler and does nothing.
    ''' </summary>
    Private Sub ckbRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbRefresh.CheckedChanged
        If ckbRefresh.Checked Then
            WinSock.Disconnect(False)
            cboNICIPAddress.SelectedIndex = -1
            FillNICs()
            cboNICIPAddress.SelectedIndex = 0
            FillIPs()
            ckbRefresh.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shares bit &amp;H1000000 with cboNICIPAddress_TextChanged. A new NIC rebinds the socket and
    ''' repeats the broadcast, so the device list follows the chosen adapter.
    ''' </summary>
    Private Sub cboNICIPAddress_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNICIPAddress.SelectedIndexChanged
        'Go thru all the NIC cards 
        ' get IP address of NIC,
        ' bind the new address for the Socket to be used.
        If cboNICIPAddress.SelectedIndex >= 0 Then
            'See if we changed the NIC Address
            If cboNICIPAddress.Text <> LocalCommSettings.NICIPAddress Then
                'See if the change is different from that in CommSettings
                lChanges = lChanges Or &H1000000
                cboNICIPAddress.ForeColor = Blue
            Else
                lChanges = lChanges And &HFEFFFFFFL
                cboNICIPAddress.ForeColor = Black
            End If
            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If

            WinSock.Disconnect(False)

            'Bind a socket to the IP address and port to the Device in the ComboBox.
            EndPt = New IPEndPoint(NICArray(cboNICIPAddress.SelectedIndex + 1), 0)   'Listens for a responsive device or on any port.
            WinSock.Bind(EndPt)
            Application.DoEvents()
            FillIPs()
        End If
    End Sub

    Private Sub cboNICIPAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNICIPAddress.TextChanged
        If cboNICIPAddress.Text <> LocalCommSettings.NICIPAddress Then
            'See if the change is different from that in CommSettings
            lChanges = lChanges Or &H1000000
            cboNICIPAddress.ForeColor = Blue
        Else
            lChanges = lChanges And &HFEFFFFFFL
            cboNICIPAddress.ForeColor = Black
        End If
        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

        WinSock.Disconnect(False)

        'Bind a socket to the IP address and port to the Device in the ComboBox.
        Try
            EndPt = New IPEndPoint(NICArray(cboNICIPAddress.SelectedIndex + 1), 0)   'Listens for a responsive device or on any port.
            WinSock.Bind(EndPt)
            Application.DoEvents()
            FillIPs()
        Catch ex As Exception
            'Cannot connect, no IP.
        End Try
    End Sub

    Private Sub chkSyncConn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncConn.CheckedChanged
        If bLoading = False Then
            ' Compares against the global bInitConn, which btnOK_Click writes from this box.
            If chkSyncConn.Checked <> bInitConn Then
                '0x2000000, Set Bit 25 to 1.
                lChanges = lChanges Or &H2000000
                chkSyncConn.ForeColor = Blue
            Else
                '0xFDFFFFFF, Set Bit 25 to 0.
                lChanges = lChanges And &HFDFFFFFFL
                chkSyncConn.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub cboScrollBars_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                        Handles cboScrollBars.SelectedIndexChanged
        If bLoading = False Then
            If cboScrollBars.SelectedIndex <> LocalCommSettings.ScrollBars Then
                '0x4000000, Set Bit 26 to 1.
                lChanges = lChanges Or &H4000000
                cboScrollBars.ForeColor = Blue
            Else
                '0xFBFFFFFF, Set Bit 26 to 0.
                lChanges = lChanges And &HFBFFFFFFL
                cboScrollBars.ForeColor = Black
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub chkActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
        ' bActv and bDeflt hold the start states set in Load, so bits &H8000000 and &H10000000
        ' mark a departure from them. chkAll is not tracked, but picking it unchecks chkActive and
        ' sets &H8000000.
        If bActv <> chkActive.Checked Then
            '0x8000000, Set Bit 27 to 1.
            lChanges = lChanges Or &H8000000
        Else
            '0xF7FFFFFF, Set Bit 27 to 0.
            lChanges = lChanges And &HF7FFFFFFL
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub chkDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDefault.CheckedChanged
        If bDeflt <> chkDefault.Checked Then
            '0x10000000, Set Bit 28 to 1.
            lChanges = lChanges Or &H10000000
        Else
            '0xEFFFFFFF, Set Bit 28 to 0.
            lChanges = lChanges And &HEFFFFFFFL
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub ckbWrapLines_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbWrapLines.CheckedChanged

        If LocalCommSettings.WordWrap <> ckbWrapLines.Checked Then
            '0x20000000, Set Bit 29 to 1.
            lChanges = lChanges Or &H20000000
        Else
            '0xDFFFFFFF, Set Bit 29 to 0.
            lChanges = lChanges And &HDFFFFFFFL
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub nudScrollRows_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudScrollRows.KeyUp
        If e.KeyCode = Keys.Enter Then
            If LocalCommSettings.ScrollRows <> nudScrollRows.Value Then
                '0x40000000, Set Bit 30 to 1.
                lChanges = lChanges Or &H40000000
            Else
                '0xBFFFFFFF, Set bit 30 to 0.
                lChanges = lChanges And &HBFFFFFFFL
            End If

            If lChanges = 0 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub nudScrollRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudScrollRows.ValueChanged
        If LocalCommSettings.ScrollRows <> nudScrollRows.Value Then
            '0x40000000, Set Bit 30 to 1.
            lChanges = lChanges Or &H40000000
        Else
            '0xBFFFFFFF, Set bit 30 to 0.
            lChanges = lChanges And &HBFFFFFFFL
        End If

        If lChanges = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Either stop-bit button sets bit &amp;H80000000 and enables Set, even when going back to the
    ''' stored stop bits. Only the newly checked button acts, since the other sees Checked False.
    ''' </summary>
    Private Sub rbtnOneStopBit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOneStopBit.CheckedChanged
        If rbtnOneStopBit.Checked Then
            iStopBits = 1
            '0x80000000, Set Bit 31 to 1.
            lChanges = lChanges Or &H80000000L
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub rbtnTwoStopBits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnTwoStopBits.CheckedChanged
        If rbtnTwoStopBits.Checked Then
            iStopBits = 2
            '0x80000000, Set Bit 31 to 1.
            lChanges = lChanges Or &H80000000L
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub nudTabSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTabSize.ValueChanged

    End Sub
End Class
