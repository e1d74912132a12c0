Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>004 MOTIONTerminal: program editor (T7), upload/download (T8), error lists (T18).</summary>
Public Class EditorTests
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
        MT.CTLe(w.iDocCt).rtbEditor.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 1 And MT.iActiveDoc = w.iDocCt))
        Dim ed As MT.userctlEditor = MT.CTLe(w.iDocCt)
        ed.rtbEditor.Text = ""
        For Each l As String In lines
            MT.MakeLoad_Cmd(l, "", True, False)
        Next
        Return ed
    End Function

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
End Class
