Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>004 MOTIONTerminal: program editor (T7), upload/download (T8), error lists (T18).</summary>
Public Class EditorTests
    Implements IClassFixture(Of ControllerOnCom9), IDisposable

    Public Sub New(standIn As ControllerOnCom9)
    End Sub

    ' Each test leaves the first program unchanged, as the other tests of the window expect it.
    Public Sub Dispose() Implements IDisposable.Dispose
        MT.CTLe(1).rtbEditor.Modified = False
        Application.DoEvents()
    End Sub

    ' The main window as the program starts it (its default instance), shown once for all tests.
    Private Shared Function MainWindow() As MT.frmVELLENOTerminal
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If Not f.Visible Then
            ' The reserved-word files lie beside the test, not beside the test host.
            MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
            MT.bSCurves = True
            MT.bSet_EditorSettings(1)
            f.Show()
        End If
        WaitFor(Function() f.MdiChildren.Length >= 2, 20)
        Return f
    End Function

    ' The first program editor, active, holding the given lines as typed (Enter after each).
    Private Shared Function Editor(ParamArray lines() As String) As MT.userctlEditor
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim w As MT.frmEdit = f.MdiChildren.OfType(Of MT.frmEdit).First()
        MT.NT(1).CTLt.vellenoComm.rtfTerm.Focus()     ' so the editor's box gets the focus anew
        MT.CTLe(w.iDocCt).rtbEditor.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 1 And MT.iActiveDoc = w.iDocCt), MT.ActiveWindow.Type & " " & MT.ActiveWindow.Name & " " & MT.iActiveDoc & " " & w.iDocCt & " [" & w.Text & "] " & String.Join(",", MT.Windows.Skip(1).Take(MT.WindowCt).Select(Function(x) x.Name & "/" & x.Type)))
        Dim ed As MT.userctlEditor = MT.CTLe(w.iDocCt)
        ed.rtbEditor.Text = ""
        For Each l As String In lines
            MT.MakeLoad_Cmd(l, "", True, False)
        Next
        Return ed
    End Function

    ' A menu item's MouseUp, which is where the program handles most of its menus.
    Private Shared Sub MouseUpOn(item As ToolStripItem)
        GetType(ToolStripItem).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(item, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs a job while a timer answers its modal dialogs: it types the file name where one is
    ''' asked and clicks the named button; the captions answered are returned.
    ''' </summary>
    Private Shared Function Answering(button As String, job As Action, Optional fileName As String = Nothing, Optional fill As Action(Of Form) = Nothing) As List(Of String)
        Dim answered As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Visible OrElse Not f.Modal Then Continue For
                                   Dim all As New List(Of Control)
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                         all.Add(c)
                                                                         For Each k As Control In c.Controls : walk(k) : Next
                                                                     End Sub
                                   walk(f)
                                   If fill IsNot Nothing Then fill(f)
                                   If fileName IsNot Nothing Then
                                       For Each c In all.OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList).Take(1) : c.Text = fileName : Next
                                   End If
                                   Dim b = all.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = button)
                                   answered.Add(f.Text & If(b Is Nothing, " (unanswered)", ""))
                                   If b Is Nothing Then b = all.OfType(Of Button)().LastOrDefault()
                                   If b IsNot Nothing Then f.BeginInvoke(New Action(AddressOf b.PerformClick))
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
        Return answered
    End Function

    ' A new program in a new window, saved under a name, opened again from the recent files: the same
    ' lines, in the colours of their words.
    <Fact>
    Public Sub NewProgramSavedUnderANameReopensColouredFromTheRecentFiles()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Editor()
        Answering("OK", Sub() MouseUpOn(f.mnuNew), fill:=Sub(d) CType(d, MT.frmNewDocument).ckbNewTab.Checked = True)
        Dim w As MT.frmEdit = MT.NE(MT.iDoc_Ct)
        Assert.Equal(3, f.MdiChildren.Length)
        Dim ed As MT.userctlEditor = MT.CTLe(MT.iActiveDoc)
        MT.MakeLoad_Cmd("VM = 2000", "", True, False)
        MT.MakeLoad_Cmd("MA 100 'move", "", True, False)
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "prog_" & Guid.NewGuid.ToString("N") & ".ixt")
        Answering("Save", Sub() MouseUpOn(f.mnuSaveAs), strFile)
        Assert.Equal({"VM = 2000", "MA 100 'move"}, File.ReadAllLines(strFile))
        ed.rtbEditor.Text = "" : ed.rtbEditor.Modified = False
        ' A click on an item of the File menu, as the menu reports it (PerformClick raises the item's Click only).
        Dim itm As ToolStripItem = f.mnuFile.DropDownItems.OfType(Of ToolStripMenuItem).Last(Function(i) i.Text = strFile)
        GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.mnuFile, {New ToolStripItemClickedEventArgs(itm)})
        Assert.Equal({"VM = 2000", "MA 100 'move", ""}, ed.rtbEditor.Lines)
        With ed.rtbEditor
            .Select(0, 2)
            Assert.Equal(ed.DOCView.KWdFGnd, .SelectionColor)
            .Select(5, 4)
            Assert.Equal(ed.DOCView.NumFGnd, .SelectionColor)
            .Select(17, 5)
            Assert.Equal(ed.DOCView.CmtFGnd, .SelectionColor)
        End With
        w.Close()
        Assert.True(WaitFor(Function() f.MdiChildren.Length = 2))
        File.Delete(strFile)
    End Sub

    ' With no program editor open, a file picked from the recent files opens in a new editor window.
    <Fact>
    Public Sub RecentFileOpensInANewEditorWhenNoneIsOpen()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "prog_" & Guid.NewGuid.ToString("N") & ".ixt")
        File.WriteAllLines(strFile, {"VM = 2000"})
        Editor()
        Answering("Open", Sub() MouseUpOn(f.mnuOpen), strFile)
        Answering("No", AddressOf MT.NE(1).Close)
        Assert.True(WaitFor(Function() f.MdiChildren.Length = 1))
        Dim itm As ToolStripItem = f.mnuFile.DropDownItems.OfType(Of ToolStripMenuItem).Last(Function(i) i.Text = strFile)
        GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.mnuFile, {New ToolStripItemClickedEventArgs(itm)})
        Assert.Equal(2, f.MdiChildren.Length)
        Assert.Equal("VM = 2000", MT.CTLe(1).rtbEditor.Lines(0))
        File.Delete(strFile)
    End Sub

    ' Ctrl+A: the selection of the whole program stays when the A's key-up comes without Ctrl (as
    ' Mono reports a quick Ctrl+A).
    <Fact>
    Public Sub CtrlAKeepsTheWholeProgramSelected()
        Dim ed As MT.userctlEditor = Editor("VM = 2000", "MA 100")
        ed.rtbEditor.Select(0, ed.rtbEditor.TextLength)     ' all selected, as by Ctrl+A's key-down
        Raise(ed.rtbEditor, "OnKeyUp", New KeyEventArgs(Keys.A))
        Assert.Equal(ed.rtbEditor.Text, ed.rtbEditor.SelectedText)
    End Sub

    ' Editor settings: a new font for this kind of program shows in the editor and comes back from
    ' the saved preferences.
    <Fact>
    Public Sub EditorFontIsShownAndKeptInThePreferences()
        Dim ed As MT.userctlEditor = Editor("VM = 2000")
        Dim strFont As String = FontFamily.GenericMonospace.Name
        Answering("OK", AddressOf ed.settings.PerformClick, fill:=Sub(d)
                                                                       Dim es As MT.frmEditSettings = d
                                                                       es.cboFont.Text = strFont
                                                                       es.nudSize.Value = 14
                                                                   End Sub)
        Assert.Equal(14.0F, ed.rtbEditor.Font.Size)
        Assert.Equal(strFont, ed.rtbEditor.Font.Name)
        MT.strINI_FileName = Path.Combine(Path.GetTempPath(), "prefs_" & Guid.NewGuid.ToString("N") & ".ltm")
        MT.WriteSetupInfo()
        MT.LMDView.Font.Size = 8
        MT.ReadSetupInfo()
        ed.SetDeviceSettings(True)
        Assert.Equal(14.0F, ed.DOCView.Font.Size)
        Assert.Equal(strFont, ed.DOCView.Font.Font)
        File.Delete(MT.strINI_FileName)
    End Sub

    ' T18: the error list opens on the active window's device with the codes of its *_ECs.txt; the
    ' tool bar button closes it again.
    <Fact>
    Public Sub ErrorListShowsTheCodesOfTheDevice()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Editor()
        f.mnuErrList.PerformClick()
        Dim el As MT.frmErrorLists = MT.My.MyProject.Forms.frmErrorLists
        Assert.True(WaitFor(Function() el.Visible))
        Assert.Equal("LMDxM", el.cboDevice.Text)
        Dim strCodes = File.ReadAllLines(Path.Combine(AppContext.BaseDirectory, "LMDFLT_ECs.txt")).Select(Function(l) l.Split(","c)(1) & " " & l.Split(","c)(0) & " " & l.Split(","c)(2))
        Assert.Equal(strCodes, el.lvErrors.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text & " " & i.SubItems(2).Text))
        f.tsbtnErrorList.PerformClick()
        Assert.True(el.IsDisposed)
        Assert.False(f.mnuErrList.Checked)
    End Sub

    Private Shared iPortBefore As Integer

    ' The first terminal's port opened afresh on port 9, where the class fixture put the stand-in.
    Private Shared Function Terminal() As MT.userctlTerminal
        Dim t As MT.userctlTerminal = MT.NT(1).CTLt
        iPortBefore = MT.ANSI_Win(1).Port
        MainWindow()
        If MT.ANSI_Win(1).Connected Then Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        If MT.ANSI_Win(1).Port <> 9 Then ChooseTerminalPort(t, "COM9") ' (its OK stays disabled while nothing changes)
        Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        Assert.True(MT.ANSI_Win(1).Connected, t.tsslPortSettings.Text)
        Return t
    End Function

    ' Runs a transfer from the Transfer menu item whose text starts with the given one: its dialog
    ' gets the data types, then its Upload/Download button.
    Private Shared Sub Transfer(menu As ToolStripMenuItem, item As String, vars As Boolean, pgms As Boolean)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible And x.Modal And Not TypeOf x Is MT.frmUpDnLoad).ToList()
                                   Dim b = o.Controls.OfType(Of Button).FirstOrDefault()
                                   If b IsNot Nothing Then o.BeginInvoke(New Action(AddressOf b.PerformClick))
                               Next
                               Dim d As MT.frmUpDnLoad = Application.OpenForms.OfType(Of MT.frmUpDnLoad).FirstOrDefault(Function(x) x.Visible)
                               If d Is Nothing OrElse d.btnUpload.Text = "Abort" Then Exit Sub
                               t.Stop()
                               d.chkVariables.Checked = vars
                               If d.chkPrograms.Checked <> pgms Then Raise(d.chkPrograms, "OnClick", EventArgs.Empty) ' as a click, which the dialog reads
                               d.BeginInvoke(New Action(AddressOf d.btnUpload.PerformClick))
                           End Sub
        t.Start()
        menu.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(i) i.Text.StartsWith(item)).PerformClick()
        t.Dispose()
    End Sub

    ' T8: a program with its variables downloaded to the controller, then uploaded into a new editor
    ' window: the controller's variables and the program's lines, between the section markers.
    <Fact>
    Public Sub DownloadedProgramUploadsIntoANewEditor()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        Try
            Editor("'[VARIABLES]", "VM = 2000", "'[PROGRAMS]", "PG 100", "LB AB", "MA 100", "E", "PG", "'[END]")
            Transfer(f.mnuDownload, "To: ", True, True)
            Answering("OK", Sub() MouseUpOn(f.mnuNew), fill:=Sub(d) CType(d, MT.frmNewDocument).ckbNewTab.Checked = True)
            Dim w As MT.frmEdit = MT.NE(MT.iDoc_Ct)
            Dim ed As MT.userctlEditor = MT.CTLe(MT.iDoc_Ct)
            Try
                Transfer(f.mnuUpload, "From: ", True, True)
                Dim lines As List(Of String) = ed.rtbEditor.Lines.Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToList()
                Assert.Equal("'[VARIABLES]", lines(0))
                Assert.Contains("VM = 2000", lines)
                Assert.Equal({"'[PROGRAMS]", "PG 100", "LB AB", "MA 100", "E", "PG", "'[END]"}, lines.Skip(lines.IndexOf("'[PROGRAMS]")))
            Finally
                ed.rtbEditor.Modified = False
                w.Close()
                Assert.True(WaitFor(Function() f.MdiChildren.Length = 2))
            End Try
        Finally
            Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
            MT.ANSI_Win(1).Port = iPortBefore   ' closed and on its port again, as the other tests find it
        End Try
    End Sub

    ' T8: a download of variables and program from a program without '[VARIABLES]: Cancel at
    ' "Continue with Download?" sends none of its lines to the controller.
    <Fact>
    Public Sub DownloadCancelledAtAMissingSectionSendsNothing()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        Dim cancel As New Timer With {.Interval = 200}
        AddHandler cancel.Tick, Sub()
                                    For Each b As MT.frmMDMsgBox In Application.OpenForms.OfType(Of MT.frmMDMsgBox).Where(Function(x) x.Visible).ToList()
                                        CType(b.CancelButton, Button).PerformClick()
                                    Next
                                End Sub
        Try
            Editor("'[PROGRAMS]", "PG 100", "MA 200", "E", "PG", "'[END]")
            cancel.Start()
            Transfer(f.mnuDownload, "To: ", True, True)
            Assert.False(WaitFor(Function() t.vellenoComm.rtfTerm.Text.Contains("MA 200"), 3), t.vellenoComm.rtfTerm.Text)
        Finally
            cancel.Dispose()
            Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
            MT.ANSI_Win(1).Port = iPortBefore   ' closed and on its port again, as the other tests find it
        End Try
    End Sub

    ' T8: a reply with ? (here to the long commands of a LYNX, which this controller does not know)
    ' is the controller's error: the upload stops, with nothing read into the editor.
    <Fact>
    Public Sub UploadStopsAtAReplyWithAQuestionMark()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
        MT.bSet_EditorSettings(8)               ' the LYNX words, as the start loads them
        MT.ANSI_Win(1).Device = 8
        Try
            Dim ed As MT.userctlEditor = Editor("VM = 1")
            Transfer(f.mnuUpload, "From: ", True, True)
            Assert.Equal({"'[END]", ""}, ed.rtbEditor.Lines)
        Finally
            MT.ANSI_Win(1).Device = 1
            MT.Doc_Win(MT.iActiveDoc).Device = 1
            Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
            MT.ANSI_Win(1).Port = iPortBefore   ' closed and on its port again, as the other tests find it
        End Try
    End Sub

    ' Find and replace: Replace All puts the new word for each one found; a missing word is reported.
    <Fact>
    Public Sub ReplaceAllReplacesEachWordAndAMissingOneIsReported()
        Dim ed As MT.userctlEditor = Editor("VM = 2000", "MA 100", "VM = 10")
        MainWindow().replace.PerformClick()
        Dim fd As MT.frmFind = MT.My.MyProject.Forms.frmFind
        Assert.True(WaitFor(Function() fd.Visible))
        fd.cboFind.Text = "vm"
        fd.cboReplace.Text = "VI"
        fd.btnReplaceAll.PerformClick()
        Assert.Equal({"VI = 2000", "MA 100", "VI = 10", ""}, ed.rtbEditor.Lines)
        fd.cboFind.Text = "ZZ"
        fd.btnFindNext.PerformClick()
        Assert.Equal("""ZZ"" not found", fd.lblStatus.Text)
        fd.btnCancel.PerformClick()
    End Sub

    ' New program: with its name box emptied the dialog offers no OK, so no program without a name
    ' can be made.
    <Fact>
    Public Sub NewProgramDialogOffersNoOkForAnEmptyName()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Editor()
        Dim bOK As Boolean = True
        Answering("Cancel", Sub() MouseUpOn(f.mnuNew), fill:=Sub(d)
                                                                 Dim n As MT.frmNewDocument = TryCast(d, MT.frmNewDocument)
                                                                 If n Is Nothing Then Return
                                                                 n.txtFileName.Text = ""
                                                                 bOK = n.btnOK.Enabled
                                                             End Sub)
        Assert.False(bOK)
        Assert.Equal(2, f.MdiChildren.Length)
    End Sub
End Class
