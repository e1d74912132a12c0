' 1234567890123456789012345678901234567890123456789012345678901234567890123456789012
'           1         2         3         4         5         6         7         8
Partial Public Class frmVELLENOTerminal
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Rebuilds the Upload and Download submenus and switches the rest of the menus and toolbar
   ''' between editor mode (iType = WinType.Editor) and terminal mode (any other value). It reads
   ''' the active window from ActiveWindow, so ActiveWindow must already point at the window being
   ''' activated.
   ''' </summary>
   Friend Sub Configure_Main_Menu(ByVal iType As Integer)

      Dim I As Integer
      Dim tssCurrentNE As ToolStripSeparator
      Dim tsmiCurrent As ToolStripMenuItem
      Dim tsmiTarget As ToolStripMenuItem
      Dim tssTarget As ToolStripSeparator
      Dim tsmiTargetNE As ToolStripMenuItem
      Dim tsmiSource As ToolStripMenuItem

      ' From here on, a failing statement is skipped and the rest still runs. For example, a bad
      ' Doc_Win or ANSI_Win index leaves only that menu setting unchanged.
      On Error Resume Next

      ' If the assistant was set up for a different window type or device than the active window
      ' has, its panels are hidden and its forms closed. The If() operator reads the device from
      ' Doc_Win for a document window and from ANSI_Win for any other window.
      If AssistantTypes.WinTyp <> ActiveWindow.Type Or AssistantTypes.DrvTyp <> If(ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS, Doc_Win(ActiveWindow.Pointer).Device, ANSI_Win(ActiveWindow.Pointer).Device) Then
         pnlPgmmgAssistant.Visible = False
         pnlConfigAssistant.Visible = False
         mnuAssistant.Checked = False
         CloseForms()
      End If

      ' In terminal mode, Upload lists one "To:" item for each open editor, then a separator and
      ' "To: File...". Every item uses the same Upload handler, which gets the clicked item as
      ' sender.
      With mnuUpload.DropDownItems
         .Clear()
         If iType = WinType.Terminal Then
            ' Editor items appear only when NE.Count exceeds 1. Slots 1 to iDoc_Ct are scanned and
            ' empty slots are skipped, so closed editors leave no item.
            If NE.Count > 1 Then
               For I = 1 To iDoc_Ct
                  If Not IsNothing(NE(I)) Then
                     tsmiCurrent = New ToolStripMenuItem
                     tsmiCurrent.Text = "To: " & NE(I).Text
                     .Add(tsmiCurrent)
                     AddHandler tsmiCurrent.Click, AddressOf Upload
                  End If
               Next
               tssCurrentNE = New ToolStripSeparator()
               .Add(tssCurrentNE)
            End If
            tsmiTarget = New ToolStripMenuItem
            tsmiTarget.Text = "To: File..."
            .Add(tsmiTarget)
            AddHandler tsmiTarget.Click, AddressOf Upload
         Else
            ' In editor mode, Upload lists only the open terminals, as "From:" items, with no
            ' separator and no file item.
            If NT.Count > 1 Then
               For I = 1 To iComm_Ct
                  If Not IsNothing(NT(I)) Then
                     tsmiCurrent = New ToolStripMenuItem
                     tsmiCurrent.Text = "From: " & NT(I).Text
                     .Add(tsmiCurrent)
                     AddHandler tsmiCurrent.Click, AddressOf Upload
                  End If
               Next
            End If
         End If
      End With
      ' Download mirrors Upload with the words swapped. Terminal mode gives "From:" editors plus
      ' "From: File...", and editor mode gives "To:" terminals.
      With mnuDownload.DropDownItems
         .Clear()
         If iType = WinType.Terminal Then
            If NE.Count > 1 Then
               For I = 1 To iDoc_Ct
                  If Not IsNothing(NE(I)) Then
                     tsmiSource = New ToolStripMenuItem
                     tsmiSource.Text = "From: " & NE(I).Text
                     .Add(tsmiSource)
                     AddHandler tsmiSource.Click, AddressOf Download
                  End If
               Next
               tssTarget = New ToolStripSeparator()
               .Add(tssTarget)
            End If
            tsmiTargetNE = New ToolStripMenuItem
            tsmiTargetNE.Text = "From: File..."
            .Add(tsmiTargetNE)
            AddHandler tsmiTargetNE.Click, AddressOf Download
         Else
            If NT.Count > 1 Then
               For I = 1 To iComm_Ct
                  If Not IsNothing(NT(I)) Then
                     tsmiTarget = New ToolStripMenuItem
                     tsmiTarget.Text = "To: " & NT(I).Text
                     .Add(tsmiTarget)
                     AddHandler tsmiTarget.Click, AddressOf Download
                  End If
               Next
            End If
         End If
      End With
      ' Editor mode enables the file and editing commands and hides the terminal-only utilities.
      If iType = WinType.Editor Then
         mnuNew.Enabled = True
         mnuOpen.Enabled = True
         mnuSave.Enabled = True
         mnuSaveAs.Enabled = True
         mnuPrint.Enabled = True
         undo.Enabled = True
         redo.Enabled = True
         cut.Enabled = True
         delete.Enabled = True

         ' The simulator can be enabled only for the device types listed here; any other device
         ' type disables it.
         Select Case Doc_Win(ActiveWindow.Pointer).Device
            Case ControllerTypes.LMDxM, ControllerTypes.LMAxM, _
                 ControllerTypes.LMDxPV2, ControllerTypes.ASI, _
                 ControllerTypes.VELLENO
               mnuSimulator.Enabled = True
            Case Else
               mnuSimulator.Enabled = False
         End Select

         tssTerminalUtilities.Visible = False
         mnuFindComm.Visible = False
         tssReMap.Visible = False
         mnuRemapDrive.Visible = False
         mnuShaftFlatPos.Visible = False
         mnuMotorPWMSettings.Visible = False
         tssRamViewer.Visible = False
         mnuRamViewer.Visible = False

         'changes the menus, if the ASM is visible
         If mnuAssistant.Checked = True Then
            btnStartPgmming.Enabled = True
            ' The programming flag of the active document picks both the button caption and the
            ' group box title, Local while programming and Global otherwise.
            If bPgmming(iActiveDoc) Then
               btnStartPgmming.Text = "End Programming"
               gbGlobal.Text = "Local"
            Else
               btnStartPgmming.Text = "Start Programming"
               gbGlobal.Text = "Global"
            End If
         End If

         mnuCapture.Enabled = False
         mnuUpgrade.Enabled = False
         ReturnFocusToEditor()  'this returns focus back to the editor after the ASM

         'Set context menu items
         tsbtnNew.Enabled = True
         tsbtnOpen.Enabled = True
         tsbtnSave.Enabled = True
         tsbtnCut.Enabled = True
         tsbtnClearTerminal.Enabled = False
         tsbtnPrint.Enabled = True
      Else
         mnuNew.Enabled = False
         mnuOpen.Enabled = False
         mnuSave.Enabled = True
         mnuSaveAs.Enabled = True
         mnuPrint.Enabled = True
         undo.Enabled = False
         redo.Enabled = False
         cut.Enabled = False
         delete.Enabled = False
         mnuSimulator.Enabled = False
         tssTerminalUtilities.Visible = True
         mnuFindComm.Visible = True

         mnuShaftFlatPos.Visible = True
         ' This range test depends on the numeric order of ControllerTypes, covering every value
         ' from LMDxM to LMDxPV2 inclusive.
         If ANSI_Win(iActiveCom).Device >= ControllerTypes.LMDxM And ANSI_Win(iActiveCom).Device <= ControllerTypes.LMDxPV2 Then 'LMD types only
            mnuShaftFlatPos.Enabled = True
         Else
            mnuShaftFlatPos.Enabled = False
         End If
         If ANSI_Win(iActiveCom).Device = ControllerTypes.LMDxPV2 Then 'v1 vs v2 LMD
            mnuMotorPWMSettings.Visible = True
         Else
            mnuMotorPWMSettings.Visible = False
         End If

         ' Remap is offered for just these three types. LMDxPV2 is not among them, even though it
         ' passes the range test above.
         If ANSI_Win(iActiveCom).Device = ControllerTypes.LMDxM Or _
            ANSI_Win(iActiveCom).Device = ControllerTypes.LMDxP Or _
            ANSI_Win(iActiveCom).Device = ControllerTypes.LMAxM Then
            tssReMap.Visible = True
            mnuRemapDrive.Visible = True
         Else
            tssReMap.Visible = False
            mnuRemapDrive.Visible = False
         End If

         ' bFactory decides whether the RAM viewer and drive settings are shown. mnuDriveSettings
         ' is set only in this branch, so editor mode leaves it as it was.
         If bFactory = False Then
            tssRamViewer.Visible = False
            mnuRamViewer.Visible = False
            mnuDriveSettings.Visible = False
         Else
            tssRamViewer.Visible = True
            mnuRamViewer.Visible = True
            mnuDriveSettings.Visible = True
         End If

         mnuCapture.Enabled = True
         mnuUpgrade.Enabled = True

         'Set context menu items
         tsbtnNew.Enabled = False
         tsbtnOpen.Enabled = False
         tsbtnSave.Enabled = True
         tsbtnCut.Enabled = False
         tsbtnClearTerminal.Enabled = True
         tsbtnPrint.Enabled = False
      End If
   End Sub

   ''' <summary>
   ''' Asks for a capture file, offering "Capture.txt" when no name is set yet. Capture starts only
   ''' when the dialog returns Yes and strCAPT_FileName is still non-empty.
   ''' </summary>
   Private Sub mnuCapture_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuCapture.MouseUp
      ' Any error in the dialog or in starting capture is skipped silently.
      On Error Resume Next
      If strCAPT_FileName.Length = 0 Then strCAPT_FileName = "Capture.txt"
      If drGet_File(DialogType.Save, DialogAction.Capture, strCAPT_FileName) = DialogResult.Yes Then
         If Len(strCAPT_FileName) > 0 Then
            NT(iActiveCom).CTLt.Set_Capture_Mode(True)
         End If
      End If
      On Error GoTo 0
   End Sub

   Private Sub mnuPauseCapture_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuPauseCapture.MouseUp
      ' Passes the current value of bCapture_OK straight through to Pause_Resume_Capture.
      If bCapture_OK = True Then
         NT(iActiveCom).CTLt.Pause_Resume_Capture(True)
      Else
         NT(iActiveCom).CTLt.Pause_Resume_Capture(False)
      End If
   End Sub

   Private Sub mnuStopCapture_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuStopCapture.MouseUp
      NT(iActiveCom).CTLt.Set_Capture_Mode(False)
   End Sub

   ''' <summary>
   ''' Rebuilds the recent-file entries at the end of the File menu from strFile_History, which is
   ''' used from index 1 upward, showing at most iSEMTerm_Max_FileHistory of the newest entries.
   ''' </summary>
   Friend Sub Fill_FileHistory()
      Dim tsmiCurrent As ToolStripMenuItem
      Dim iTotal As Integer
      Dim iOffset As Integer
      Dim I As Integer
      ' The File menu holds 15 fixed items at indexes 0 to 14 (Exit last); everything from index
      ' 15 on is history and is rebuilt on each call.
      iTotal = 15 'starting at zero
      On Error GoTo FillFileHistoryErr

      With mnuFile.DropDownItems
         ' A zero iSEMTerm_Rem_FileHistory turns the history off, and the else branch then hides
         ' the item at index 15.
         If iSEMTerm_Rem_FileHistory <> 0 Then
            iOffset = 0
            ' Works out the first history index to show. For example, 12 entries with a maximum of
            ' 8 give an offset of 12 - 8 + 1 = 5, so entries 5 to 12 are shown. With 8 or fewer
            ' entries, all are shown from 1.
            If iFile_History_Ct <= iSEMTerm_Max_FileHistory Then
               iOffset = 1
            Else
               iOffset = iFile_History_Ct - iSEMTerm_Max_FileHistory + 1
            End If
            tssFileHistory.Enabled = True
            tssFileHistory.Visible = True
            ' Removes the old history items at index 15 and beyond, so repeated calls do not pile
            ' up duplicates.
            If .Count >= iTotal Then
               'Clean-up
               Do While .Count > iTotal
                  .RemoveAt(iTotal)
               Loop
            End If
            For I = iOffset To iFile_History_Ct
               iTotal = iTotal + 1
               tsmiCurrent = New ToolStripMenuItem
               tsmiCurrent.Text = strFile_History(I)
               ' The item Name holds its index into strFile_History, which Rename_FileList_Item
               ' uses to find the entry.
               tsmiCurrent.Name = I.ToString
               .Add(tsmiCurrent)
               ' iTotal - 1 is the index of the item just added, so the first entry lands at index
               ' 15.
               .Item(iTotal - 1).Visible = True
               ' Entries whose file no longer exists are still listed, but disabled.
               If System.IO.File.Exists(strFile_History(I)) Then
                  .Item(iTotal - 1).Enabled = True
               Else
                  .Item(iTotal - 1).Enabled = False
               End If
            Next
         Else
            .Item(iTotal).Enabled = False
            .Item(iTotal).Visible = False
         End If
      End With
      Exit Sub
' Shows the error and then carries on with the statement after the one that failed.
FillFileHistoryErr:
      MDMsgBox(Err.Description, MsgBoxStyle.OkOnly, "", False, "")
      Resume Next
      On Error GoTo 0
   End Sub

   ''' <summary>
   ''' Opens the general settings dialog modally. The follow-up work runs only if bGeneralChanged is
   ''' True afterwards, so the flag is cleared first.
   ''' </summary>
   Private Sub tsmGeneral_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles tsmGeneral.MouseUp
      Dim I As Integer
      Dim FI As IO.FileInfo
      bGeneralChanged = False
      frmVELLENOTerminalSettings.ShowDialog(Me)
      If bGeneralChanged = True Then
         For I = 1 To WindowCt
            If Windows(I).Type = WinType.Editor Then
               ' A true iSEMTerm_Full_Name shows each editor's full path as its caption. Otherwise
               ' only the file name is shown, so "C:\x\prog.txt" becomes "prog.txt".
               If iSEMTerm_Full_Name Then
                  NE(Windows(I).Pointer).Text = Doc_Win(Windows(I).Pointer).Name
               Else
                  FI = My.Computer.FileSystem.GetFileInfo(Doc_Win(Windows(I).Pointer).Name)
                  NE(Windows(I).Pointer).Text = FI.Name
               End If
            End If
         Next
         ' Toolbar, green bar and status bar visibility are reapplied from the hide flags.
         tsCyriRioPgmmr.Visible = (Not bHideToolBar)
         tsGreenBar.Visible = (Not bHideGreenPnl)
         ssCyriRioProgrammer.Visible = (Not bHideStatusBar)
      End If
   End Sub

   Private Sub tsmEditor_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles tsmEditor.MouseUp
      CTLe(iActiveDoc).Get_Set_Editor_Settings()
   End Sub

   Private Sub tsmTerminal_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles tsmTerminal.MouseUp
      NT(iActiveCom).CTLt.Get_Set_Terminal_Settings(sender)
   End Sub

   Private Sub saveprefs_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles saveprefs.MouseUp
      WriteSetupInfo() 'saving the file to the instance
   End Sub
   ''' <summary>
   ''' Writes the preferences to a file the user chooses. strINI_FileName is pointed at
   ''' strPref_FileName only for the write and then restored, so plain Save Preferences keeps its
   ''' old target.
   ''' </summary>
   Private Sub saveprefsas_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles saveprefsas.MouseUp
      Dim strTitle As String = ""
      strTitle = strINI_FileName
      If drGet_File(DialogType.Save, DialogAction.Preferences, strINI_FileName) = DialogResult.Yes Then
         strINI_FileName = strPref_FileName
         WriteSetupInfo()
         strINI_FileName = strTitle
         System.Windows.Forms.Application.DoEvents()
      End If
   End Sub

   Private Sub mnuLoadPrefs_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuLoadPrefs.MouseUp
      ' A Yes answer saves the current settings first, Cancel abandons the load, and any other
      ' answer loads without saving.
      Select Case MDMsgBox("Save Current Settings?", _
                            MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, _
                            "Load Preference File", False, "")
         Case DialogResult.Yes
            WriteSetupInfo()
         Case DialogResult.Cancel
            Exit Sub
      End Select

      ' Loading replaces the whole session. All windows are closed and both window counters are
      ' reset before Load_Settings reads the chosen file.
      If drGet_File(DialogType.Open, DialogAction.Preferences, strINI_FileName) = DialogResult.Yes Then
         Me.UseWaitCursor = True
         strINI_FileName = strPref_FileName
         Close_All_Windows()
         iDoc_Ct = 0
         iComm_Ct = 0
         Load_Settings()
         System.Windows.Forms.Application.DoEvents()
         Me.UseWaitCursor = False
      End If
   End Sub

   ''' <summary>
   ''' Renames only the first entry in Windows whose name matches.
   ''' </summary>
   Private Sub Rename_Windows_Item(ByVal strOldName As String, ByVal strNewName As String)
      Dim I As Integer
      For I = 1 To WindowCt
         If Windows(I).Name = strOldName Then
            Windows(I).Name = strNewName
            Exit For
         End If
      Next
   End Sub

   ''' <summary>
   ''' Matches menu items by their displayed text and renames only the first match.
   ''' </summary>
   Friend Sub Rename_WindowList_Item(ByVal strOldName As String, ByVal strNewName As String)
      For Each TSMI As ToolStripItem In mnuWindow.DropDownItems
         If TSMI.Text = strOldName Then
            TSMI.Text = strNewName
            Exit For
         End If
      Next
   End Sub

   Friend Sub Rename_FileList_Item(ByVal strOldName As String, ByVal strNewName As String)
      For Each TSMI As ToolStripItem In mnuFile.DropDownItems
         If TSMI.Text = strOldName Then
            TSMI.Text = strNewName
            ' A recent-file item opens the history entry its Name points at, so that is renamed too.
            If IsNumeric(TSMI.Name) Then strFile_History(Val(TSMI.Name)) = strNewName
            Exit For
         End If
      Next
   End Sub

   ''' <summary>
   ''' Removes every Window menu item that follows the item named "mnuWindowSeperator", keeping the
   ''' separator and everything above it.
   ''' </summary>
   Friend Sub ClearWindowList()
      Dim I As Integer
      Dim iIndex As Integer
      Dim iPosition As Integer
      Dim bFirstFound As Boolean

      bFirstFound = False
      iIndex = 0
      iPosition = 0
      For Each tsmi As ToolStripItem In mnuWindow.DropDownItems
         iIndex = iIndex + 1
         If tsmi.Name = "mnuWindowSeperator" Then
            bFirstFound = True
         ElseIf bFirstFound Then
            ' iIndex - 1 is the zero-based index of the first item after the separator. Removal
            ' runs from the end back to that index, so indexes not yet visited stay valid.
            For I = mnuWindow.DropDownItems.Count - 1 To iIndex - 1 Step -1
               mnuWindow.DropDownItems.RemoveAt(I)
            Next
            ' The loop must stop here, because the For Each is walking the very collection that
            ' was just changed.
            Exit For
         End If
      Next
   End Sub
   ''' <summary>
   ''' Appends one item for each window, starting from Windows(1), until the menu holds 5 + WindowCt
   ''' items. It therefore expects exactly 5 fixed items ahead of the window list.
   ''' </summary>
   Friend Sub FillWindowList()
      Dim I As Integer
      Dim tsmiCurrent As ToolStripMenuItem
      I = 0
      Do While mnuWindow.DropDownItems.Count < 5 + WindowCt
         I = I + 1
         tsmiCurrent = New ToolStripMenuItem
         tsmiCurrent.Text = Windows(I).Name
         ' The item Name is the window's index in Windows.
         tsmiCurrent.Name = I.ToString
         If Windows(I).Type = WinType.Editor Then
            tsmiCurrent.Image = IL.Images("doc")
         Else
            tsmiCurrent.Image = IL.Images("comm")
         End If
         tsmiCurrent.Enabled = True
         tsmiCurrent.Visible = True
         mnuWindow.DropDownItems.Add(tsmiCurrent)
         mnuWindow.DropDownItems.Item(tsmiCurrent.Name).Visible = True
      Loop
   End Sub

   ''' <summary>
   ''' Counts the items already listed after the separator and appends only the windows beyond that
   ''' count. For example, 2 items listed with a WindowCt of 3 adds just Windows(3).
   ''' </summary>
   Friend Sub AddWindowList()
      Dim tsmiCurrent As ToolStripMenuItem
      Dim bFirstFound As Boolean
      Dim iIndex As Integer
      Dim iPos As Integer
      bFirstFound = False
      iIndex = 0
      iPos = 0
      For Each tsmi As ToolStripItem In mnuWindow.DropDownItems
         iIndex = iIndex + 1
         If tsmi.Name = "mnuWindowSeperator" Then
            bFirstFound = True
            ' The separator is shown as soon as at least one window exists.
            If WindowCt > 0 Then tsmi.Visible = True
         ElseIf bFirstFound Then
            iPos = iPos + 1
         End If
      Next
      Do While iPos < WindowCt
         iPos = iPos + 1
         tsmiCurrent = New ToolStripMenuItem
         tsmiCurrent.Text = Windows(iPos).Name
         tsmiCurrent.Name = iPos.ToString
         If Windows(iPos).Type = WinType.Editor Then
            tsmiCurrent.Image = IL.Images("doc")
         Else
            tsmiCurrent.Image = IL.Images("comm")
         End If
         tsmiCurrent.Enabled = True
         tsmiCurrent.Visible = True
         mnuWindow.DropDownItems.Add(tsmiCurrent)
         mnuWindow.DropDownItems.Item(tsmiCurrent.Name).Visible = True
      Loop
   End Sub

   ''' <summary>
   ''' Closes windows from the last entry backward. The loop changes WindowCt only through these
   ''' Close calls, so it ends only when those closings bring WindowCt down to zero.
   ''' </summary>
   Private Sub Close_All_Windows()
      Do Until WindowCt = 0
         ActiveWindow = Windows(WindowCt)
         If ActiveWindow.Type = WinType.Editor Then
            NE(ActiveWindow.Pointer).Close()
         Else
            NT(ActiveWindow.Pointer).Close()
         End If
      Loop
      WindowCt = 0
      ' Leaves Windows with only slot 0, holding a fresh empty ACTIVEWIN.
      ReDim Windows(WindowCt)
      Windows(WindowCt) = New ACTIVEWIN
   End Sub

   ''' <summary>
   ''' Reads the settings, resets the per-document flag arrays to slot 0 only (not programming,
   ''' global), then applies the saved size, position and window state before showing the form.
   ''' </summary>
   Private Sub Load_Settings()
      GetSetupInfo()
      ReDim bPgmming(0)
      ReDim bGlobal(0)
      bPgmming(0) = False
      bGlobal(0) = True
      bFileLoading = False
      Setup_Preferences()
      Me.Size = New Size(lSEMTerm_Width, lSEMTerm_Height)
      ' A stored value of -1 for either coordinate keeps the form's current position.
      If lSEMTerm_Left <> -1 And lSEMTerm_Top <> -1 Then
         Me.Left = lSEMTerm_Left
         Me.Top = lSEMTerm_Top
      End If
      ' A window saved as minimized reopens in Normal state rather than minimized.
      If iSEMTerm_WindowState = FormWindowState.Minimized Then
         Me.WindowState = FormWindowState.Normal
      Else
         Me.WindowState = iSEMTerm_WindowState
      End If
      Me.Show()

      strResponse = ""
      iFindCt = 0
      iReplaceCt = 0
   End Sub

   Private Sub cut_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles cut.MouseUp, tsbtnCut.Click
      With CTLe(iActiveDoc).rtbEditor
         If .SelectionLength > 0 Then
            .Cut()
         End If
      End With
   End Sub

   ''' <summary>
   ''' Copies from the editor with RichTextBox.Copy. From the terminal, the selection passes through
   ''' strParseCopy, and the clipboard is cleared before the new text is set.
   ''' </summary>
   Private Sub copy_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles copy.MouseUp, tsbtnCopy.Click
      Dim strTerm As String
      If ActiveWindow.Type = WinType.Editor Then
         With CTLe(iActiveDoc).rtbEditor
            If .SelectionLength > 0 Then
               .Copy()
            End If
         End With
      Else
         With NT(iActiveCom).CTLt.vellenoComm
            If .SelLength > 0 Then
               System.Windows.Forms.Clipboard.Clear()
               strTerm = strParseCopy(.SelText)
               System.Windows.Forms.Clipboard.SetText(strTerm, TextDataFormat.Text)
            End If
         End With
      End If
   End Sub

   ''' <summary>
   ''' Adds a CR in front of every LF and copies all other characters unchanged. For example, "A"
   ''' &amp; vbLf &amp; "B" becomes "A" &amp; vbCr &amp; vbLf &amp; "B", and an empty string gives
   ''' an empty result.
   ''' </summary>
   Private Function strParseCopy(ByVal strTerm As String) As String
      'used when RichTextBox lacks the parse_Cr switch
      Dim i As Integer
      Dim strCopy As String = ""
      If strTerm.Length <> 0 Then
         For i = 1 To strTerm.Length
            If Mid$(strTerm, i, 1) = vbLf Then
               strCopy = strCopy & vbCr
            End If
            strCopy = strCopy & Mid$(strTerm, i, 1)
         Next i
      End If
      Return strCopy
   End Function

   Private Sub paste_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles paste.MouseUp, tsbtnPaste.Click
      If ActiveWindow.Type = WinType.Editor Then
         With CTLe(iActiveDoc)
            .PasteClipboard()
         End With
      Else
         ' The terminal's own Paste sends the clipboard's text to the port.
         NT(iActiveCom).CTLt.paste.PerformClick()
      End If
   End Sub

   ' Delete and Select All are the editor's own menu items of the same names.
   Private Sub delete_Click(ByVal sender As Object, ByVal e As EventArgs) _
   Handles delete.Click, selall.Click
      If ActiveWindow.Type = WinType.Editor Then
         ' Passes the clicked item along as the ClickedItem, so the editor's handler sees the same
         ' item that was clicked here.
         CTLe(iActiveDoc).mnuEdit_ItemClicked(sender, New ToolStripItemClickedEventArgs(sender))
      End If
   End Sub

   Private Sub mnuUpgrade_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuUpgrade.MouseUp
      Dim strMsg As String = ""
      Dim iResult As DialogResult

      ' drGet_File has three outcomes. Yes leads to the unlock and upgrade dialogs, No means a
      ' wrong file was picked, and anything else is treated as Cancel.
      iResult = drGet_File(DialogType.Open, DialogAction.Update, "")
      If iResult = DialogResult.Yes Then
         If strUpgd_File.Length > 0 Then
            iResult = frmUnlock.ShowDialog(Me)
            ' The upgrade dialog opens only after the unlock dialog returns OK. A No from the
            ' upgrade dialog counts as a failed upgrade.
            If iResult = DialogResult.OK Then
               iResult = frmUpgrade.ShowDialog(Me)
               frmUpgrade.Dispose() ' it closes itself; disposing releases its port
               If iResult = DialogResult.No Then
                  MDMsgBox("Update Firmware Failed." & vbCr & _
                   "Make sure Drive is properly" & vbCr & _
                   "CONNECTED and in UPGRADE Mode and try again.", _
                   MsgBoxStyle.Exclamation, "Upgrading", False, "")
               End If
            End If
         End If
      ElseIf iResult = DialogResult.No Then
         strMsg = "Incorrect File Selected!" & vbCr & "Select"

         ' The hint names the file pattern for the active terminal's device. Unknown devices get a
         ' generic list, which is longer in factory mode.
         If ANSI_Win(iActiveCom).Device = ControllerTypes.LMDxM Then
            strMsg = strMsg & " ""LMDxM~~~~.SEM"" and try again."
         ElseIf ANSI_Win(iActiveCom).Device = ControllerTypes.LMAxM Then
            strMsg = strMsg & " ""LMDAM~~~~.SEM"" and try again."
         ElseIf ANSI_Win(iActiveCom).Device = ControllerTypes.LMDxP Then
            strMsg = strMsg & " ""LMDxP~~~~.SEM"" and try again."
         ElseIf ANSI_Win(iActiveCom).Device = ControllerTypes.VELLENO Then
            strMsg = strMsg & " ""MDI~~~~.VELLENO"" and try again."
         ElseIf ANSI_Win(iActiveCom).Device = ControllerTypes.ASI Then
            strMsg = strMsg & " ""ASI~~~~.VELLENO"" and try again."
         ElseIf bFactory Then    'need for test only for lmd
            strMsg = strMsg & " ""*.SEM, *.MOT, *.VELLENO, *LMD, *LMM or *.HEX"" File and try again."
         Else
            strMsg = strMsg & " ""*.SEM, *LMD, *LMM or *.VELLENO"" File and try again."
         End If
         MDMsgBox(strMsg, MsgBoxStyle.Exclamation, "Upgrading", False, "")
      Else
         'User pressed the Cancel button
      End If
   End Sub

   Private Sub tsbtnClearTerminal_Click(ByVal sender As Object, ByVal e As EventArgs) _
   Handles tsbtnClearTerminal.Click
      ' Clears the active terminal's display text.
      NT(iActiveCom).CTLt.vellenoComm.ctlText = ""
   End Sub

   Private Sub mnuSimulator_Click(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuSimulator.Click
      ' Toggles the simulator. Opening requires an active editor window, and closing disposes the
      ' form and clears the check mark.
      Dim iDevice As Integer = 0
      If Not mnuSimulator.Checked Then
         If ActiveWindow.Type = WinType.Editor Then
            iDevice = Doc_Win(ActiveWindow.Pointer).Device
            Select Case iDevice
               Case ControllerTypes.LMDxM, ControllerTypes.LMAxM
                  frmSimulator.Show()
                  mnuSimulator.Checked = True
               Case Else
                  frmSimulator.Show()
                  mnuSimulator.Checked = True
            End Select
         Else
            MDMsgBox("Active window is not an Editor", MsgBoxStyle.Information, "Simulator", False, "")
         End If
      Else
         mnuSimulator.Checked = False
         frmSimulator.bIniting = True
         frmSimulator.Dispose()
         mnuSimulator.Checked = False
      End If
   End Sub

   Private Sub mnuFindComm_Click(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuFindComm.Click
      mnuFindComm.Checked = True
      frmFindCommSetting.ShowDialog(Me)
      frmFindCommSetting.Dispose()   ' it closes itself; disposing releases its port
   End Sub

   ''' <summary>
   ''' Shared by the menu item and the toolbar button. The check mark records whether the error list
   ''' form is open, and closing disposes it.
   ''' </summary>
   Private Sub mnuErrList_Click(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuErrList.Click, tsbtnErrorList.Click
      If Not mnuErrList.Checked Then
         mnuErrList.Checked = True
         frmErrorLists.Show()
      Else
         frmErrorLists.Dispose()
         mnuErrList.Checked = False
      End If
   End Sub

   Private Sub mnuArrangeIcons_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuArrangeIcons.MouseUp
      ' Arranges minimized MDI child windows as icons.
      Me.LayoutMdi(MdiLayout.ArrangeIcons)
   End Sub

   Private Sub mnuTileHoriz_MouseUp(ByVal sender As Object, ByVal e As EventArgs) _
   Handles mnuTileHoriz.MouseUp
      Me.LayoutMdi(MdiLayout.TileHorizontal)
   End Sub

End Class
