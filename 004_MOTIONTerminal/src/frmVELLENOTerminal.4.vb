' Creates and fills the editor and terminal child windows of this MDI form, opens program files
' into them and saves editor or terminal contents to disk. A new window is first sized in its
' Doc_Win or ANSI_Win record, then registered in Windows at index WindowCt and given a child form,
' after which the window list and main menu are rebuilt. An opened file either starts a new
' document window or reloads the active one through PutDocInCurDocWin, which clears per-document
' state before LoadProgram feeds the file line by line into MakeLoad_Cmd. iActiveDoc and
' iActiveCom select which editor or terminal later calls act on, so they are set before the child
' form is shown.
Imports System.IO
Imports CommPort
Imports MOTION_Terminal.StartUpModule
Imports System.Text

Partial Public Class frmVELLENOTerminal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the editor child for slot iCt of Doc_Win and registers it at Windows(WindowCt), so
    ''' callers must already have grown Windows and Doc_Win to those indices. For a new document the
    ''' device code comes from the file extension, else from the active terminal, else 1. Any
    ''' failure is shown through MDMsgBox with Err.Description instead of being raised.
    ''' </summary>
    Private Sub AddNewDocWin(ByVal iCt As Integer, ByVal strFile As String)
        Dim iDevice As Integer
        Dim strFullName As String = ""
        Dim iHt As Integer
        Try
            Doc_Win(iCt).Name = strFile
            Try
                ' A bad path throws here; the catch falls back to the raw string as the title and
                ' device 0, so the window still opens.
                Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iCt).Name)
                strFullName = fi.Name
                iDevice = iParseExtention(fi.Extension)
            Catch ex As Exception
                iDevice = 0
                strFullName = strFile
                MsgBox(ex.Message)
            End Try
            If Doc_Win(iCt).NewDoc = True Then
                If iDevice > 0 Then
                    Doc_Win(iCt).Device = iDevice
                Else
                    If iComm_Ct > 0 Then
                        Doc_Win(iCt).Device = ANSI_Win(iActiveCom).Device
                    Else
                        Doc_Win(iCt).Device = 1     'Assume VELLENO program for new Window
                    End If
                End If
                ' Device 3 gives LMD_Device 10, device 2 gives 7, and every other code, including
                ' 0, gives 1.
                If Doc_Win(iCt).Device = 3 Then
                    Doc_Win(iCt).LMD_Device = 10
                ElseIf Doc_Win(iCt).Device = 2 Then
                    Doc_Win(iCt).LMD_Device = 7
                Else
                    Doc_Win(iCt).LMD_Device = 1
                End If

                ' Each new window is offset 10 units right and down for each earlier document;
                ' with iDoc_Ct = 3 it sits 20 units from Doc_Win(0).
                Doc_Win(iCt).Top = Doc_Win(0).Top + 10 * (iDoc_Ct - 1)
                Doc_Win(iCt).Left = Doc_Win(0).Left + 10 * (iDoc_Ct - 1)
                Doc_Win(iCt).Width = Doc_Win(0).Width
                With Me.ClientSize
                    '                 Programmer Status bar                 Terminal Strip and Menu
                    iHt = .Height - (ssCyriRioProgrammer.Height + (mnuCyriRioPgmmr.Height * 2 + Doc_Win(iCt).Top + tsGreenBar.Height + 5))
                End With
                ' iHt is the client height left below the window's top after the status bar, two
                ' menu heights, the green strip and 5 units; e.g. client 600, status 22, menu 24,
                ' strip 25 and top 20 give 600 - (22 + 48 + 20 + 25 + 5) = 480, and
                ' Doc_Win(0).Height is used only if it fits.
                If Doc_Win(0).Height > iHt Then
                    Doc_Win(iCt).Height = iHt
                Else
                    Doc_Win(iCt).Height = Doc_Win(0).Height
                End If
            End If

            Windows(WindowCt).Pointer = iCt
            Windows(WindowCt).Type = 1
            ReDim Preserve NE(WindowCt)
            Windows(WindowCt).Name = strFullName
            ReDim Preserve CTLe(iCt)
            ' The second ReDim Preserve sets the final upper bound of NE to iCt, keeping the forms
            ' stored below it.
            ReDim Preserve NE(iCt)
            NE(iCt) = New frmEdit
            ' The editor control CTLe(iCt) must already exist; it is hosted in the new frmEdit
            ' before the form becomes an MDI child.
            NE(iCt).Controls.Add(CTLe(iCt))
            NE(iCt).MdiParent = Me
            NE(iCt).Height = Doc_Win(iCt).Height
            ' iSEMTerm_Full_Name selects the full path as the caption; otherwise the bare file
            ' name taken from FileInfo is shown.
            If iSEMTerm_Full_Name Then
                NE(iCt).Text = Doc_Win(iCt).Name
            Else
                NE(iCt).Text = Windows(WindowCt).Name
            End If
            ' iActiveDoc is set before Show and AddFile because AddFile and the later menu
            ' handlers read it to find the current document.
            iActiveDoc = iCt
            NE(iCt).Show()
            ' DoEvents lets the new form finish showing before the history and window lists are
            ' rebuilt.
            Application.DoEvents()
            AddFile(iActiveDoc)

            AddWindowList()
            mnuFindComm.Enabled = True

            ActiveWindow.Name = Windows(WindowCt).Name
            ActiveWindow.Pointer = iActiveDoc
            ActiveWindow.Type = 1
            ActiveWindow.WinPtr = WindowCt
            ' Simulator labels and watch list are refreshed only when the simulator menu is
            ' checked and its form instance exists.
            If mnuSimulator.Checked Then
                If Not IsNothing(frmSimulator) Then
                    With frmSimulator
                        .Fill_Program_Labels()
                        .FillWatchWindow()
                    End With
                End If
            End If
            Configure_Main_Menu(1)
            ReturnFocusToEditor()
            Refresh()
        Catch ex As Exception
            MDMsgBox(Err.Description, MsgBoxStyle.OkOnly, "", False, "")
        End Try
    End Sub
    ''' <summary>
    ''' Maps a file extension to a device code; any extension not listed returns 0, which
    ''' AddNewDocWin treats as no device taken from the file.
    ''' </summary>
    Private Function iParseExtention(ByVal strExt As String) As Integer

        iParseExtention = 0
        Select Case strExt
            Case ".mxt"
                iParseExtention = 6
            Case ".axt"
                iParseExtention = 5
            Case ".ixt"
                iParseExtention = 1
            Case ".lxt"
                iParseExtention = 8
        End Select
    End Function

    ''' <summary>
    ''' Appends a document name to strFile_History when history is enabled and the active document's
    ''' name is not already present. The scan starts at index 1, so entries live at 1 through
    ''' iFile_History_Ct.
    ''' </summary>
    Private Sub AddFile(ByVal iDCt As Integer)

        'Add File to History List or store device type
        If iSEMTerm_Rem_FileHistory <> 0 Then            'Update File History if enabled
            Dim bAddFile As Boolean = True
            ' A Nothing array means no history yet; the first addition ReDims it so index
            ' iFile_History_Ct exists.
            If Not IsNothing(strFile_History) Then
                For ctr = 1 To UBound(strFile_History)
                    If Doc_Win(iActiveDoc).Name = strFile_History(ctr) Then
                        bAddFile = False
                        Exit For
                    End If
                Next ctr
            End If
            If bAddFile Then
                iFile_History_Ct = iFile_History_Ct + 1
                ReDim Preserve strFile_History(iFile_History_Ct)
                strFile_History(iFile_History_Ct) = Doc_Win(iDCt).Name
            End If
        End If
    End Sub

    Private Sub mnuNewEditWin_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnNew.MouseUp, mnuNew.MouseUp, mnuNewEditWin.MouseUp, mnuNewEditWindow.MouseUp
        Dim dia As System.Windows.Forms.DialogResult
        ' bNewWin and strNewFileName are reset before the dialog sets them, so values from an
        ' earlier dialog are not reused; bLoaded stays False until an OK result has been handled.
        bNewWin = False
        strNewFileName = ""
        dia = frmNewDocument.ShowDialog(Me)
        bLoaded = False
        If dia = System.Windows.Forms.DialogResult.OK Then
            ' A new window is made when the dialog asked for one or no editor form exists at
            ' iActiveDoc; otherwise the named file replaces the active document.
            If bNewWin Or IsNothing(NE(iActiveDoc)) Then
                Add_New_Document_Window()
            Else
                PutDocInCurDocWin(strNewFileName)
            End If
            Configure_Main_Menu(1)
            bLoaded = True
        End If
    End Sub
    'Loads up a Terminal Program if there is one Checks for an IXT file or if extension is missing
    Private Sub LoadProgram(ByVal iDocNum As Integer, ByVal strFile As String)

        ' Reads strFile line by line into MakeLoad_Cmd, which fills the active editor; an empty or
        ' absent path does nothing, and any exception is shown in a message box. The extension is
        ' read from Doc_Win(iActiveDoc).Name, which PutDocInCurDocWin sets to strFile just before
        ' calling.
        Try
            If strFile.Length > 0 Then
                If My.Computer.FileSystem.FileExists(strFile) Then
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
                    Dim strExt As String = fi.Extension
                    Dim iDevice As Integer
                    Select Case strExt
                        Case ".mxt"
                            iDevice = 6
                        Case ".axt"
                            iDevice = 5
                        Case ".ixt"
                            ' For .ixt a device already chosen for the document is kept and only 0
                            ' falls back to 1; unlisted extensions take the active terminal's
                            ' device.
                            If Doc_Win(iActiveDoc).Device = 0 Then
                                iDevice = 1              ' Assume VELLENO program
                            Else
                                iDevice = Doc_Win(iActiveDoc).Device             ' already has chooosen Device type 
                            End If
                        Case ".lxt"
                            iDevice = 8
                        Case Else
                            'Assign the selected device
                            iDevice = ANSI_Win(iActiveCom).Device
                    End Select
                    Doc_Win(iActiveDoc).Device = iDevice
                    ' The warning flag is cleared when device 8 loads with a warning string
                    ' shorter than 3 characters, or for any device when the string is longer than
                    ' 2; device 5 with a 2-character string keeps it set.
                    If bSU_Warning Then
                        If iDevice = 8 And strShow_SU_Warning_SU.Length < 3 Then
                            bSU_Warning = False
                        ElseIf strShow_SU_Warning_SU.Length > 2 Then
                            bSU_Warning = False
                        End If
                    End If
                    With CTLe(iActiveDoc)
                        .iIndentLevel = 0

                        ' Auto-indent and tab handling are switched off while lines are inserted
                        ' so loaded text is not reformatted, and are restored after the file
                        ' closes.
                        Dim AIndnt As Boolean = .DOCView.AIndnt
                        Dim TabEn As Boolean = .DOCView.TabEn
                        .DOCView.AIndnt = False
                        .DOCView.TabEn = False
                        bPgmming(iActiveDoc) = False
                        bGlobal(iActiveDoc) = True
                        Dim iPtr As Integer = FreeFile()
                        FileOpen(iPtr, strFile, OpenMode.Input)
                        Dim strText As String
                        Do While Not EOF(iPtr)
                            strText = LineInput(iPtr)
                            MakeLoad_Cmd(strText, "", True, False)
                            With CTLe(iActiveDoc).rtbEditor
                                ' Undo history is cleared after every line so the load itself
                                ' cannot be undone back into an empty editor.
                                While .CanUndo
                                    .ClearUndo()
                                End While
                            End With
                        Loop
                        FileClose(iPtr)
                        ' Marking the editor unmodified keeps the freshly loaded text from
                        ' counting as an unsaved change.
                        .rtbEditor.Modified = False
                        .DOCView.AIndnt = AIndnt
                        .DOCView.TabEn = TabEn
                    End With
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub mnuNewTerminalWin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuNewTermWindow.MouseUp, mnuNewTerminalWin.MouseUp
        ' Grows Windows and ANSI_Win by one, copies defaults from ANSI_Win(0) and gives the
        ' terminal a unique name; WindowCt and iComm_Ct are incremented first because
        ' AddNewTermWin indexes with them.
        WindowCt = WindowCt + 1
        ReDim Preserve Windows(WindowCt)
        Windows(WindowCt) = New ACTIVEWIN
        iComm_Ct = iComm_Ct + 1
        ReDim Preserve ANSI_Win(iComm_Ct)
        ANSI_Win(iComm_Ct) = New VELLENO_ANSI_WINDOW
        Fill_Ansi_with_Ansi0(ANSI_Win(iComm_Ct))
        ANSI_Win(iComm_Ct).Window.Name = strNextTerminalName()
        ANSI_Win(iComm_Ct).Window.NewDoc = True
        ANSI_Win(iComm_Ct).Window.WinPtr = WindowCt
        ANSI_Win(iComm_Ct).Window.State = FormWindowState.Normal
        AddNewTermWin(iComm_Ct, ANSI_Win(iComm_Ct).Window.Name)
    End Sub
    Private Function strNextTerminalName() As String
        Dim bFound As Boolean
        Dim iCount As Integer
        Dim str As String = ""
        ' Counting starts at iDoc_Ct + 1 and rises until no terminal has the name; with iDoc_Ct =
        ' 1 and Terminal2 taken, the result is Terminal3.
        iCount = iDoc_Ct + 1
        Do
            bFound = True
            str = "Terminal" & Format(iCount, "")
            For ctr = 1 To iComm_Ct
                If ANSI_Win(ctr).Window.Name = str Then
                    iCount = iCount + 1
                    bFound = False
                    Exit For
                End If
            Next ctr
        Loop While Not bFound
        Return str
    End Function
    ''' <summary>
    ''' Sizes a new terminal from ANSI_Win(0), offsets it 10 units per index and clamps its height
    ''' to the free client area as AddNewDocWin does, then records it in Windows(WindowCt) as type 2
    ''' and shows a frmTerm for it.
    ''' </summary>
    Private Sub AddNewTermWin(ByVal iCt As Integer, ByVal strName As String)
        Dim iHt As Integer

        If ANSI_Win(iCt).Window.NewDoc Then                    'Comm[Terminal] Windows
            Set_Term(ANSI_Win(iCt), ANSI_Win(0))
            ANSI_Win(iCt).Window.Name = strName
            ANSI_Win(iCt).Window.Top = ANSI_Win(iCt).Window.Top + 10 * (iCt - 1)
            ANSI_Win(iCt).Window.Left = ANSI_Win(iCt).Window.Left + 10 * (iCt - 1)
            ANSI_Win(iCt).Window.Width = ANSI_Win(0).Window.Width
            With Me.ClientSize
                '                 Programmer Status bar                 Terminal Strip and Menu
                iHt = .Height - (ssCyriRioProgrammer.Height + (mnuCyriRioPgmmr.Height * 2 + ANSI_Win(iCt).Window.Top + tsGreenBar.Height + 5))
            End With
            If ANSI_Win(iCt).Window.Height > iHt Then
                ANSI_Win(iCt).Window.Height = iHt
            Else
                ANSI_Win(iCt).Window.Height = ANSI_Win(0).Window.Height
            End If
        End If
        'Processing Begins Here
        Windows(WindowCt).Type = 2              'Terminal Window
        Windows(WindowCt).Pointer = iCt         'ANSI_Win Pointer
        Windows(WindowCt).Name = ANSI_Win(iCt).Window.Name
        'Create the Terminal Window
        ReDim Preserve NT(iCt)
        NT(iCt) = New frmTerm
        NT(iCt).MdiParent = Me
        NT(iCt).Text = Windows(WindowCt).Name
        NT(iCt).Height = ANSI_Win(iCt).Window.Height
        ' iActiveCom is set before Show so the new terminal is current when the menu is configured
        ' for type 2.
        iActiveCom = iCt
        NT(iCt).Show()
        AddWindowList()
        Configure_Main_Menu(2)
    End Sub
    Private Sub mnuOpen_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.MouseUp, tsbtnOpen.Click
        'Opens an Existing File On The Disk
        If mnuSimulator.Checked Then
            ' Loading is refused while the simulator is running the active editor's program,
            ' because the load would replace that program's text.
            If CTLe(iActiveDoc).bPgmRunning Then
                MDMsgBox("Simulator is Running!" & vbNewLine & "Stop Simulation, then Load new Program", MsgBoxStyle.Exclamation, "Simulator Running", False, "")
                Exit Sub
            End If
        End If
        SetupDialog(ofdEditor, 5, "")
        With ofdEditor
            .InitialDirectory = strUser_Dir
            .RestoreDirectory = False
            Dim dia As System.Windows.Forms.DialogResult = .ShowDialog
            If dia = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            Application.DoEvents()

            If .FileName.Length > 0 Then
                If My.Computer.FileSystem.FileExists(.FileName) Then
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(.FileName)
                    strLastDirectory = fi.DirectoryName
                    strUser_Dir = fi.DirectoryName
                    ' With iActiveDoc 0 the file opens in a new window through strNewFileName;
                    ' otherwise it replaces the active document, and its BP array is reset to one
                    ' element.
                    If iActiveDoc = 0 Then
                        strNewFileName = .FileName
                        Add_New_Document_Window()
                    Else
                        PutDocInCurDocWin(.FileName)
                        With CTLe(iActiveDoc).rtbEditor
                            .SelectionStart = 0
                            .SelectionLength = 0
                        End With
                        ReDim CTLe(iActiveDoc).BP(0)
                        AddFile(iActiveDoc)
                        AddWindowList()
                        Fill_FileHistory()
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replaces the active editor's content with strFile: offers to save pending changes, clears
    ''' the watch list, user variables and parse flags, renames the window entry when the file name
    ''' differs, then reloads through LoadProgram. FindWindow searches by the bare file name, so it
    ''' depends on Rename_Windows_Item having updated the entry.
    ''' </summary>
    Private Sub PutDocInCurDocWin(ByVal strFile As String)
        'Closes the Current File in the Active Window and Opens the strFile in it
        Dim rtb As RichTextBoxEx = CTLe(iActiveDoc).rtbEditor
        If Doc_Win(iActiveDoc).Changed Then
            QuerySaveEdit(iActiveDoc, Doc_Win(iActiveDoc).Name)
        End If
        Dim strOld As String = NE(iActiveDoc).Text
        Doc_Win(iActiveDoc).Name = strFile
        Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
        Doc_Win(iActiveDoc).WatchCt = 0
        ReDim Doc_Win(iActiveDoc).WatchList(0)
        If strOld <> fi.Name Then
            Rename_Windows_Item(strOld, fi.Name)
            Application.DoEvents()
        End If
        If iSEMTerm_Full_Name Then
            NE(iActiveDoc).Text = Doc_Win(iActiveDoc).Name
        Else
            NE(iActiveDoc).Text = fi.Name
        End If
        rtb.Text = ""
        'Renew the Parsing Data  Erase Program variables on New File Load
        CTLe(iActiveDoc).ProgUV = New USER_VAR(0) {}
        CTLe(iActiveDoc).iProgUV_Ct = 0
        bPgmming(iActiveDoc) = False
        bGlobal(iActiveDoc) = False
        LoadProgram(iActiveDoc, strFile)

        rtb.SelectionStart = rtb.Text.Length
        ' Clearing Modified after the caret moves to the end stops the reload from prompting for a
        ' save.
        rtb.Modified = False        ' Otherwise Checks if changes Need to be saved
        'Set the active window
        ActiveWindow = FindWindow(fi.Name)
        If mnuSimulator.Checked Then
            With frmSimulator
                .FillWatchWindow()
            End With
        End If
    End Sub
    Private Sub mnuExit_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.MouseUp
        Me.Close()
    End Sub
    Private Sub mnuAbout_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.MouseUp
        frmAbout.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Saves by active window type: type 1 writes the editor's plain text to its document path,
    ''' backing up an existing file first; type 2 writes the terminal text, or only the selection
    ''' when one exists, as UTF-8 with a byte order mark. A document path without an extension is
    ''' written only when drGet_File returns Yes.
    ''' </summary>
    Friend Sub SaveFile()
        If ActiveWindow.Type = 1 Then
            Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
            Dim strExt As String = fi.Extension
            If strExt.Length > 0 Then
                If fi.Exists Then
                    Backup_File(Doc_Win(iActiveDoc).Name)
                End If
                CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, RichTextBoxStreamType.PlainText)
                CTLe(iActiveDoc).rtbEditor.Modified = False

            Else
                If drGet_File(1, 5, Doc_Win(iActiveDoc).Name) = System.Windows.Forms.DialogResult.Yes Then
                    CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, RichTextBoxStreamType.PlainText)
                    CTLe(iActiveDoc).rtbEditor.Modified = False
                End If
            End If
        ElseIf ActiveWindow.Type = 2 Then

            ' An empty terminal file name becomes the user directory plus the terminal's name and
            ' .txt, such as Terminal2.txt; a set name is backed up first when it has an extension
            ' and exists.
            If strCOMM_FileName.Length > 0 Then
                Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strCOMM_FileName)
                Dim strExt As String = fi.Extension
                If strExt.Length > 0 Then
                    If fi.Exists Then
                        Backup_File(strCOMM_FileName)
                    End If
                End If
            Else
                strCOMM_FileName = strUser_Dir & "\" & ANSI_Win(iActiveCom).Window.Name & ".txt"
            End If

            Dim strData As String = ""
            With NT(iActiveCom).CTLt.vellenoComm
                If .SelLength > 0 Then
                    strData = .SelText
                Else
                    .SelStart = 0
                    .SelLength = .ctlText.Length
                    strData = .SelText
                End If
                ' The selection is cleared and the caret moved to the end so the terminal keeps
                ' appending after the save.
                .SelLength = 0
                .SelStart = .ctlText.Length

                strData = strParseCopy(strData)
                ' When strParseCopy leaves no text, no file is created and any existing file stays
                ' untouched.
                If strData.Length > 0 Then
                    Dim myfile As System.IO.FileStream = System.IO.File.Create(strCOMM_FileName)
                    Dim info As Byte() = New UTF8Encoding(True).GetBytes(strData)
                    myfile.Write(info, 0, info.Length)
                    myfile.Close()
                End If
            End With
        End If
    End Sub
    Private Sub mnuSave_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.MouseUp, tsbtnSave.Click
        SaveFile()
    End Sub

End Class
