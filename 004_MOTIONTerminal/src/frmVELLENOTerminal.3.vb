' Lifecycle and window bookkeeping for the main MDI form. Load restores settings, shows the
' factory-only menus, enables launch items for companion utilities whose executables are found,
' and refocuses a child window. Move and Resize copy the bounds into the lSEMTerm_* fields, which
' FormClosed then writes out, and closing asks about unsaved programs. The remaining methods build
' and refresh editor and terminal children through shared 1-based arrays (Windows, Doc_Win, NE,
' NT, CTLe), where WindowCt, iDoc_Ct and iComm_Ct are their counts. iActiveDoc and iActiveCom
' select the child that helper calls act on.
Imports System.IO

Imports RTBExVB
Imports MOTION_Terminal.StartUpModule
Imports System.Runtime.InteropServices
Imports System.Diagnostics

Partial Public Class frmVELLENOTerminal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whenever a control leaves the form, the window list is emptied and then rebuilt from what
    ''' remains.
    ''' </summary>
    Private Sub frmSEMTerminal_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        ClearWindowList()
        FillWindowList()
    End Sub


    Private Sub frmSEMTerminal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Bounds are copied only in Normal state. A maximized or minimized close keeps the values
        ' the Move and Resize handlers last stored.
        If Me.WindowState = FormWindowState.Normal Then
            lSEMTerm_Left = Me.Left
            lSEMTerm_Top = Me.Top
            lSEMTerm_Width = Me.Width
            lSEMTerm_Height = Me.Height
        End If

        ' This runs after the bounds are copied, so the saved setup holds the final size and
        ' position.
        Call WriteSetupInfo()

    End Sub
    Private Sub frmSEMTerminal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim i As Integer
        Dim iCount As Integer
        Dim iStart As Integer
        Dim iStop As Integer
        Dim iResult As MsgBoxResult

        ' This flag is raised before the unsaved-changes prompt and is lowered when the close is
        ' cancelled.
        bDisposing = True

        ' e.Cancel can arrive already set by an earlier handler, such as an MDI child that refused
        ' to close; the flag is then just lowered.
        If Not e.Cancel Then
            iCount = 0
            ' Only the count of changed documents matters here; with none changed the prompt is
            ' skipped and the close proceeds.
            For i = 1 To iDoc_Ct
                If Doc_Win(i).Changed Then
                    iCount += 1
                End If
            Next i

            If iCount > 0 Then

                ' The style flags add up as 2 + 1 = 3, the value of YesNoCancel, which is why Yes
                ' and Cancel are the answers tested.
                iResult = MDMsgBox("There are unsaved changes to Programs." + vbCrLf + "Do you want to save them now?", MsgBoxStyle.Exclamation + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, "Programs Modified", False, "")

                If iResult = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    bDisposing = False
                    Exit Sub
                ElseIf iResult = MsgBoxResult.Yes Then
                    iStart = 1
                    iStop = iDoc_Ct

                    For i = iStart To iStop
                        ' iActiveDoc is moved to each document before its save query and is left
                        ' on the last one.
                        iActiveDoc = i
                        QuerySaveEdit(i, Doc_Win(i).Name)
                    Next
                End If

                ' Any answer other than Cancel lets the close go on, including No, which saves
                ' nothing.
                e.Cancel = False
            End If

        Else
            bDisposing = False
        End If

        Application.DoEvents()
    End Sub
    Private Sub frmSEMTerminal_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer


        Try
            Me.UseWaitCursor = True
            ' The form is kept almost invisible while command-line options and settings load, and
            ' is made opaque once they are in.
            Me.Opacity = 0.01
            GetCommandLineSettings()
            If bStandAlone Then
                Me.Text = "Motion Terminal"
                Me.mnuAbout.Text = "Motion Terminal"
            Else
                Me.Text = "Motion Terminal"
                Me.mnuAbout.Text = "Motion Terminal"
            End If
            ' While bLoaded is False the Move and Resize handlers record nothing, so size changes
            ' made during loading don't overwrite the saved bounds.
            bLoaded = False


            If bFactory Then
                tssRamViewer.Visible = True
                mnuRamViewer.Visible = True
                mnuDriveSettings.Visible = True
            Else
                tssRamViewer.Visible = False
                mnuRamViewer.Visible = False
                mnuDriveSettings.Visible = False
            End If

            Directory.SetCurrentDirectory(strApp_Dir)   ' the ports ("Com7") reopened by the settings lie here
            Load_Settings()

            ' The remembered directory replaces strUser_Dir only when remembering is switched on
            ' and a directory was actually stored.
            If iRemDirectory <> 0 And strLastDirectory.Length > 0 Then
                strUser_Dir = strLastDirectory
            End If


            Me.Opacity = 1.0#

            ' The flag is cleared before the box is shown, so the warning appears once per saved
            ' request; bSU_Warning records that it was given.
            If bShow_SU_Warning Then
                bShow_SU_Warning = False
                Call MDMsgBox("WARNING! Be aware that Programs" + vbCrLf + _
                              "labeled " + Chr(34) + strShow_SU_Warning_SU + Chr(34) + " will execute on Power Up.", MsgBoxStyle.Critical, "WARNING!", False, "")
                bSU_Warning = True
            End If
            ' Outside factory mode the tool, green and status bars keep their designer visibility.
            If bFactory Then
                tsCyriRioPgmmr.Visible = Not bHideToolBar
                tsGreenBar.Visible = Not bHideGreenPnl
                ssCyriRioProgrammer.Visible = Not bHideStatusBar
            End If

            mnuSimulator.Visible = True

            Me.Show()


            ' The companion utilities are looked for in the other parts' build folders, under the
            ' checkout's top folder. The working directory is set back to strApp_Dir afterwards. A
            ' menu item stays as the designer set it when its executable is absent.
            Directory.SetCurrentDirectory(strApp_Dir)
            ' Five levels up from strApp_Dir. For a folder such as
            ' 004_MOTIONTerminal\src\bin\Debug\net48, the steps reach Debug, bin, src,
            ' 004_MOTIONTerminal and then the folder holding the sibling projects.
            Directory.SetCurrentDirectory("../../../../..")

            mnuUtilities.Visible = True

            ' Each found executable becomes the FileName of its process start object and enables
            ' the matching menu item.
            If File.Exists(Directory.GetCurrentDirectory & "/005_prjPulseDirection/src/bin/Debug/net48/Pulse Direction Interface.exe") Then
                procLMDxP.FileName = Directory.GetCurrentDirectory & "/005_prjPulseDirection/src/bin/Debug/net48/Pulse Direction Interface.exe"
                mnuPulseAndDir.Enabled = True
            End If

            If File.Exists(Directory.GetCurrentDirectory & "/002_EthernetInterface/src/bin/Debug/net48/EthernetInterface.exe") Then
                procLMDxE.FileName = Directory.GetCurrentDirectory & "/002_EthernetInterface/src/bin/Debug/net48/EthernetInterface.exe"
                mnuEthernet.Enabled = True
            End If

            If File.Exists(Directory.GetCurrentDirectory & "/003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe") Then
                procLMDxA.FileName = Directory.GetCurrentDirectory & "/003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe"
                mnuCANopen.Enabled = True
            End If
            Directory.SetCurrentDirectory(strApp_Dir)


            ' Type 1 is an editor (NE) and any other positive type is a terminal (NT). Either way
            ' refocusing happens only when at least one terminal exists, after the last terminal
            ' finishes loading.
            If PreviousActiveWindow.Type > 0 Then
                If iComm_Ct > 0 Then
                    While NT(iComm_Ct).bLoading
                        Application.DoEvents()
                    End While
                    If PreviousActiveWindow.Type = 1 Then
                        NE(PreviousActiveWindow.Pointer).Focus()
                        iActiveDoc = PreviousActiveWindow.Pointer
                    Else
                        NT(PreviousActiveWindow.Pointer).Focus()
                        iActiveCom = PreviousActiveWindow.Pointer
                    End If
                    Configure_Main_Menu(PreviousActiveWindow.Type)
                End If

            ElseIf iDoc_Ct > 0 Then
                ' The loop waits for the last editor to finish loading and then focuses the first
                ' one that isn't minimized. If all are minimized, nothing gets focus and the menu
                ' is left as it was.
                While NE(iDoc_Ct).bLoading
                    Application.DoEvents()
                End While
                For i = 1 To iDoc_Ct
                    If NE(i).WindowState <> FormWindowState.Minimized Then
                        NE(i).Focus()
                        Configure_Main_Menu(1)
                        Exit For
                    End If
                Next i
            ElseIf iComm_Ct > 0 Then
                While NT(iComm_Ct).bLoading
                    Application.DoEvents()
                End While
                For i = 1 To iComm_Ct
                    If NT(i).WindowState <> FormWindowState.Minimized Then
                        NT(i).Focus()
                        Configure_Main_Menu(2)
                        Exit For
                    End If
                Next i
            End If

            bLoaded = True


            Me.UseWaitCursor = False
            ' ArrangeIcons only lines up the minimized children at the bottom of the MDI area.
            Me.LayoutMdi(MdiLayout.ArrangeIcons)


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Position is recorded in any state except minimized, so a maximized window still updates Left
    ''' and Top here, unlike in Resize.
    ''' </summary>
    Private Sub frmSEMTerminal_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        If bLoaded Then
            If Me.WindowState <> FormWindowState.Minimized Then
                lSEMTerm_Left = Me.Left
                lSEMTerm_Top = Me.Top
            End If
        End If
    End Sub
    Private Sub frmSEMTerminal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If bLoaded Then
            If Me.WindowState = FormWindowState.Normal Then
                lSEMTerm_Top = Me.Top
                lSEMTerm_Left = Me.Left
                lSEMTerm_Height = Me.Height
                lSEMTerm_Width = Me.Width
            End If

        End If
    End Sub

    Private Sub ReturnFocusToEditor()
        With CTLe(iActiveDoc).rtbEditor
            .Focus()
        End With
    End Sub

    Private Sub ReturnFocusToTerminal()
        NT(iActiveCom).CTLt.Focus()
    End Sub

    Private Sub ReturnFocusToActiveWindow()
        ' Mono leaves the owner and its windows disabled when a modal dialog disposes itself, as
        ' these do.
        Enabled = True
        For Each frm As Form In MdiChildren
            frm.Enabled = True
        Next
        ' Type 1 goes to the active editor's rich text box; every other type goes to the active
        ' terminal's control.
        If ActiveWindow.Type = 1 Then
            ReturnFocusToEditor()
        Else
            ReturnFocusToTerminal()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all child windows from the loaded document and comm lists. Each array is cut back
    ''' to its single index-0 slot, so the 1-based slots are created fresh, with editors entered
    ''' first and terminals after.
    ''' </summary>
    Private Sub Setup_Preferences()
        Dim i As Integer
        Dim bMissing As Boolean

        ReDim Preserve CTLe(0)
        WindowCt = 0
        ReDim Preserve Windows(0)
        ReDim Preserve NE(0)
        ReDim Preserve NT(0)

        bMissing = bSet_EditorSettings(1)
        ' Or doesn't short-circuit, so all eight reserved-word sets are loaded even after one is
        ' reported missing, and the message appears once at most.
        bMissing = bMissing Or bSet_EditorSettings(2)
        bMissing = bMissing Or bSet_EditorSettings(3)
        bMissing = bMissing Or bSet_EditorSettings(4)
        bMissing = bMissing Or bSet_EditorSettings(5)
        bMissing = bMissing Or bSet_EditorSettings(6)
        bMissing = bMissing Or bSet_EditorSettings(7)
        bMissing = bMissing Or bSet_EditorSettings(8)
        If bMissing Then
            MDMsgBox("Missing (1 or more) Reserved Word Files." + vbCrLf + "There will be no color coding", MsgBoxStyle.Information, "Reserved Word Files", False, "")
        End If

        For i = 1 To iDoc_Ct
            WindowCt += 1
            ReDim Preserve Windows(WindowCt)
            Windows(WindowCt) = New ACTIVEWIN
            iDoc_Num = i
            AddNewDocWin(i, Doc_Win(i).Name)
            ' The flag arrays grow to index i before LoadProgram runs for document i.
            ReDim Preserve bPgmming(i)
            ReDim Preserve bGlobal(i)
            bPgmming(i) = False
            bGlobal(i) = True
            LoadProgram(i, Doc_Win(i).Name)
        Next i

        Fill_FileHistory()

        ' Terminal entries get Type 2, name and pointer here, while document entries above only
        ' receive a new ACTIVEWIN.
        For i = 1 To iComm_Ct
            WindowCt += 1
            ReDim Preserve Windows(WindowCt)
            Windows(WindowCt) = New ACTIVEWIN
            Windows(WindowCt).Type = 2
            Windows(WindowCt).Name = ANSI_Win(i).Window.Name
            Windows(WindowCt).Pointer = i
            AddNewTermWin(i, ANSI_Win(i).Window.Name)
        Next i
    End Sub

    Friend Sub ApplyNewCommSettings(ByVal bDefault As Boolean)
        Dim i As Integer

        ' The active window is pointed at the current terminal before every terminal window
        ' re-reads its settings by its own index.
        ActiveWindow.Type = 2
        ActiveWindow.Pointer = iActiveCom

        For i = 1 To WindowCt
            If Windows(i).Type = 2 Then NT(Windows(i).Pointer).CTLt.Set_New_Comm_Settings(Windows(i).Pointer)
        Next i
    End Sub

    ''' <summary>
    ''' Applies a view to editors and redraws their text. iDrvType 0 selects every editor; any other
    ''' value, for example 3, selects only documents whose Device is 3. MakeLoad_Cmd takes no
    ''' document index, so iActiveDoc is set to each editor first. It and ActiveWindow.Pointer are
    ''' restored at the end.
    ''' </summary>
    Friend Sub ApplyNewDocSettings(ByVal View As EDITOR_WINDOW, ByVal iDrvType As Integer)
        Dim bAutoIndent As Boolean
        Dim bTabEnable As Boolean
        Dim iSaveDoc As Integer = iActiveDoc
        Dim iSavePointer As Integer = ActiveWindow.Pointer
        Dim i As Integer
        Dim j As Integer
        Dim strLines() As String

        For i = 1 To WindowCt
            If Windows(i).Type = 1 Then
                iActiveDoc = Windows(i).Pointer
                With CTLe(Windows(i).Pointer)
                    If iDrvType = Doc_Win(Windows(i).Pointer).Device Or iDrvType = 0 Then
                        Set_View(.DOCView, View)
                        bAutoIndent = .DOCView.AIndnt
                        bTabEnable = .DOCView.TabEn
                        ' Auto-indent and tab handling are switched off while the old lines are
                        ' replayed and restored afterward.
                        .DOCView.AIndnt = False
                        .DOCView.TabEn = False
                        .rtbEditor.Font = New Font(.DOCView.Font.Font, .DOCView.Font.Size, FontStyle.Regular)
                        strLines = .rtbEditor.Lines
                        .rtbEditor.Text = ""
                        For j = 0 To strLines.GetUpperBound(0)
                            MakeLoad_Cmd(strLines(j), "", True, False)
                        Next j
                        ' Clearing Modified keeps the redraw from counting as an unsaved change at
                        ' close.
                        .rtbEditor.Modified = False
                        .DOCView.AIndnt = bAutoIndent
                        .DOCView.TabEn = bTabEnable
                    End If
                End With
            End If
        Next i

        iActiveDoc = iSaveDoc
        ActiveWindow.Pointer = iSavePointer
    End Sub

    ''' <summary>
    ''' Appends one Windows slot and one Doc_Win slot, and links them through WinPtr. It then grows
    ''' the flag arrays to the new count before the window is created and loaded.
    ''' </summary>
    Private Sub Add_New_Document_Window()
        Dim fiDoc As FileInfo

        WindowCt += 1
        ReDim Preserve Windows(WindowCt)
        Windows(WindowCt) = New ACTIVEWIN
        iDoc_Ct += 1
        ReDim Preserve Doc_Win(iDoc_Ct)
        Doc_Win(iDoc_Ct) = New VELLENO_WINDOW
        Doc_Win(iDoc_Ct).NewDoc = True
        Doc_Win(iDoc_Ct).WinPtr = WindowCt
        ReDim Preserve bGlobal(iDoc_Ct)
        ReDim Preserve bPgmming(iDoc_Ct)
        AddNewDocWin(iDoc_Ct, strNewFileName)
        LoadProgram(iDoc_Ct, Doc_Win(iDoc_Ct).Name)

        fiDoc = My.Computer.FileSystem.GetFileInfo(Doc_Win(iDoc_Ct).Name)
        ' A name without an extension, such as a still-untitled program, leaves the last and user
        ' directories unchanged.
        If fiDoc.Extension <> "" Then
            strLastDirectory = fiDoc.DirectoryName
            strUser_Dir = fiDoc.DirectoryName
        End If

        Fill_FileHistory()
        ' The new document starts out global and not being programmed.
        bGlobal(iDoc_Ct) = True
        bPgmming(iDoc_Ct) = False
    End Sub
End Class
