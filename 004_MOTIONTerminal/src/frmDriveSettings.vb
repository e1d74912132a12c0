#Region "********************************************* Comments *********************************************"
'Change Control:
'Version  Date      Function
'V4.0.01  07/14/09  Initial revision.
'V4.1.11  06/27/11  Add frmDriveSettings_FormClosed event to clean up reference when form is closed via the system
'                   controls.
'V4.3.13  10/02/12  The user has the option to use the back color of the form. Reset back color to white.
'V4.4.24  01/25/13  Cleanup some objects and settings.
#End Region

Imports RTBExVB
Partial Public Class frmDriveSettings
#Region "******************************************** Constants **********************************************"
    ''' <summary>
    ''' Used both as each row control's height and, plus 2, as the vertical step between rows, so
    ''' rows sit 17 pixels apart.
    ''' </summary>
    Private Const HGT As Integer = 15   ' Row height.
    ''' <summary>
    ''' CKBW and TXTW are only added to iLeft in FillControls; the three columns themselves are
    ''' placed at the fixed lefts 3, 94 and 178.
    ''' </summary>
    Private Const CKBW As Integer = 92
    Private Const TXTW As Integer = 85
    Private Const GAP As Integer = 2
    Private Const TOPROW As Integer = 3
    ''' <summary>
    ''' Left edge of the check box column in every option row.
    ''' </summary>
    Private Const LFTROW As Integer = 3
#End Region
#Region "******************************************** Variables **********************************************"
    Private FNT As Font = New Font("Microsoft Sans Serif", 8.25) ' Font for options from AUX port.
    ''' <summary>
    ''' One-based list of the COM-type entries from Windows, rebuilt in Load; element 0 is never
    ''' filled, so combo index n maps to Window(n + 1).
    ''' </summary>
    Private Window() As ACTIVEWIN   ' Others are Com1, etc.
    ''' <summary>
    ''' Count of entries placed in Window; also the highest valid index into it.
    ''' </summary>
    Private iWindowCt As Integer    ' # Com Ports.
    Private dSN As Double
    ''' <summary>
    ''' Set to cboTerminal.SelectedIndex + 1 and used to index both ANSI_Win and NT for every drive
    ''' exchange on this form.
    ''' </summary>
    Private iComCt As Integer       ' Com port 1, 2, etc which corresponds to the index value of the port.
    Private bDelayDone As Boolean = False
    ''' <summary>
    ''' Raw text cut from the drive's reply to "pr r1", before it is split on ", " into option
    ''' bytes.
    ''' </summary>
    Private strOptions As String = ""   ' Comma delimited string of options.
    Private strSN As String = ""
    Private strCmd As String = ""
    Private iIndex As Integer       ' Selected index of control.
    ''' <summary>
    ''' While False, the PVL and PreLow check box handlers send nothing and a color pick is not
    ''' applied. This lets the form change those controls during loading without talking to the
    ''' drive.
    ''' </summary>
    Private bLoaded As Boolean      ' Flag set when form is loaded.
    ''' <summary>
    ''' Highest row index rather than a count: rows run 0 to iBitCt, so 14 gives 15 rows and 4 gives
    ''' 5 rows. The value 14 also selects the MD label arrays over the LMD ones.
    ''' </summary>
    Private iBitCt As Integer       ' # of option bits.
    ''' <summary>
    ''' Number of option bytes the drive returns and txtOptions holds: 3 when iBitCt is 14,
    ''' otherwise 7.
    ''' </summary>
    Private iOpCt As Integer        ' # of option words.
    ''' <summary>
    ''' Each element holds one byte of option bits, where bit j of element w belongs to row w * 8 +
    ''' j. The default 255 has every bit set, matching the check boxes, which start checked. It is
    ''' resized to iOpCt elements when a drive is read.
    ''' </summary>
    Private iOption() As Integer = {255, 255, 255, 255, 255, 255, 255, 255} ' Array of option words.
    ''' <summary>
    ''' Cleared while ProcessOptions runs from the Enter key, so the check box events it raises
    ''' update iOption without overwriting the text the user typed.
    ''' </summary>
    Private bDspOpts As Boolean = True    ' Flag set to allow Txt display to be processed.
    'Back and Fore Colors;
    Friend BColor As Color = Color.AliceBlue
    ''' <summary>
    ''' BColor and FColor color whichever value cell of a row is active. They are restored from
    ''' DS_BColor/DS_FColor on load and saved back there on closing.
    ''' </summary>
    Friend FColor As Color = Color.Black
    Friend bAccept As Boolean = False       ' Color dialog return value.
    ' -- ini file globals --
    Private strINI_Data As String = ""
    Private strINI_Line As String = ""
    Private strApp_Dir As String = ""
    Private strINI_FullFileName As String
    Private iINI_FileNum As Integer
    Private strFile_Name As String
    Private iFile_Num As Integer
    Private strIniFileName As String
    Private strFileHistory() As String
    Private strVersion As String
    Private strStart_Dir As String
#End Region
#Region "*********************************** Drive Options Comps *********************************************"
    ''' <summary>
    ''' MDBITS, MDUNCKD and MDCKD are parallel arrays indexed by row 0-14 and used when iBitCt is
    ''' 14. Each holds the row label, the text meaning a cleared bit, and the text meaning a set
    ''' bit; all three must keep the same length and order.
    ''' </summary>
    Friend MDBITS() As String = {"IO Ct", "NoTemp", "MTRCT", "Encoder", "Index", "Int ADC", "Family", "ExtEnc", _
               "AccuStep", "CAN", "CAN Pwr", "ADC In", "100% Cur", "EtherNet", "CommBuffer"}
    Friend MDUNCKD() As String = {"1-13", "Temp", "400", "No Encoder", "No Index", "Ext. ADC", "MForce", "Ext. Enc", _
         "AccuStep", "CAN", "Self Pwrd", "M3001", "67%", "EtherNet", "Comm Buf"}
    Friend MDCKD() As String = {"1-5", "No Temp", "200", "Encoder", "Index", "Int. ADC", "CyriRio", "No Ext. Enc", _
     "No AccuStep", "No CAN", "User Pwrd", "M3000", "100%", "No EtherNet", "No Comm Buf"}
    ''' <summary>
    ''' Parallel five-entry label sets for rows 0-4, used whenever iBitCt is not 14.
    ''' </summary>
    Friend LMDBITS() As String = {"Drive Sz 0", "Drive Sz 1", "Encoder", "EtherNet", "AbsEncoder"}
    Friend LMDUNCKD() As String = {"17, LMM", "34, LMM", "No Encoder", "EtherNet", "AbsEnc"}
    Friend LMDCKD() As String = {"23, 34", "23, 17", "Encoder", "No EtherNet", "No AbsEnc"}
#End Region
    ''' <summary>
    ''' Each row gets a check box and two read-only text boxes named with the row number as a
    ''' suffix, and the row number is also stored in Tag. DisplayOption, ProcessBColors and
    ''' ProcessOptions rely on these names to find controls, so iBitCt must be set before this is
    ''' called.
    ''' </summary>
    Private Sub FillControls()
        ' Purpose:  Fill the options scrool box with the option switches and labels.
        '           Create all dynamic controls at run time.
        Dim oCkb As CheckBox
        Dim oTxtUC As TextBox
        Dim oTxtC As TextBox
        Dim oControls As System.Windows.Forms.Control.ControlCollection
        Dim iTop As Integer
        Dim iLeft As Integer
        Dim iRow As Integer
        Dim iEnd As Integer
        Dim iStart As Integer
        '
        pnlOptions.Controls.Clear()  ' Remove any controls that are in the option panel.
        ' The panel height is reset to a fixed value on each rebuild, whatever the number of rows.
        pnlOptions.Height = 138
        '
        oControls = pnlOptions.Controls
        iTop = 3
        iLeft = 0
        iStart = 0
        iEnd = iBitCt
        ' The loop is inclusive, so iBitCt + 1 rows are built.
        For iRow = iStart To iEnd
            ' ------------------------------- Label -------------------------
            oCkb = New CheckBox
            With oCkb
                .Top = iTop
                .Left = LFTROW
                .Height = HGT
                .Width = 82
                .AutoSize = False
                .TextAlign = ContentAlignment.MiddleLeft
                .AutoCheck = True
                ' Checked is set before the handler is attached further down, so building the rows
                ' raises no DisplayOption calls.
                .Checked = True
                .CheckAlign = ContentAlignment.MiddleLeft
                .ContextMenuStrip = ctsmColors
                ' The row number in Tag is what ckbBIT_CheckedChanged passes on to DisplayOption.
                .Tag = iRow
                .TabStop = False
                .Name = "ckbBIT" & iRow.ToString

                ' The label set is chosen only by whether iBitCt is 14; any other value uses the
                ' LMD arrays.
                If iBitCt = 14 Then
                    .Text = MDBITS(iRow)
                Else
                    .Text = LMDBITS(iRow)
                End If
                AddHandler .CheckedChanged, AddressOf ckbBIT_CheckedChanged
            End With
            oControls.Add(oCkb)
            iLeft = iLeft + CKBW
            ' ------------------------------- Unckd Value -------------------------
            oTxtUC = New TextBox
            With oTxtUC
                .Top = iTop
                .Left = 94
                .Height = HGT
                .Width = 82
                .AutoSize = False
                .ReadOnly = True
                ' Every box starts checked, so the cleared-bit cell starts plain white and the
                ' set-bit cell below starts with the highlight colors.
                .BackColor = Color.White
                .ForeColor = FColor
                .BorderStyle = BorderStyle.None
                .TextAlign = HorizontalAlignment.Left
                .ContextMenuStrip = ctsmColors
                .Tag = iRow
                .TabStop = False
                .Name = "txtBITuckd" & iRow.ToString
                If iBitCt = 14 Then
                    .Text = MDUNCKD(iRow)
                Else
                    .Text = LMDUNCKD(iRow)
                End If
            End With
            oControls.Add(oTxtUC)
            iLeft = iLeft + TXTW
            ' ------------------------------- Ckd Value -------------------------
            oTxtC = New TextBox
            With oTxtC
                .Top = iTop
                .Left = 178
                .Height = HGT
                .Width = 82
                .AutoSize = False
                .ReadOnly = True
                .BackColor = BColor
                .ForeColor = FColor
                .BorderStyle = BorderStyle.None
                .TextAlign = HorizontalAlignment.Left
                .ContextMenuStrip = ctsmColors
                .Tag = iRow
                .TabStop = False
                .Name = "txtBITckd" & iRow.ToString
                If iBitCt = 14 Then
                    .Text = MDCKD(iRow)
                Else
                    .Text = LMDCKD(iRow)
                End If
            End With
            oControls.Add(oTxtC)
            iLeft = 0
            ' Row tops step 3, 20, 37 and so on, so row 14 starts at 241, beyond the fixed panel
            ' height of 138.
            iTop = iTop + HGT + 2
        Next
    End Sub
    Private Sub ckbBIT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Tag and Checked are read late-bound from sender, so this handler only suits the
        ' generated check boxes.
        DisplayOption(sender.tag, sender.checked)
    End Sub
    ''' <summary>
    ''' Maps a row to its byte and bit, sets or clears that bit, and swaps the highlight between the
    ''' row's two value cells. For example, row 10 gives byte 1 and bit 2, so the mask is 4.
    ''' Checking ORs in 4; unchecking ANDs with 255 - 4 = 251, which also keeps the byte within
    ''' 0-255.
    ''' </summary>
    Private Sub DisplayOption(ByVal iRow As Integer, ByVal bCkd As Boolean)
        ' Purpose:  When the checkbox is changed, add or remove the corresponding single bit value from the
        '           Cummulative options value.
        Dim i As Integer
        Dim iWord As Integer
        Dim iBit As Integer
        Dim oCtl() As Object
        Dim oControls As System.Windows.Forms.Control.ControlCollection
        '
        Try
            i = iRow
            ' Fix truncates toward zero, which for these non-negative rows is integer division by
            ' 8.
            iWord = Fix((iRow) / 8)
            iBit = i - (iWord * 8)      ' Switch
            oCtl = pnlOptions.Controls.Find("txtBITuckd" & iRow.ToString, False)
            oControls = pnlOptions.Controls
            If bCkd = False Then
                iOption(iWord) = iOption(iWord) And (255 - (2 ^ iBit))
                ' Unchecked, the cleared-bit cell takes the highlight colors and the set-bit cell
                ' goes back to white on black.
                oCtl(0).backcolor = BColor
                oCtl(0).forecolor = FColor
                oCtl = oControls.Find("txtBITckd" & iRow.ToString, False)
                oCtl(0).backcolor = Color.White
                oCtl(0).forecolor = Color.Black
            Else
                iOption(iWord) = iOption(iWord) Or (2 ^ iBit)
                oCtl(0).backcolor = Color.White
                oCtl(0).forecolor = Color.Black
                oCtl = oControls.Find("txtBITckd" & iRow.ToString, False)
                oCtl(0).backcolor = BColor
                oCtl(0).forecolor = FColor
            End If
            ' Skipped only during an Enter-key ProcessOptions, so that typed text is not replaced
            ' while the boxes are being set from it.
            If bDspOpts Then
                DisplayOptions()
            End If
        Catch ex As Exception
            ' Any lookup or conversion failure is reported in a message box rather than passed
            ' back to the check box event.
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' txtOptions receives every byte as three zero-padded decimal digits with no separators, and
    ''' txtHexOptions receives two-digit hex separated by commas. For example, {255, 7, 0} gives
    ''' "255007000" and "  FF,   07,   00". The loop covers every element of iOption, which is 8
    ''' until a drive reply resizes it to iOpCt.
    ''' </summary>
    Private Sub DisplayOptions()
        Dim i As Integer
        Dim strValue As String = ""
        txtOptions.ResetText()
        txtHexOptions.Text = " "

        For i = 0 To UBound(iOption)

            ' Right with "000" pads to three digits, so 7 becomes "007". ProcessOptions later
            ' depends on this fixed width when it reads the text back three characters at a time.
            strValue = strValue & Microsoft.VisualBasic.Right("000" & iOption(i).ToString, 3)
            txtHexOptions.Text = txtHexOptions.Text & " " & Microsoft.VisualBasic.Right("00" & Hex(iOption(i)), 2)
            If i < UBound(iOption) Then
                txtHexOptions.Text = txtHexOptions.Text & ",  "
            End If
        Next
        txtOptions.Text = strValue
    End Sub
    Private Sub frmDriveSettings_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Unchecks the main form's menu item whenever this form is disposed, so the menu reflects
        ' whether the form is open.
        frmVELLENOTerminal.mnuDriveSettings.Checked = False
    End Sub
    Private Sub frmDriveSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing here raises the Disposed handler above, which clears the menu check.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Saves position and colors into the DS_ values, which the next Load reads back.
    ''' </summary>
    Private Sub frmDriveSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DS_Top = Me.Top
        DS_Left = Me.Left
        DS_FColor = FColor
        DS_BColor = BColor

    End Sub
    ''' <summary>
    ''' Restores the saved position and colors, then lists only COM-type windows. Combo index n
    ''' therefore refers to Window(n + 1).
    ''' </summary>
    Private Sub frmDriveSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        FColor = DS_FColor
        BColor = DS_BColor
        Me.Top = DS_Top
        Me.Left = DS_Left
        iWindowCt = 0
        cboTerminal.Items.Clear()
        cboTerminal.Text = "Select Terminal"
        For i = 1 To WindowCt
            If Windows(i).Type = WinType.COM Then
                iWindowCt = iWindowCt + 1
                ' Grows the array by one per match; index 0 stays empty.
                ReDim Preserve Window(iWindowCt)
                Window(iWindowCt) = Windows(i)
                cboTerminal.Items.Add(Window(iWindowCt).Name)
            End If
        Next
        ' ------ This will work when AUX is not being re-mapped or another window becomes active ------
        If ActiveWindow.Type = WinType.COM Then
            ' Setting SelectedIndex raises cboTerminal_SelectedIndexChanged, so the active drive
            ' is queried during Load. This maps Pointer - 1 to a combo position, so it assumes the
            ' active window's Pointer lines up with the filtered COM list.
            cboTerminal.SelectedIndex = ActiveWindow.Pointer - 1
        End If
        Me.Show()
        bLoaded = True
    End Sub
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Send starts enabled and is then disabled by either check. In numeric mode the text must be
    ''' numeric, and in any mode a length at or above MaxLength disables it, so MaxLength - 1 is the
    ''' longest sendable serial number.
    ''' </summary>
    Private Sub txtSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.TextChanged

        btnSend.Enabled = True


        If ckbSN.Checked Then
            If Not IsNumeric(txtSN.Text) Then
                txtSN.ForeColor = Color.Red
                btnSend.Enabled = False
            Else
                txtSN.ForeColor = Color.Blue
            End If
        Else
            txtSN.ForeColor = Color.Blue
        End If

        txtSN_ChrCt.Text = txtSN.TextLength.ToString
        ' The counter turns red at MaxLength itself, the same point at which Send is disabled.
        If txtSN.TextLength >= txtSN.MaxLength Then
            txtSN_ChrCt.ForeColor = Color.Red
            btnSend.Enabled = False
        Else
            txtSN_ChrCt.ForeColor = Color.Blue
        End If
    End Sub
    ''' <summary>
    ''' Only the part number's length decides Send here: reaching MaxLength disables it, and
    ''' anything shorter re-enables it.
    ''' </summary>
    Private Sub txtPN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPN.TextChanged
        txtPN_ChrCt.Text = txtPN.TextLength.ToString
        If txtPN.TextLength >= txtPN.MaxLength Then
            txtPN_ChrCt.ForeColor = Color.Red
            btnSend.Enabled = False
        Else
            txtPN_ChrCt.ForeColor = Color.Blue
            btnSend.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Checked means the serial number is entered through the numeric up-down; unchecked means free
    ''' text.
    ''' </summary>
    Private Sub ckbSN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbSN.CheckedChanged
        If ckbSN.Checked Then
            txtSN.Visible = False
            nudSN.Visible = True
        Else
            txtSN.Visible = True
            nudSN.Visible = False
        End If
    End Sub
    Private Sub nudSN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSN.ValueChanged
        ' Copying the value into txtSN raises txtSN_TextChanged, and the text box remains the
        ' source btnSend uses for the sn command.
        txtSN.Text = nudSN.Value.ToString
        txtSN_ChrCt.Text = txtSN.TextLength.ToString
        btnSend.Enabled = True
    End Sub
    Private Sub ShowSettings()
        ' A TCP/IP connection shows its IP address. Otherwise Val keeps only the leading number of
        ' the settings string, so a string such as "9600,N,8,1" shows as 9600.
        If ANSI_Win(iComCt).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iComCt).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iComCt).Port.ToString & " : " & Val(ANSI_Win(iComCt).Settings).ToString
        End If
    End Sub
    Private Sub cboTerminal_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTerminal.DropDown
        ' Clears the red error color from a failed selection while the list is open.
        cboTerminal.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Only a connected drive that is not iType.UID is queried. The device type sets the row count,
    ''' byte count and mask before FillControls runs, and the r1, pn and sn replies then fill the
    ''' tabs. Each reply is read from strReMap_Response right after Send_To_Comm, so this relies on
    ''' that call returning with the reply already captured.
    ''' </summary>
    Private Sub cboTerminal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTerminal.SelectedIndexChanged
        Dim l As Integer
        Dim i As Integer
        Dim Start As Integer
        Dim Finish As Integer
        Dim strResponse As String = "" ' Response from drive for map.
        Try

            ' Determine if device on selected port is a CyriRio.
            ' Open the port if it is and ask for the option value.
            ' When that value is returned, fill the option panel.

            iComCt = cboTerminal.SelectedIndex + 1  ' Window Collection index.
            cboTerminal.ForeColor = Color.Blue
            ShowSettings()
            ' Held False until the end, so the PVL/PreLow handlers stay silent while this reload
            ' changes controls.
            bLoaded = False
            pnlPVL.Visible = False
            If ANSI_Win(iComCt).Connected And ANSI_Win(iComCt).Device <> iType.UID Then
                ' Clear the boxes.
                txtPN.Text = ""
                txtPN_ChrCt.Text = ""
                txtSN.Text = ""
                txtSN_ChrCt.Text = ""
                rtbRead.Text = ""
                ' Device 6 uses 15 rows in 3 bytes; every other device uses 5 rows in 7 bytes.
                ' Device 2 also shows the PVL panel.
                If ANSI_Win(iComCt).Device = 6 Then
                    iBitCt = 14    ' 15 bits for a 17 size CyriRio; RP09
                    iOpCt = 3      ' Word Ct
                    ' The mask groups the digits three per byte, matching DisplayOptions' fixed
                    ' three-digit fields.
                    txtOptions.Mask = "###, ###, ###"
                    txtOptions.Width = 108
                    txtHexOptions.Width = 108
                Else
                    iBitCt = 4      ' 5 bits for a lynx
                    iOpCt = 7
                    If ANSI_Win(iComCt).Device = 2 Then
                        pnlPVL.Visible = True
                    End If
                    txtOptions.Mask = "###, ###, ###, ###, ###, ###, ###"
                    txtOptions.Width = 174
                    txtHexOptions.Width = 174
                End If
                ' The rows must exist before ProcessOptions runs below, because it finds the check
                ' boxes by name.
                FillControls()
                'Ask for the value of (r1)
                NT(iComCt).CTLt.iInputMode = 6
                'Send command to drive.
                NT(iComCt).CTLt.Send_To_Comm("ft=51200" & vbCr, True)
                NT(iComCt).CTLt.Send_To_Comm("ft=7" & vbCr, True)
                NT(iComCt).CTLt.strReMap_Response = ""
                NT(iComCt).CTLt.Send_To_Comm("pr r1" & vbCr, True)
                'Wait for response and account for carriage return line feed characters.
                'When operation ends, strReMap_Response should contain response and the \r\n echo.
                strResponse = NT(iComCt).CTLt.strReMap_Response
                ' The echoed command ends at the first line break, and the value lies between the
                ' first and second breaks. In "pr r1", CR LF, "255, 7, 0", CR LF, i is 6 and l is
                ' 17. The length l - i = 11 then takes the value plus its trailing CR LF, starting
                ' at position 8.
                i = InStr(1, strResponse, vbCrLf, CompareMethod.Binary)
                l = InStr(i + 2, strResponse, vbCrLf, CompareMethod.Binary)
                NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
                strOptions = Mid(strResponse, i + 2, l - i)
                Start = 1
                ' Splits on ", ". For "255, 7, 0": Finish 4 gives "255", Start 6 and Finish 7 give
                ' "7", then Finish 0 puts the rest, "0", into the next element and ends the loop.
                ' A reply with no ", " gives Mid a negative length, which throws into the Catch
                ' block.
                Finish = InStr(Start, strOptions, ", ", CompareMethod.Binary)
                ' Resizes iOption to exactly iOpCt elements, keeping existing values, so
                ' DisplayOptions and btnSend work with the drive's byte count.
                ReDim Preserve iOption(iOpCt - 1)
                For i = 0 To iOpCt - 1
                    iOption(i) = Mid(strOptions, Start, Finish - Start)
                    Start = Finish + 2
                    Finish = InStr(Start, strOptions, ", ", CompareMethod.Binary)
                    If Finish = 0 Then
                        iOption(i + 1) = Mid(strOptions, Start)
                        Exit For
                    End If
                Next
                'Fill the listbox with the current options values.
                txtOptions.Text = Trim(strOptions)
                DisplayOptions()
                ProcessOptions()
                ' Ask for the part number.
                NT(iComCt).CTLt.strReMap_Response = ""
                NT(iComCt).CTLt.Send_To_Comm("pr pn" & vbCr, True)
                strResponse = NT(iComCt).CTLt.strReMap_Response
                i = InStr(1, strResponse, vbCrLf, CompareMethod.Binary)
                l = InStr(i + 2, strResponse, vbCrLf, CompareMethod.Binary)
                ' Unlike the r1 read, the length l - (i + 2) excludes the trailing line break.
                txtPN.Text = Mid(strResponse, i + 2, l - (i + 2))
                ' Get the the serial number.
                NT(iComCt).CTLt.strReMap_Response = ""
                NT(iComCt).CTLt.Send_To_Comm("pr sn" & vbCr, True)
                strResponse = NT(iComCt).CTLt.strReMap_Response
                i = InStr(1, strResponse, vbCrLf, CompareMethod.Binary)
                l = InStr(i + 2, strResponse, vbCrLf, CompareMethod.Binary)
                strSN = Mid(strResponse, i + 2, l - (i + 2))
                ' An empty serial number clears text mode, a numeric one goes to the up-down, and
                ' anything else goes to the text box. Setting nudSN.Value raises
                ' nudSN_ValueChanged, which copies it into txtSN, and an out-of-range value throws
                ' into the Catch block.
                If strSN = "" Then
                    ckbSN.Checked = False
                    txtSN.Text = ""
                Else
                    If IsNumeric(strSN) Then
                        ckbSN.Checked = True
                        nudSN.Value = strSN
                    Else
                        ckbSN.Checked = False
                        txtSN.Text = strSN
                    End If
                End If
                'Return to port's normal input mode.
                NT(iComCt).CTLt.iInputMode = 1  ' Main.
                btnSend.Enabled = True
            Else
                ' A device that is disconnected or of type UID leaves the form empty with Send
                ' disabled, and the message names which of the two cases applies.
                cboTerminal.ForeColor = Color.Red
                btnSend.Enabled = False
                pnlOptions.Controls.Clear()
                txtOptions.Text = ""
                txtOptions.Mask = ""
                txtHexOptions.Text = ""
                txtPN.Text = ""
                txtSN.Text = ""
                pnlPVL.Visible = False
                If ANSI_Win(iComCt).Device = iType.UID Then
                    MDMsgBox("Drive Settings; not available for Lynx/uLynx Drives", MsgBoxStyle.Information, "Drive Settings", False, "")
                Else
                    MDMsgBox("Drive not Connected", MsgBoxStyle.Information, "Drive Settings", False, "")
                End If
            End If
            bLoaded = True
        Catch ex As Exception
            cboTerminal.ForeColor = Color.Red
            btnSend.Enabled = False
            pnlOptions.Controls.Clear()
            ' If the failure happened after input mode 6 was set, sends ft=0 and returns to mode 1
            ' so the port is not left in mode 6.
            If NT(iComCt).CTLt.iInputMode = 6 Then
                NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
                'Return to port's normal input mode.
                NT(iComCt).CTLt.iInputMode = 1  ' Main.
            End If
            bLoaded = True
            ' Picks the message using the same tests as the main branch, so the user sees the
            ' exception text only for a connected drive that is not UID.
            If ANSI_Win(iComCt).Connected And ANSI_Win(iComCt).Device <> iType.UID Then
                MDMsgBox("Drive Settings; " & ex.Message, MsgBoxStyle.Information, "Drive Settings", False, "")
            ElseIf ANSI_Win(iComCt).Device = iType.UID Then
                MDMsgBox("Drive Settings; not available for Lynx/uLynx Drives", MsgBoxStyle.Information, "Drive Settings", False, "")
            Else
                MDMsgBox("Drive not Connected", MsgBoxStyle.Information, "Drive Settings", False, "")
            End If
        End Try
        btnDone.Focus()
    End Sub

    ''' <summary>
    ''' The selected tab's numeric Tag (1-4) decides what is written. Every write is bracketed by
    ''' input mode 6 with ft=51200 and by ft=0 with mode 1. After a send, the button stays disabled
    ''' until an edit or selection re-enables it.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Purpose:  Send commands to the drive based on the currently selected tab.
        If ANSI_Win(iComCt).Connected Then
            NT(iComCt).CTLt.iInputMode = 6
            'Block the ui during output to the comm port.
            NT(iComCt).CTLt.Send_To_Comm("ft=51200" & vbCr, True)
            'Send the commands and data based on the currently selected tab.
            Select Case CInt(tbcOptions.SelectedTab.Tag)
                Case 1 ' Options
                    NT(iComCt).CTLt.Send_To_Comm("ft=7" & vbCr, True)
                    If CInt(tbcOptions.SelectedTab.Tag) = 1 Then
                        ' Sends the text currently in txtOptions, so bytes typed without pressing
                        ' Enter are written even though the check boxes were not updated from
                        ' them.
                        NT(iComCt).CTLt.Send_To_Comm("r1=" & txtOptions.Text & vbCr, True)
                    Else
                        'AUX Active;
                        NT(iComCt).CTLt.Send_To_Comm("r1=" & txtOptions.Text & vbCr, True)
                    End If

                Case 2
                    NT(iComCt).CTLt.Send_To_Comm("ft=3" & vbCr, True)
                    ' Chr(34) wraps the part number in double quotes; the serial number below is
                    ' sent the same way.
                    NT(iComCt).CTLt.Send_To_Comm("pn=" & Chr(34) & txtPN.Text & Chr(34) & vbCr, True)
                Case 3
                    NT(iComCt).CTLt.Send_To_Comm("ft=4" & vbCr, True)
                    NT(iComCt).CTLt.Send_To_Comm("sn=" & Chr(34) & txtSN.Text & Chr(34) & vbCr, True)
                Case 4
                    Select Case cboWrite.SelectedIndex
                        Case 0  'Command;
                            ' Each write also logs a line at the caret in rtbRead. The Command
                            ' choice first stores strCmd from cboCmd in r2, then sends ft=35.
                            rtbRead.SelectedText = "Cmd = " & strCmd & vbCrLf
                            NT(iComCt).CTLt.Send_To_Comm("r2=" & strCmd & vbCr, True)
                            NT(iComCt).CTLt.Send_To_Comm("ft=35" & vbCr, True)
                        Case 1  'Configure;
                            rtbRead.SelectedText = "Write Config (def. 2.5kA/m" & vbCrLf
                            NT(iComCt).CTLt.Send_To_Comm("ft=38" & vbCr, True)
                        Case 2  'Configure;
                            rtbRead.SelectedText = "Write Config 5kA/m" & vbCrLf
                            NT(iComCt).CTLt.Send_To_Comm("ft=40" & vbCr, True)
                        Case 3  'Status;
                            rtbRead.SelectedText = "Status = 0" & vbCrLf
                            NT(iComCt).CTLt.Send_To_Comm("ft=42" & vbCr, True)
                    End Select
                    rtbRead.ScrollToCaret()
                    rtbRead.SelectedText = vbCrLf
            End Select
            NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
            'Restore the port to it;s normal input mode.
            NT(iComCt).CTLt.iInputMode = 1 ' Main;
        Else
            ' A disconnected drive gets a message and an early return, so Send stays enabled.
            MDMsgBox("Drive not Connected!" & vbCrLf & "Cancel Upgrade and Connect Drive.", MsgBoxStyle.Exclamation, "Upgrading", False, "")
            Exit Sub
        End If
        btnSend.Enabled = False
    End Sub
    ''' <summary>
    ''' Each read is bracketed by em=2, ft=51200 and input mode 6 beforehand, and by ft=0, mode 1
    ''' and em=0 afterwards. The reply to the final "pr r1" is appended after a 1000 ms delay, and
    ''' the caret is moved to the end first so output accumulates.
    ''' </summary>
    Private Sub cboRead_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRead.SelectedIndexChanged
        Dim i As Integer
        Dim j As Integer
        Try
            NT(iComCt).CTLt.iInputMode = 6
            'Block the ui and reply is possible.
            NT(iComCt).CTLt.Send_To_Comm("em=2" & vbCr, True)
            NT(iComCt).CTLt.Send_To_Comm("ft=51200" & vbCr, True)
            rtbRead.ScrollBars = RichTextBoxScrollBars.ForcedVertical
            rtbRead.SelectionStart = rtbRead.TextLength
            rtbRead.ScrollToCaret()
            NT(iComCt).CTLt.strReMap_Response = ""
            Select Case cboRead.SelectedIndex
                Case 0  ' Config.
                    rtbRead.SelectedText = "Config." & vbCrLf
                    NT(iComCt).CTLt.Send_To_Comm("ft=37" & vbCr, True)
                Case 1  ' MT Count
                    rtbRead.SelectedText = "MT Count" & vbCrLf
                    ' MT Count reads r1 twice: once after ft=31, appended right away, and again
                    ' through the common read after ft=39.
                    NT(iComCt).CTLt.Send_To_Comm("ft=31" & vbCr, True)
                    'Get the Io Ct
                    NT(iComCt).CTLt.Send_To_Comm("pr r1" & vbCr, True)
                    NT(iComCt).CTLt.Delay_MSec(1000)
                    rtbRead.SelectedText = NT(iComCt).CTLt.strReMap_Response
                    NT(iComCt).CTLt.strReMap_Response = ""
                    NT(iComCt).CTLt.Send_To_Comm("ft=39" & vbCr, True)
                Case 2  'All
                    rtbRead.SelectedText = "All" & vbCrLf
                    NT(iComCt).CTLt.Send_To_Comm("ft=36" & vbCr, True)
                Case 3  'Status
                    rtbRead.SelectedText = "Status" & vbCrLf
                    NT(iComCt).CTLt.Send_To_Comm("ft=34" & vbCr, True)
                Case 4
                    rtbRead.SelectedText = "Map PVL" & vbCrLf
                    ' i marks where "15" is written; the loop then overwrites three characters at
                    ' that point each second with 14, 13 and so on down to 0.
                    i = rtbRead.TextLength
                    rtbRead.SelectedText = "15" & vbCrLf
                    rtbRead.ScrollToCaret()
                    'Change the command when ft-27 does something more than -[0,1,face].
                    NT(iComCt).CTLt.Send_To_Comm("ft=26" & vbCr, True)
                    j = 0
                    Do While j < 15
                        j = j + 1
                        NT(iComCt).CTLt.Delay_MSec(1000)
                        rtbRead.SelectionStart = i
                        rtbRead.SelectionLength = 3
                        rtbRead.SelectedText = (15 - j).ToString
                    Loop
                    ' Selects from the countdown to the end so that the r1 reply written next
                    ' replaces the countdown text.
                    rtbRead.SelectionStart = i
                    rtbRead.SelectionLength = rtbRead.TextLength - rtbRead.SelectionStart
            End Select
            NT(iComCt).CTLt.Send_To_Comm("pr r1" & vbCr, True)
            NT(iComCt).CTLt.Delay_MSec(1000)
            rtbRead.SelectedText = NT(iComCt).CTLt.strReMap_Response
            NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
            NT(iComCt).CTLt.iInputMode = 1 ' Main;
            NT(iComCt).CTLt.Send_To_Comm("em=0" & vbCr, True)
            rtbRead.ScrollToCaret()
            rtbRead.SelectedText = vbCrLf
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub cboCmd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCmd.SelectedIndexChanged
        ' Subtracting 1 leaves list item 0 (and no selection) with an empty command; items 1-4
        ' give "2", "4", "5" and "7" for btnSend to place in r2.
        Select Case cboCmd.SelectedIndex - 1
            Case 0
                strCmd = "2"
            Case 1
                strCmd = "4"
            Case 2
                strCmd = "5"
            Case 3
                strCmd = "7"
            Case Else
                strCmd = ""
        End Select
    End Sub
    Private Sub ckbPVL_On_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbPVL_On.CheckedChanged
        ' Ignored until bLoaded is True; a checked box then sends ft=28, an unchecked one ft=27,
        ' inside the em/ft bracket.
        If bLoaded Then
            'Block the ui and reply is possible.
            NT(iComCt).CTLt.Send_To_Comm("em=2" & vbCr, True)
            NT(iComCt).CTLt.Send_To_Comm("ft=51200" & vbCr, True)
            If ckbPVL_On.Checked Then
                NT(iComCt).CTLt.Send_To_Comm("ft=28" & vbCr, True)
            Else
                NT(iComCt).CTLt.Send_To_Comm("ft=27" & vbCr, True)
            End If
            NT(iComCt).CTLt.Send_To_Comm("em=0" & vbCr, True)
            NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
        End If
    End Sub
    Private Sub ckbPreLow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbPreLow.CheckedChanged
        ' Same guard and bracket as the PVL handler; checked sends ft=30 and unchecked sends
        ' ft=29.
        If bLoaded Then
            'Block the ui and reply is possible.
            NT(iComCt).CTLt.Send_To_Comm("em=2" & vbCr, True)
            NT(iComCt).CTLt.Send_To_Comm("ft=51200" & vbCr, True)
            If ckbPreLow.Checked Then
                NT(iComCt).CTLt.Send_To_Comm("ft=30" & vbCr, True)
            Else
                NT(iComCt).CTLt.Send_To_Comm("ft=29" & vbCr, True)
            End If
            NT(iComCt).CTLt.Send_To_Comm("em=0" & vbCr, True)
            NT(iComCt).CTLt.Send_To_Comm("ft=0" & vbCr, True)
        End If

    End Sub
    Private Sub selectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectall.Click
        ' The selection target follows the same tab Tag numbering as btnSend.
        Select Case CInt(tbcOptions.SelectedTab.Tag)
            Case 1  ' Options
                txtOptions.SelectionStart = 0
                txtOptions.SelectionLength = txtOptions.TextLength
            Case 2   ' PN
                txtPN.SelectionStart = 0
                txtPN.SelectionLength = txtPN.TextLength
            Case 3   ' SN
                txtSN.SelectionStart = 0
                txtSN.SelectionLength = txtSN.TextLength
            Case 4  ' AbsE
                rtbRead.SelectionStart = 0
                rtbRead.SelectionLength = rtbRead.TextLength
        End Select
    End Sub
    Private Sub copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copy.Click
        Select Case CInt(tbcOptions.SelectedTab.Tag)
            Case 1  ' Options
                ' Copies only when something is selected, then collapses the selection. The rich
                ' text box uses its own Copy instead of SetText.
                If txtOptions.SelectionLength > 0 Then
                    Clipboard.Clear()
                    Clipboard.SetText(txtOptions.SelectedText)
                    txtOptions.SelectionLength = 0
                End If
            Case 2   ' PN
                If txtPN.SelectionLength > 0 Then
                    Clipboard.Clear()
                    Clipboard.SetText(txtPN.SelectedText)
                    txtPN.SelectionLength = 0
                End If
            Case 3   ' SN
                If txtSN.SelectionLength > 0 Then
                    Clipboard.Clear()
                    Clipboard.SetText(txtSN.SelectedText)
                    txtSN.SelectionLength = 0
                End If
            Case 4  ' AbsE
                If rtbRead.SelectionLength > 0 Then
                    Clipboard.Clear()
                    rtbRead.Copy()
                    rtbRead.SelectionLength = 0
                End If
        End Select
    End Sub
    Private Sub cboWrite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWrite.SelectedIndexChanged
        ' Picking a write action re-enables Send, which is disabled after each send.
        btnSend.Enabled = True
    End Sub
    Private Sub tscboColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboColor.SelectedIndexChanged
        Dim indexSelected As Object
        ' The foreground resets to black and turns white only for the dark backgrounds 0, 1, 7, 8
        ' and 9. An index outside 0-15 keeps the previous BColor.
        FColor = Color.Black
        indexSelected = sender.selectedindex
        Select Case indexSelected
            Case 0  ' Blue
                BColor = Color.Blue
                FColor = Color.White
            Case 1  ' Steel Blue
                BColor = Color.SteelBlue
                FColor = Color.White
            Case 2  ' Light Steel Blue
                BColor = Color.LightSteelBlue
            Case 3  ' Deep Sky Blue
                BColor = Color.DeepSkyBlue
            Case 4
                BColor = Color.LightBlue
            Case 5
                BColor = Color.LightSkyBlue
            Case 6
                BColor = Color.AliceBlue
            Case 7  ' BLACK
                BColor = Color.Black
                FColor = Color.White
            Case 8
                BColor = Color.DimGray
                FColor = Color.White
            Case 9
                BColor = Color.Gray
                FColor = Color.White
            Case 10
                BColor = Color.DarkGray
            Case 11
                BColor = Color.Silver
            Case 12
                BColor = Color.LightGray
            Case 13
                BColor = Color.Gainsboro
            Case 14
                BColor = Color.WhiteSmoke
            Case 15
                BColor = Color.White
        End Select
        If bLoaded Then
            ProcessBColors()
        End If
    End Sub
    ''' <summary>
    ''' Recolors only the active cell of each row: the set-bit cell if checked, otherwise the
    ''' cleared-bit cell. The other cell keeps whatever DisplayOption or FillControls gave it.
    ''' </summary>
    Private Sub ProcessBColors()
        ' Purpose:  Loop through each control and change the color associated with the selected bits.
        Dim oCkb As CheckBox
        Dim oTxt As Object()
        Dim iBIT As Integer
        For Each ocNow As Control In pnlOptions.Controls
            If TypeOf ocNow Is CheckBox Then
                oCkb = ocNow
                iBIT = oCkb.Tag
                If oCkb.Checked Then
                    oTxt = pnlOptions.Controls.Find("txtBITckd" & iBIT.ToString, False)
                Else
                    oTxt = pnlOptions.Controls.Find("txtBITuckd" & iBIT.ToString, False)
                End If
                oTxt(0).BackColor = BColor
                oTxt(0).ForeColor = FColor
            End If
        Next
    End Sub
    Private Sub tsmnuColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuColors.Click
        ' Cleared before showing the dialog, so only a True set during this dialog session
        ' triggers the recolor.
        bAccept = False
        frmColors.ShowDialog(Me)
        If bAccept Then ' returned from color dialog
            ProcessBColors()
        End If
    End Sub
    ''' <summary>
    ''' Checking each box raises DisplayOption, which sets that row's bit. With 15 rows, byte 0 and
    ''' bits 0-6 of byte 1 become set, while byte 1 bit 7 and later bytes are untouched.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'Clear the options checkboxes.
        Dim oCkb As CheckBox
        ' Check every checkbox.
        For Each ocNow As Control In pnlOptions.Controls
            If TypeOf ocNow Is CheckBox Then
                oCkb = ocNow
                oCkb.Checked = True
            End If
        Next
        btnSend.Enabled = True
    End Sub
    Private Sub txtOptions_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOptions.KeyUp
        ' Pressing Enter applies the typed digits to the check boxes. bDspOpts stays False
        ' meanwhile, so the typed text is not rewritten.
        If e.KeyCode = Keys.Enter Then
            bDspOpts = False
            ProcessOptions()
            bDspOpts = True
        End If
    End Sub
    ''' <summary>
    ''' Reads three characters per byte, so "255007000" gives 255, 7 and 0, and a short text gives
    ''' Val("") = 0 for missing bytes. It then walks bits in groups of eight, setting row iVal + j
    ''' from bit j of byte iFound. With iBitCt 14, byte 1 = 7 checks rows 8-10 and unchecks rows
    ''' 11-14.
    ''' </summary>
    Private Sub ProcessOptions()
        ' Purpose:  Translate the numeric options value into its equivalent check box states.
        Dim oCtl As Object()
        Dim i As Integer
        Dim iVal As Integer
        Dim j As Integer
        Dim iFound As Integer
        Dim k As Integer
        Dim strOption As String = ""
        ' Sized iOpCt + 1, one more element than the loop fills.
        Dim iTemp(iOpCt) As Integer
        '
        txtHexOptions.Text = "  "
        For i = 0 To iOpCt - 1
            strOption = Mid(txtOptions.Text, i * 3 + 1, 3)
            iTemp(i) = Val(strOption)
            ' Hex is written without padding, so 7 appears as "7", unlike the two-digit form
            ' DisplayOptions produces.
            txtHexOptions.Text = txtHexOptions.Text & Hex(iTemp(i))
            If i < iOpCt - 1 Then
                txtHexOptions.Text = txtHexOptions.Text & ",   "
            End If
        Next
        iVal = 0
        j = 0
        iFound = 0
        ' Only bytes that have rows are used: iBitCt 14 walks bytes 0 and 1, and iBitCt 4 walks
        ' byte 0 alone.
        Do While iVal <= iBitCt
            Do While j < 8             ' once for each bit
                If iVal + j <= iBitCt Then
                    oCtl = pnlOptions.Controls.Find("ckbBIT" & (iVal + j).ToString, False)
                    k = iTemp(iFound) And (2 ^ j)
                    If k = 0 Then
                        ' Changing Checked raises ckbBIT_CheckedChanged, which updates iOption and
                        ' the highlights; a box already in the target state raises no event.
                        oCtl(0).checked = False
                    Else
                        oCtl(0).checked = True
                    End If
                End If
                j = j + 1
            Loop
            iVal = iVal + 8         ' Num bits / option value.
            j = 0
            iFound = iFound + 1     ' Num checkbox controls mapped.
        Loop
    End Sub
End Class
