' Moves a device's variables and program text between a connected terminal port and either a file
' or an editor window, in the one direction chosen by the global bUpLd flag when the dialog loads.
' Upload sends a print-all and/or list command through bSendComm and polls the terminal control's
' strReMap_Response every 500 ms. ParseLines splits that text into strList, and the result is
' written out under '[VARIABLES], '[PROGRAMS] and '[END] marker lines. Download reads lines from
' the file or editor and strips comments with strStrip_Comments. It then finds those markers and
' sends the chosen sections one line at a time with Send_To_Comm. The text-box handlers keep fault
' bits in iFlt, which must be 0 before btnUpload_Click will run; Load swaps the global active
' terminal and document indexes, and Disposed puts them back.
Option Explicit On
Public Class frmUpDnLoad

    Private bContinue As Boolean
    ''' <summary>
    ''' Number of complete lines ParseLines has stored, which is also the index of the slot the next
    ''' line goes into.
    ''' </summary>
    Private iLineCt As Integer
    ''' <summary>
    ''' Received lines for the current read, ending with one slot that is still Nothing; the writers
    ''' stop when they reach it.
    ''' </summary>
    Private strList() As String
    ''' <summary>
    ''' Set by Cancel, by an Abort click or by a failed command; the download loops check it after
    ''' each line they send.
    ''' </summary>
    Private bAbort As Boolean
    Private strTerm As String
    ''' <summary>
    ''' True until Load finishes, so that handlers fired while the controls are being filled do not
    ''' overwrite shared settings.
    ''' </summary>
    Private bLoading As Boolean = True
    Private chrData() As Char
    ''' <summary>
    ''' btnUpload_Click only starts a transfer when this is 0. Besides bit values 1 and 4, the whole
    ''' value is set to 5 when the device reports an error and to 6 by the error handler.
    ''' </summary>
    Private iFlt As Integer = 0                     'bit 0=>DN, bit 2=>Strt Addr
    ''' <summary>
    ''' Address text appended to the list command. It is rebuilt only when the address box holds a
    ''' valid value.
    ''' </summary>
    Private strStrtAddr As String = ""
    Private tpTP As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' First holds the outgoing command, then serves as the receive buffer that carries an
    ''' unfinished line from one chunk to the next.
    ''' </summary>
    Private strData As String = ""
    Private iSavActCom As Integer
    Private iSavActDoc As Integer
    Private strMode As String = ""

    ''' <summary>
    ''' Clears the shared source and destination texts, so the next time the dialog opens it falls
    ''' back to the file name. It also restores the active terminal and document indexes that Load
    ''' replaced.
    ''' </summary>
    Private Sub frmUpDnLoad_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ssRx.Text = ""
        ssTx.Text = ""
        strFrom = ""
        strTo = ""
        iActiveCom = iSavActCom
        iActiveDoc = iSavActDoc
    End Sub

    ''' <summary>
    ''' On any error it shows the message, and Resume Next carries on with the following statement,
    ''' so later steps still run, including clearing bLoading.
    ''' </summary>
    Private Sub frmUpDnLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo LoadErr
        ' dOpacity is a fraction and the spinner shows percent, so 0.8 appears as 80.
        nudOpacity.Value = CDec(dOpacity * 100)
        If iStrtAddr > 0 Then
            txtStrtAddr.Text = iStrtAddr.ToString
        Else
            txtStrtAddr.Text = "1"
        End If
        ' Only a one-character device name is copied back; any other value leaves the box with its
        ' design-time text.
        If strDN.Length = 1 Then
            txtDN.Text = strDN
        End If
        ' The button caption set here is read back as strMode in btnUpload_Click, so it decides
        ' which transfer runs.
        If bUpLd = True Then
            Me.Text = "Upload"
            btnUpload.Text = "Upload"
            ckbNoColorization.Visible = True
            txtStrtAddr.Visible = True
            lblStrtAddress.Visible = True
        Else
            'SET BOXES BASED ON SOURCE
            Me.Text = "Download"
            btnUpload.Text = "Download"
            ckbNoColorization.Visible = False
            txtStrtAddr.Visible = False
            lblStrtAddress.Visible = False
            ' The no-line-limit box is shown only when bFactory is set. In a download it skips
            ' comment stripping for file lines.
            If bFactory Then
                ckbNoLineLimit.Visible = True
            Else
                ckbNoLineLimit.Visible = False
            End If
        End If
        ' An empty strFrom or strTo means strSrcDestFile is used on that side; btnUpload_Click
        ' tests the same lengths to choose between file and editor.
        If strFrom.Length = 0 Then
            txtFrom.Text = "File: " & strSrcDestFile
        Else
            txtFrom.Text = strFrom
        End If
        If strTo.Length = 0 Then
            txtTo.Text = "File: " & strSrcDestFile
        Else
            txtTo.Text = strTo
        End If
        ssMessage.Text = ""
        chkPrograms.Checked = bPrograms
        ' iUpDn_Vars encodes the variable choice: 0 for none, 1 for all variables, 2 for writeable
        ' ones only. The radio buttons are shown only for an upload.
        If iUpDn_Vars = 0 Then
            chkVariables.Checked = False
        Else
            chkVariables.Checked = True
            If bUpLd = False Then
                'Download
                rbtnAllVars.Visible = False
                rbtnWriteable.Visible = False
            Else
                'Upload
                rbtnAllVars.Visible = True
                rbtnWriteable.Visible = True
            End If
            If iUpDn_Vars = 1 Then
                rbtnAllVars.Checked = True
            Else
                rbtnWriteable.Checked = True
            End If
        End If
        If iStrtAddr > 0 Then txtStrtAddr.Text = iStrtAddr.ToString
        ' Points the global active indexes at this transfer's terminal and document, so code that
        ' reads iActiveCom, such as the download sends and the address limits, addresses iActvCom.
        iSavActCom = iActiveCom
        iSavActDoc = iActiveDoc
        iActiveCom = iActvCom
        iActiveDoc = iActvDoc
        ssPortSettings.Text = NT(iActvCom).CTLt.tsslPortSettings.Text
        tpTP.SetToolTip(txtDN, "Device Name to Prefix to Each Line DownLoaded" & Chr(13) & Chr(10) & "Empty = Single Unit, Character = Party Mode")
        bLoading = False
        Exit Sub
LoadErr:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Load Error")
        Resume Next
    End Sub
    ''' <summary>
    ''' Keeps iUpDn_Vars and bPrograms in step with the box once loading is done. A download always
    ''' records 1, since the all/writeable filter is applied only when variables are read back in an
    ''' upload.
    ''' </summary>
    Private Sub chkVariables_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVariables.CheckStateChanged
        If bLoading = False Then
            If chkVariables.Checked = True Then
                If bUpLd = True Then
                    rbtnAllVars.Visible = True
                    rbtnWriteable.Visible = True
                    If rbtnAllVars.Checked = True Then
                        iUpDn_Vars = 1
                    Else
                        iUpDn_Vars = 2
                    End If
                Else
                    iUpDn_Vars = 1
                    rbtnAllVars.Visible = False
                    rbtnWriteable.Visible = False
                End If
                bPrograms = chkPrograms.Checked
            Else
                rbtnAllVars.Visible = False
                rbtnWriteable.Visible = False
                iUpDn_Vars = 0
            End If
        End If
    End Sub


    Private Sub chkPrograms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrograms.Click
        bPrograms = chkPrograms.Checked
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a typed value replace the old address in one go.
    ''' </summary>
    Private Sub txtStrtAddr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrtAddr.GotFocus
        txtStrtAddr.SelectionStart = 0
        txtStrtAddr.SelectionLength = txtStrtAddr.TextLength
    End Sub
    ''' <summary>
    ''' Only digits and backspace are accepted, so a typed address can never hold a sign or letters.
    ''' </summary>
    Private Sub txtStrtAddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrtAddr.KeyPress
        Select Case e.KeyChar
            Case "0" To "9", Chr(8)
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Validates the start address and keeps bit value 4 of iFlt up to date. With digit-only
    ''' typing, non-numeric text is normally the empty box, which counts as a fault.
    ''' </summary>
    Private Sub txtStrtAddr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrtAddr.TextChanged
        Dim lVal As Integer = Val(txtStrtAddr.Text)
        If IsNumeric(txtStrtAddr.Text) = True Then
            iStrtAddr = Val(txtStrtAddr.Text)
            If iStrtAddr > 0 Then
                ' Each device code has its own bound, and an address at or above it is a fault:
                ' 11408 for devices 1, 2 and 4, 6384 for 5 and 6, 8000 for 8. Any other device
                ' code leaves the bit as it was.
                Select Case ANSI_Win(iActiveCom).Device
                    Case 1, 2, 4    'first 2 Perfect, 3rd?
                        If iStrtAddr >= 11408 Then iFlt = iFlt Or 4 Else iFlt = iFlt And Not 4
                    Case 5, 6
                        If iStrtAddr >= 6384 Then iFlt = iFlt Or 4 Else iFlt = iFlt And Not 4
                    Case 8
                        If iStrtAddr >= 8000 Then iFlt = iFlt Or 4 Else iFlt = iFlt And Not 4
                End Select
            ElseIf iStrtAddr = 0 Then
                iStrtAddr = 1
            Else
                iFlt = iFlt Or 4
            End If
        Else
            iFlt = iFlt Or 4
        End If
        ' When the address is valid, strStrtAddr becomes the text that follows the list command.
        ' An address above 1 gets a leading space, so 120 gives " 120" and the command "l  120",
        ' while 1 gives "1" and the command "l 1". A fault leaves strStrtAddr unchanged.
        If (iFlt And 4) = 4 Then
            txtStrtAddr.ForeColor = Color.Red
        Else
            If iStrtAddr > 1 Then
                strStrtAddr = " "
            Else
                strStrtAddr = ""
            End If
            strStrtAddr = strStrtAddr & iStrtAddr.ToString
            txtStrtAddr.ForeColor = Color.Black
            iFlt = iFlt And Not 4
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus as the address box.
    ''' </summary>
    Private Sub txtDN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDN.GotFocus
        txtDN.SelectionStart = 0
        txtDN.SelectionLength = txtDN.TextLength
    End Sub

    ''' <summary>
    ''' Keeps bit value 1 of iFlt up to date for the device-name prefix. An empty box (single unit)
    ''' is valid, as is one character from '!', the digits, ASCII letters or codes 128 to 255.
    ''' Longer or other text is a fault, and a valid entry moves focus to the action button.
    ''' </summary>
    Private Sub txtDN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDN.TextChanged
        If txtDN.Text.Length > 1 Then
            iFlt = iFlt Or 1
            txtDN.ForeColor = Color.Red
        ElseIf txtDN.Text.Length = 1 Then
            Select Case Asc(txtDN.Text)
                Case Asc("!"), Asc("0") To Asc("9"), Asc("A") To Asc("Z"), Asc("a") To Asc("z"), 128 To 255 : iFlt = iFlt And Not 1 : txtDN.ForeColor = Color.Black : btnUpload.Focus()
                Case Else : iFlt = iFlt Or 1 : txtDN.ForeColor = Color.Red
            End Select
        Else
            iFlt = iFlt And Not 1
            txtDN.ForeColor = Color.Black
            btnUpload.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Records the choice only while Variables is checked, so with it unchecked iUpDn_Vars stays 0.
    ''' </summary>
    Private Sub rbtnAllVars_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnAllVars.CheckedChanged
        If chkVariables.Checked = True Then
            If rbtnAllVars.Checked = True Then
                iUpDn_Vars = 1
            Else
                iUpDn_Vars = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits strData into strList from slot iLineCt onward, dropping CR and ending a line at each
    ''' LF. Each stored line grows the array by one, so the last slot stays Nothing. Text after the
    ''' final LF stays in strData so that the next appended chunk completes it. Example: "AB" CR LF
    ''' "C" with iLineCt 0 stores strList(0) = "AB", sets iLineCt to 1 and leaves strData = "C".
    ''' </summary>
    Private Sub ParseLines()
        Dim iP As Integer
        Dim strC As String = ""
        Dim strL As String = ""
        ssRx.Text = "•"
        For iP = 1 To strData.Length
            strC = Mid(strData, iP, 1)
            Select Case strC
                Case Chr(13)                    'CR
                Case Chr(10)                    'LF
                    strList(iLineCt) = strL
                    strL = ""
                    iLineCt = iLineCt + 1
                    ReDim Preserve strList(iLineCt)
                Case Else
                    strL = strL & strC
            End Select
        Next iP
        If strL.Length > 0 Then
            strData = strL
            Application.DoEvents()
        Else
            strData = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs the transfer named on the button; while a transfer is running and the button reads
    ''' Abort, a click only flags it to stop. If any fault is recorded in iFlt, it skips the work
    ''' and reports the fault instead. Every path through the connected branch ends by closing the
    ''' dialog.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Dim iFNum As Integer = 0
        Dim bVars As Boolean = False
        Dim strF As String = ""
        Dim strValidate As String
        Dim iVarLoc As Integer, iPgmLoc As Integer, iEndLoc As Integer
        Dim strP As String = ""
        Dim bVPassed As Boolean
        Dim bPPassed As Boolean
        Dim iResp As MsgBoxResult
        ' Command and marker strings. For device 8 the three command words are replaced below by
        ' their longer forms.
        Dim strP_Start As String = "pg "
        Dim strS_Start As Integer, strPLn As String
        Dim strVars As String = "'[VARIABLES]"
        Dim strPgms As String = "'[PROGRAMS]"
        Dim strEnd As String = "'[END]"
        Dim strRestartAddr As String = "l "
        Dim strPrintAll As String = "pr al"
        Dim uvFnd As FNDLBL

        On Error GoTo DLError
        If iFlt = 0 Then
            strDN = txtDN.Text
            ' With a device name as prefix each line ends in LF, otherwise in CR. The same
            ' terminator follows every command and every downloaded line.
            If strDN = "" Then strTerminator = vbCr Else strTerminator = vbLf
            strMode = btnUpload.Text
            If ANSI_Win(iActvCom).Connected = True Then
                'Connected - check to see if up or download
                If ANSI_Win(iActvCom).Device = 8 Then
                    strP_Start = "pgm "
                    strRestartAddr = "list "
                    strPrintAll = "print all"
                End If
                ' This click reaches the handler while a running transfer is yielding to the
                ' message pump. It only sets the flags and then falls through to the close at the
                ' end.
                If strMode = "Abort" Then
                    bContinue = False
                    bAbort = True
                Else
                    If strMode = "Upload" Then
                        'Upload Op
                        NT(iActvCom).CTLt.iInputMode = 6
                        If iActvDoc > 0 Then NE(iActvDoc).Focus()
                        UseWaitCursor = True
                        btnUpload.Text = "Abort"
                        btnUpload.Refresh()
                        bAbort = False
                        ' An empty strTo sends the output to strSrcDestFile, opened for output, so
                        ' any old content is overwritten. Otherwise the editor's unsaved changes
                        ' are offered for saving, its text is cleared and its device settings are
                        ' matched to the terminal.
                        If strTo.Length = 0 Then
                            iFNum = FreeFile()
                            FileOpen(iFNum, strSrcDestFile, OpenMode.Output)
                        Else
                            If CTLe(iActvDoc).rtbEditor.Modified = True Then QuerySaveEdit(iActvDoc, Doc_Win(iActvDoc).Name)
                            Me.Opacity = dOpacity
                            CTLe(iActvDoc).rtbEditor.Text = ""
                            Doc_Win(iActvDoc).Device = ANSI_Win(iActvCom).Device
                            CTLe(iActvDoc).SetDeviceSettings(True)
                        End If
                        'DO VAR PART
                        If chkVariables.Checked = True Then
                            ssMessage.Text = "Uploading Variables"
                            With NT(iActvCom).CTLt
                                .strReMap_Response = ""
                                ssTx.Text = "•"
                                strData = strDN & strPrintAll & strTerminator
                                ' bSendComm fails when a "?" comes back within 50 ms. In that case
                                ' the upload is aborted and iFlt is set to 5, which also stops
                                ' later reads.
                                If bSendComm(strData, 50) = True Then
                                    .Delay_MSec(500)
                                    ssTx.Text = ""
                                    ' Shrinking to one slot and resetting iLineCt makes the first
                                    ' received line overwrite slot 0.
                                    ReDim Preserve strList(0)
                                    iLineCt = 0
                                    strData = ""
                                    ' Reading ends as soon as a 500 ms wait brings no new text, or
                                    ' once iFlt becomes non-zero. If nothing arrived during the
                                    ' first wait, no lines are read at all.
                                    Do While .strReMap_Response.Length > 0 And iFlt = 0
                                        If .strReMap_Response.Length > 0 Then
                                            strData = strData & .strReMap_Response
                                            ParseLines()
                                            .strReMap_Response = ""
                                        End If
                                        .Delay_MSec(500)
                                    Loop
                                Else
                                    bAbort = True
                                    iFlt = 5
                                End If
                            End With
                            ssTx.Text = ""
                            ssRx.Text = ""
                            If bAbort = False Then
                                'PARSE DATA
                                If strList.Length > 0 Then
                                    If iFNum > 0 Then
                                        'TO FILE
                                        If chkVariables.Checked = True Then PrintLine(iFNum, strVars)
                                        ' Starts at slot 1, so the first received line is not
                                        ' written. In writeable mode a line is kept only if the
                                        ' text before its first space names a label found in table
                                        ' 4 whose DVFs entry has IVF other than "i", RDWR other
                                        ' than "r" and PI other than "i". A line with no space, or
                                        ' one starting with a space, is dropped.
                                        For iVarLoc = 1 To strList.Length - 1
                                            If IsNothing(strList(iVarLoc)) Then
                                                Exit For
                                            ElseIf rbtnAllVars.Checked = True Then
                                                Print(iFNum, strList(iVarLoc) & vbCrLf)
                                            ElseIf InStr(strList(iVarLoc), " ") > 1 Then
                                                strValidate = Mid(strList(iVarLoc), 1, InStr(strList(iVarLoc), " ") - 1)
                                                uvFnd = wFindLabel(strValidate, False, DummyUV, Doc_Win(iActvDoc).Device, iActiveDoc)
                                                If uvFnd.Table = 4 Then
                                                    'verify type of variable
                                                    With CTLe(iActvDoc).DVFs(uvFnd.TblLoc)
                                                        If .IVF <> "i" And .RDWR <> "r" And .PI <> "i" Then
                                                            Print(iFNum, strList(iVarLoc) & vbCrLf)
                                                        End If
                                                    End With
                                                End If
                                            End If
                                        Next iVarLoc
                                        PrintLine(iFNum)
                                    Else
                                        'TO EDITOR
                                        If chkVariables.Checked = True Then
                                            ' ckbNoColorization chooses between MakeLoad_Cmd and
                                            ' inserting the raw text at the editor's selection,
                                            ' each line followed by LF; the same choice is made
                                            ' for every line written to the editor.
                                            If ckbNoColorization.Checked = False Then
                                                MakeLoad_Cmd(strVars, "", False, False)
                                            Else
                                                CTLe(iActvDoc).rtbEditor.SelectedText = strVars & Chr(10)
                                            End If
                                            CTLe(iActvDoc).rtbEditor.SelectedText = Chr(10)
                                        End If
                                        ' Applies the same slot range and writeable filter as the
                                        ' file branch.
                                        For iVarLoc = 1 To strList.Length - 1
                                            If IsNothing(strList(iVarLoc)) Then
                                                Exit For
                                            ElseIf rbtnAllVars.Checked = True Then
                                                If ckbNoColorization.Checked = False Then
                                                    MakeLoad_Cmd(strList(iVarLoc), "", True, False)
                                                Else
                                                    CTLe(iActvDoc).rtbEditor.SelectedText = strList(iVarLoc) & Chr(10)
                                                End If
                                            ElseIf InStr(strList(iVarLoc), " ") > 1 Then
                                                strValidate = Mid(strList(iVarLoc), 1, InStr(strList(iVarLoc), " ") - 1)
                                                uvFnd = wFindLabel(strValidate, False, DummyUV, Doc_Win(iActvDoc).Device, iActiveDoc)
                                                If uvFnd.Table = 4 Then
                                                    'verify type of variable
                                                    With CTLe(iActvDoc).DVFs(uvFnd.TblLoc)
                                                        If .IVF <> "i" And .RDWR <> "r" And .PI <> "i" Then
                                                            If ckbNoColorization.Checked = False Then
                                                                MakeLoad_Cmd(strList(iVarLoc), "", True, False)
                                                            Else
                                                                CTLe(iActvDoc).rtbEditor.SelectedText = strList(iVarLoc) & Chr(10)
                                                            End If
                                                        End If
                                                    End With
                                                End If
                                            End If
                                        Next iVarLoc
                                        CTLe(iActvDoc).rtbEditor.SelectedText = vbLf
                                    End If
                                End If
                            End If
                        End If
                        ssMessage.Text = ""
                        ' The program part runs when Programs was chosen, or when neither box is
                        ' checked, so an upload with no selection still fetches the program.
                        If bPrograms = True Or (chkVariables.Checked = False And chkPrograms.Checked = False) Then
                            If bAbort = False Then
                                ssMessage.Text = "Uploading Program"
                                With NT(iActvCom).CTLt
                                    .strReMap_Response = ""
                                    ssTx.Text = "•"
                                    strData = strDN & strRestartAddr & strStrtAddr & strTerminator
                                    If bSendComm(strData, 50) = True Then
                                        .Delay_MSec(500)
                                        ssTx.Text = ""
                                        ReDim Preserve strList(0)
                                        iLineCt = 0
                                        strData = ""
                                        ' Same polling as the variable read. Clearing the response
                                        ' before parsing does not change the result, because
                                        ' ParseLines works only on strData.
                                        Do While .strReMap_Response.Length > 0 And iFlt = 0
                                            If .strReMap_Response.Length > 0 Then
                                                strData = strData & .strReMap_Response
                                                .strReMap_Response = ""
                                                ParseLines()
                                            End If
                                            .Delay_MSec(500)
                                        Loop
                                    Else
                                        bAbort = True
                                        iFlt = 5
                                    End If
                                End With
                                ssTx.Text = ""
                                ssRx.Text = ""
                            End If
                            If bAbort = False Then
                                ' A count above 0 means at least one LF-terminated line arrived.
                                If iLineCt > 0 Then
                                    'PARSE DATA
                                    If chkPrograms.Checked = True Then
                                        If iFNum > 0 Then
                                            PrintLine(iFNum, strPgms)
                                        Else
                                            If ckbNoColorization.Checked = False Then
                                                MakeLoad_Cmd(strPgms, "", True, False)
                                            Else
                                                CTLe(iActvDoc).rtbEditor.SelectedText = strPgms & Chr(10)
                                            End If
                                        End If
                                    End If
                                    ' A length above 4 needs at least four stored lines besides
                                    ' the trailing Nothing slot. This loop finds the first line
                                    ' from slot 1 on that starts with a digit, takes its number as
                                    ' the program start and points iEndLoc at the slot before it.
                                    ' If no such line exists, iEndLoc stays 0, and since the next
                                    ' loop starts at 1 no start line is inserted.
                                    If strList.Length > 4 Then
                                        For iPgmLoc = 1 To strList.Length - 2
                                            strPLn = strList(iPgmLoc).TrimStart()
                                            Select Case Mid(strPLn, 1, 1)
                                                Case "0" To "9"
                                                    ' Val reads the digits before the first space, so
                                                    ' "100 A=1" gives 100. With no space, InStr returns
                                                    ' 0, the Mid is empty and the start is 0.
                                                    strS_Start = Val(Mid(strPLn, 1, InStr(strPLn, " ")))
                                                    iEndLoc = iPgmLoc - 1
                                                    Exit For
                                            End Select
                                        Next iPgmLoc
                                        ' Copies slots 1 onward. It inserts "pg N" ("pgm N" for
                                        ' device 8) before the line at iEndLoc, strips leading
                                        ' line numbers and skips any line that is exactly ">".
                                        ' Example: slots "l 1", "'hdr", "100 A=1", "110 END", ">"
                                        ' give start 100 and iEndLoc 1, so the output is "pg 100",
                                        ' "'hdr", " A=1", " END" and then the closing "pg ".
                                        For iPgmLoc = 1 To strList.Length - 1
                                            'PUT START NUMBER AT START OF PROGRAM IF NOT IN CODE ('STRING_START)
                                            If IsNothing(strList(iPgmLoc)) Then
                                            Else
                                                If iPgmLoc = iEndLoc Then
                                                    strPLn = strP_Start & strS_Start.ToString
                                                    If iFNum > 0 Then
                                                        Print(iFNum, strPLn & vbCrLf)
                                                    Else
                                                        If ckbNoColorization.Checked = False Then
                                                            MakeLoad_Cmd(strPLn, "", True, False)
                                                        Else
                                                            CTLe(iActvDoc).rtbEditor.SelectedText = strPLn & Chr(10)
                                                        End If
                                                    End If
                                                End If
                                                strPLn = strList(iPgmLoc).TrimStart()
                                                Select Case Mid(strPLn, 1, 1)
                                                    Case "0" To "9"
                                                        ' A numbered line keeps everything from its first
                                                        ' space on, so "120 A" becomes " A". A numbered line
                                                        ' with no space becomes empty.
                                                        If InStr(strPLn, " ") > 0 Then strPLn = Mid(strPLn, InStr(strPLn, " ")) Else strPLn = ""
                                                    Case Else
                                                        strPLn = strPLn
                                                End Select
                                                If strPLn <> ">" Then
                                                    If iFNum > 0 Then
                                                        Print(iFNum, strPLn & vbCrLf)
                                                    Else
                                                        If ckbNoColorization.Checked = False Then
                                                            MakeLoad_Cmd(strPLn, "", True, False)
                                                        Else
                                                            CTLe(iActvDoc).rtbEditor.SelectedText = strPLn & Chr(10)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next iPgmLoc
                                        'DONE PROCESSING PROGRAM
                                        If iFNum > 0 Then
                                            PrintLine(iFNum, strP_Start)
                                            PrintLine(iFNum)
                                        Else
                                            If ckbNoColorization.Checked = False Then
                                                MakeLoad_Cmd(strP_Start, "", True, False)
                                            Else
                                                CTLe(iActvDoc).rtbEditor.SelectedText = strP_Start & Chr(10)
                                            End If
                                        End If
                                        If iFNum = 0 Then CTLe(iActvDoc).rtbEditor.SelectedText = Chr(10)
                                    End If
                                End If
                            End If
                        End If
                        ' '[END] is written only when a section was requested. An open file is
                        ' closed in either case, and editor output is flagged as modified.
                        If chkVariables.Checked = True Or chkPrograms.Checked = True Then
                            If iFNum > 0 Then
                                PrintLine(iFNum, strEnd)
                                FileClose(iFNum)
                            Else
                                If ckbNoColorization.Checked = False Then
                                    MakeLoad_Cmd(strEnd, "", False, False)
                                Else
                                    CTLe(iActvDoc).rtbEditor.SelectedText = strEnd & Chr(10)
                                End If
                                CTLe(iActvDoc).rtbEditor.SelectedText = Chr(10)
                                CTLe(iActvDoc).rtbEditor.Modified = True
                            End If
                        ElseIf iFNum > 0 Then
                            FileClose(iFNum)
                        End If
                        ssMessage.Text = "Done"
                    Else
                        'Download Op
                        Dim strPLns() As String = {""}
                        Dim strV() As String = {""}
                        Dim iLns As Integer = 0
                        Dim iStart As Integer, iEnd As Integer
                        Dim I As Integer
                        Dim strThisLine As String = ""
                        'STRIP COMMENTS FROM DL FILE
                        NT(iActvCom).CTLt.iInputMode = 1
                        NT(iActvCom).Focus()
                        btnUpload.Text = "Abort"
                        btnUpload.Refresh()
                        Me.Opacity = dOpacity
                        Me.UseWaitCursor = True
                        Application.DoEvents()
                        bAddDelay = False
                        If strFrom.Length = 0 Then
                            'FROM FILE
                            iVarLoc = -1
                            iPgmLoc = -1
                            iEndLoc = -1
                            iFNum = FreeFile()
                            FileOpen(iFNum, strSrcDestFile, OpenMode.Input)
                            Do Until EOF(iFNum)
                                ' Lines that are empty after stripping are skipped, so the indexes
                                ' count only kept lines. With ckbNoLineLimit checked, file lines
                                ' are kept as read. Marker lines survive stripping because
                                ' strStrip_Comments returns short lines that start with "'["
                                ' unchanged.
                                If ckbNoLineLimit.Checked = False Then
                                    strThisLine = strStrip_Comments(LineInput(iFNum))
                                Else
                                    strThisLine = LineInput(iFNum)
                                End If
                                If strThisLine.Length > 0 Then
                                    ' Growing by one for each kept line keeps strPLns exactly iLns
                                    ' long. It starts as a single empty slot, so it always has at
                                    ' least one element.
                                    ReDim Preserve strPLns(iLns)
                                    Select Case strThisLine
                                        Case strVars
                                            iVarLoc = iLns
                                        Case strPgms
                                            iPgmLoc = iLns
                                        Case strEnd
                                            iEndLoc = iLns
                                    End Select
                                    strPLns(iLns) = strThisLine
                                    iLns = iLns + 1
                                End If
                            Loop
                            FileClose(iFNum)
                        Else
                            'FROM EDITOR
                            strV = CTLe(iActvDoc).rtbEditor.Lines
                            iVarLoc = -1
                            iPgmLoc = -1
                            iEndLoc = -1
                            For I = 0 To strV.Length - 1
                                strThisLine = strStrip_Comments(strV(I))
                                If strThisLine.Length > 0 Then
                                    ReDim Preserve strPLns(iLns)
                                    Select Case strThisLine
                                        Case strVars
                                            iVarLoc = iLns
                                        Case strPgms
                                            iPgmLoc = iLns
                                        Case strEnd
                                            iEndLoc = iLns
                                    End Select
                                    strPLns(iLns) = strThisLine
                                    iLns = iLns + 1
                                End If
                            Next I
                        End If
                        ' Each Passed flag starts True and becomes False only when its requested
                        ' marker was found, which means that section is to be sent. An absent
                        ' marker asks the user, and OK keeps the flag True so the section is
                        ' skipped.
                        If chkVariables.Checked = True Or chkPrograms.Checked = True Then
                            bVPassed = True
                            bPPassed = True
                            If chkVariables.Checked = True Then
                                If iVarLoc < 0 Then
                                    iResp = MDMsgBox("Did not find requested Data Type:" & Chr(13) & Chr(10) & "('[VARIABLES])" & Chr(13) & Chr(10) & "Continue with Download?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Downloading", False, "")
                                    If iResp = MsgBoxResult.Ok Then bVPassed = True Else bVPassed = False : bAbort = True
                                Else
                                    bVPassed = False
                                End If
                            End If
                            If chkPrograms.Checked = True Then
                                If iPgmLoc < 0 Then
                                    iResp = MDMsgBox("Did not find requested Data Type:" & Chr(13) & Chr(10) & "('[PROGRAMS])" & Chr(13) & Chr(10) & "Continue with Download?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Downloading", False, "")
                                    If iResp = MsgBoxResult.Ok Then bPPassed = True Else bPPassed = False : bAbort = True
                                Else
                                    bPPassed = False
                                End If
                            End If
                            ' Reached when at least one requested section was found. A section
                            ' whose marker is absent is skipped here. Cancel for an absent marker
                            ' sets bAbort, so nothing is sent.
                            If bVPassed = False Or bPPassed = False Then
                                If bVPassed = False And iVarLoc >= 0 And bAbort = False Then
                                    ssMessage.Text = "Downloading Variables"
                                    iStart = iVarLoc
                                    If iPgmLoc >= iVarLoc Then
                                        If iPgmLoc <= iEndLoc Then
                                            If iPgmLoc = 0 Then iEnd = iEndLoc Else iEnd = iPgmLoc
                                        Else
                                            If iPgmLoc > iVarLoc Then iEnd = iPgmLoc Else iEnd = iEndLoc
                                        End If
                                    Else
                                        iEnd = iEndLoc
                                    End If
                                    For I = iStart + 1 To iEnd - 1
                                        If ANSI_Win(iActvCom).Connected = True Then
                                            ' Because Load set iActiveCom to iActvCom, this sends
                                            ' on the transfer's terminal. DoEvents lets an Abort
                                            ' or Cancel click set bAbort between lines.
                                            NT(iActiveCom).CTLt.Send_To_Comm(strDN & strPLns(I) & strTerminator, True)
                                            Application.DoEvents()
                                        Else
                                            Exit For
                                        End If
                                        If bAbort = True Then Exit For
                                    Next I
                                End If
                                If bPPassed = False And iPgmLoc >= 0 And bAbort = False Then
                                    ssMessage.Text = "Downloading Program"
                                    iStart = iPgmLoc
                                    If iPgmLoc < 0 Then
                                        'End of Pgms
                                    ElseIf iPgmLoc <= iVarLoc Then
                                        iEnd = iVarLoc
                                    ElseIf iPgmLoc <= iEndLoc Then
                                        iEnd = iEndLoc
                                    Else
                                        iEnd = strPLns.Count
                                    End If
                                    For I = iStart + 1 To iEnd - 1
                                        ' bAddDelay is set from bTest_For_S_Pg_Num for each
                                        ' program line just before that line is sent.
                                        bAddDelay = bTest_For_S_Pg_Num(strPLns(I))
                                        If ANSI_Win(iActvCom).Connected = True Then
                                            NT(iActiveCom).CTLt.Send_To_Comm(strDN & strPLns(I) & strTerminator, True)
                                            Application.DoEvents()
                                        Else
                                            Exit For
                                        End If
                                        If bAbort = True Then Exit For
                                    Next I
                                End If
                            Else
                                'DOWNLOAD ALL REGARDLESS OF HOW MENUED
                                iEnd = strPLns.Count
                                For I = iStart To iEnd - 1
                                    bAddDelay = bTest_For_S_Pg_Num(strPLns(I))
                                    If ANSI_Win(iActvCom).Connected = True Then
                                        NT(iActiveCom).CTLt.Send_To_Comm(strDN & strPLns(I) & strTerminator, True)
                                        Application.DoEvents()
                                    Else
                                        Exit For
                                    End If
                                    If bAbort = True Then Exit For
                                Next I
                            End If
                        Else
                            'DOWNLOAD ALL REGARDLESS OF HOW MENUED
                            ssMessage.Text = "Downloading All"
                            iStart = 0
                            iEnd = strPLns.Length
                            For I = iStart To iEnd - 1
                                bAddDelay = bTest_For_S_Pg_Num(strPLns(I))
                                If ANSI_Win(iActvCom).Connected = True Then
                                    NT(iActiveCom).CTLt.Send_To_Comm(strDN & strPLns(I) & strTerminator, True)
                                    Application.DoEvents()
                                Else
                                    Exit For
                                End If
                                If bAbort = True Then Exit For
                            Next I
                        End If
                    End If
                End If
            Else
                'NOT CONNECTED
                MDMsgBox(strMode & " Aborted:" & Chr(13) & Chr(10) & "Terminal Port Closed!", MsgBoxStyle.Exclamation, "Terminal Connection", False, "")
            End If
            UseWaitCursor = False
            NT(iActvCom).CTLt.iInputMode = 1
            Me.Close() ' the callers dispose it: Mono leaves the main window disabled when a dialog disposes itself in its modal loop
        Else
            ' Bit value 1 marks a bad name and 4 a bad address. 5 is either both bits together or
            ' the code set after a failed command, told apart by bAbort. Other combinations fall
            ' to the generic text.
            Select Case iFlt
                Case 1 : strF = "Illegal Drive Name"
                Case 2 : strF = "Drive Name Only 1 Character"
                Case 4 : strF = "Illegal Starting Address"
                Case 5 : If bAbort = True Then strF = "Drive detected an error" Else strF = "Drive Name and/or Start Address Faults"
                Case 6 : strF = "Terminal Port Closed"
                Case Else : strF = "Drive Name and/or Start Address Faults"
            End Select
            MDMsgBox(strF, MsgBoxStyle.Exclamation, "Upload/Download Fault", False, "")
        End If
        ' Also resets the terminal's input mode on the fault path, which skips the reset inside
        ' the transfer branch.
        NT(iActvCom).CTLt.iInputMode = 1
        On Error GoTo 0
        Exit Sub
' OK records iFlt 6, which ends any running read loop, and resumes at the statement after the one
' that failed. Cancel closes any open file, resets the cursor and input mode, and leaves the sub.
DLError:    'Upload Error
        iResp = MDMsgBox(Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "Error", False, "")
        If iResp = MsgBoxResult.Cancel Then
            If iFNum > 0 Then FileClose(iFNum)
            UseWaitCursor = False
            NT(iActvCom).CTLt.iInputMode = 1
            Exit Sub
        Else
            iFlt = 6
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the line with any ' comment removed and outer spaces trimmed. Double quotes toggle a
    ''' quoted state in which an apostrophe counts as text, and CR and LF are kept even inside a
    ''' comment. A line that starts with "'[" and is shorter than 14 characters, such as
    ''' '[VARIABLES], is returned whole. Example: a=1 'set gives "a=1", while print "it's" stays as
    ''' it is.
    ''' </summary>
    Private Function strStrip_Comments(ByVal strLine As String) As String
        Dim iP As Integer
        Dim bInQuotes As Boolean = False
        Dim strC As String = ""
        Dim strL As String = ""
        Dim bInComment As Boolean = False

        For iP = 1 To strLine.Length
            strC = Mid(strLine, iP, 1)
            Select Case strC
                Case Chr(34)  'quote character
                    If bInComment = False Then
                        If bInQuotes = False Then bInQuotes = True Else bInQuotes = False
                        strL = strL & strC
                    End If
                Case "'"                        'comment Start Char
                    If bInQuotes = False Then
                        bInComment = True
                        If iP = 1 Then
                            If Mid(strLine, iP + 1, 1) = "[" And strLine.Length < 14 Then
                                strL = strLine
                                Return (strL)
                            End If
                        End If
                    Else
                        strL = strL & strC
                    End If
                Case Chr(13), Chr(10)           'CR or LF - end of line
                    strL = strL & strC
                Case Else                       'add character
                    If bInComment = False Then strL = strL & strC
            End Select
        Next iP
        strL = Trim(strL)
        Return (strL)
    End Function
    ''' <summary>
    ''' Returns True when the line, lowercased and trimmed, is just "s" or "pg", optionally followed
    ''' by spaces and a ' comment. Examples: "S", "s 'halt", "s'x" and "PG 'x" give True; "s1", "pg
    ''' 100" and "pgm" give False.
    ''' </summary>
    Private Function bTest_For_S_Pg_Num(ByVal strLine As String) As Boolean
        Dim strC As String = Trim(strLine.ToLower)
        Dim iCom As Integer, strSPG As Integer, strPG As Integer
        Dim bRtn As Boolean = False
        If strC.Length > 0 Then
            strSPG = InStr(1, strC, "s")
            strPG = InStr(1, strC, "pg")
            iCom = InStr(1, strC, "'")
            If strSPG = 1 Then
                If iCom = 0 Then
                    If strC.Length = 1 Then bRtn = True
                Else
                    If iCom - strSPG >= 1 Then
                        If Trim(Mid(strC, strSPG, iCom - strSPG)) = "s" Then bRtn = True
                    End If
                End If
            ElseIf strPG = 1 Then
                If iCom > strPG Then
                    If iCom - strPG >= 2 Then
                        If Trim(Mid(strC, strPG, iCom - strPG)) = "pg" Then bRtn = True
                    End If
                ElseIf iCom = 0 And strC.Length = 2 Then
                    bRtn = True
                End If
            End If
        End If
        Return bRtn
    End Function
    ''' <summary>
    ''' Returns the index of the first element exactly equal to strLkFor, or -1 when no element
    ''' matches.
    ''' </summary>
    Private Function FindStr(ByRef Lines() As String, ByVal strLkFor As String) As Integer
        Dim iP As Integer = -1
        Dim I As Integer
        For I = 0 To Lines.Count - 1
            If Lines(I) = strLkFor Then iP = I : Exit For
        Next I
        Return iP
    End Function
    ''' <summary>
    ''' Clears the terminal's captured response, sends strMsg, waits iDelay ms and reports failure
    ''' if any "?" arrived in that time. The response is left in place, so a caller's read loop also
    ''' picks up what came during the wait.
    ''' </summary>
    Private Function bSendComm(ByVal strMsg As String, Optional ByVal iDelay As Integer = 50) As Boolean
        Dim uv As userctlTerminal = NT(iActvCom).CTLt
        uv.strReMap_Response = ""
        uv.Send_To_Comm(strMsg, True)
        uv.Delay_MSec(iDelay)
        If InStr(uv.strReMap_Response, "?") > 0 Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Sets the abort flags that the download loops check after each line, restores full opacity
    ''' and the normal cursor, lets pending events run, and then closes the dialog.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        UseWaitCursor = False
        Me.Opacity = 1
        bAbort = True
        bContinue = False
        Application.DoEvents()
        Me.Close()
    End Sub

    ''' <summary>
    ''' After loading, the spinner's percent value becomes dOpacity, so 80 gives 0.8. While loading,
    ''' the handler only clamps dOpacity to the range 0.25 to 1.
    ''' </summary>
    Private Sub nudOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpacity.ValueChanged
        If bLoading = False Then
            dOpacity = CDbl(nudOpacity.Value / CDec(100))
        Else
            If dOpacity > 1 Then
                dOpacity = 1
            ElseIf dOpacity < 0.25 Then
                dOpacity = 0.25
            End If
        End If
    End Sub


End Class
