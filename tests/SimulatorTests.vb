Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>
''' 004 MOTIONTerminal: the simulator and debugger (T16), its runs going through the first
''' terminal window to the controller stand-in on Com9.
''' </summary>
Public Class SimulatorTests
    Implements IClassFixture(Of ControllerOnCom9)
    Implements IDisposable

    Public Sub New(standIn As ControllerOnCom9)
    End Sub

    ' Each test ends with the simulator closed by its menu, which stops a run.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim f As MT.frmVELLENOTerminal = TerminalTests.MainWindow()
        If f.mnuSimulator.Checked Then f.mnuSimulator.PerformClick()
        If MT.bStackViewer Then MT.My.MyProject.Forms.frmStackViewer.Close()
        MT.Doc_Win(MT.iSimActDoc).WatchCt = 0      ' the watches are kept in the preferences
    End Sub

    ' The first editor holding the given program lines, the simulator open beside it and the
    ' debug terminal chosen (index 1, the first terminal, opened on Com9) or none (0).
    Private Shared Function Debugger(iTerm As Integer, ParamArray lines() As String) As MT.userctlEditor
        Dim f As MT.frmVELLENOTerminal = TerminalTests.MainWindow()
        Dim t As MT.userctlTerminal = MT.NT(1).CTLt
        If Not MT.ANSI_Win(1).Connected Or MT.ANSI_Win(1).Port <> 9 Then
            t.Connect_Comm(False)
            MT.ANSI_Win(1).Port = 9
            t.vellenoComm.CommPort = 9
            t.Connect_Comm(True)
        End If
        Dim w As MT.frmEdit = f.MdiChildren.OfType(Of MT.frmEdit).First()
        w.Activate()
        MT.CTLe(w.iDocCt).rtbEditor.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 1 And MT.iActiveDoc = w.iDocCt))
        Dim ed As MT.userctlEditor = MT.CTLe(w.iDocCt)
        ed.Clear_BrkPts()
        ed.rtbEditor.Text = ""
        For Each l As String In lines
            MT.MakeLoad_Cmd(l, "", True, False)
        Next
        MT.Doc_Win(w.iDocCt).WatchCt = 0
        If Not f.mnuSimulator.Checked Then f.mnuSimulator.PerformClick()
        Assert.True(ed.tsDebugger.Visible)
        ed.tscboDebugTerm.SelectedIndex = iTerm
        Return ed
    End Function

    Private Shared Function Result() As String
        Return MT.My.MyProject.Forms.frmSimulator.txtResult.Text
    End Function

    ' The caret on a 1-based line.
    Private Shared Sub CaretOn(ed As MT.userctlEditor, iLine As Integer)
        ed.rtbEditor.SelectionStart = ed.rtbEditor.GetFirstCharIndexFromLine(iLine - 1)
        ed.rtbEditor.SelectionLength = 0
    End Sub

    ' Run sends the program line by line to the debug terminal; the controller's replies show
    ' in the simulator's result window, a refused line goes to the error log, and the run stops
    ' after the last line.
    <Fact>
    Public Sub RunSendsEachLineToTheDebugTerminal()
        Dim ed As MT.userctlEditor = Debugger(1, "VA Q1 = 5", "Q1 = 12", "PR Q1", "ZQ 5")
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function() ed.bPgmStopped, 10), Result())
        Assert.Contains("3: PR Q1 12", Result())
        Assert.Contains("1: VA Q1 = 5", Result())
        Assert.Equal(0, ed.iHighlightedLine)
        ed.tsbtnErrorLog.PerformClick()             ' the line the controller refused, in the log
        Assert.Contains(" line 4: ZQ 5 -> ", Result())
    End Sub

    ' With no terminal chosen the run only moves the highlight down the lines and sends nothing.
    <Fact>
    Public Sub RunWithoutTerminalOnlyMovesTheHighlight()
        Dim ed As MT.userctlEditor = Debugger(0, "Q2 = 1", "Q2 = 2", "Q2 = 3")
        Dim seen As New HashSet(Of Integer)
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function()
                                seen.Add(ed.iHighlightedLine)
                                Return ed.bPgmStopped
                            End Function, 10))
        Assert.Superset(New HashSet(Of Integer)({1, 2, 3}), seen)
        Assert.DoesNotContain(":", Result().Split({vbCrLf}, StringSplitOptions.None)(1))
    End Sub

    ' A run pauses on an active breakpoint before executing its line; Step executes that line
    ' and stops on the next; Run goes on to the end.
    <Fact>
    Public Sub RunStopsAtABreakpointAndSteps()
        Dim ed As MT.userctlEditor = Debugger(1, "Q3 = 1", "Q3 = 2", "PR Q3", "Q3 = 4", "PR Q3")
        CaretOn(ed, 3)
        ed.tsbtnBP.PerformClick()
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function() ed.bPgmPaused, 10))
        Assert.Equal(3, ed.iPgmCurLine)
        Assert.DoesNotContain("3:", Result())
        Assert.True(ed.tsbtnStepInto.Enabled)
        ed.tsbtnStepInto.PerformClick()
        Assert.Contains("3: PR Q3 2", Result())
        Assert.Equal(4, ed.iPgmCurLine)
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function() ed.bPgmStopped, 10))
        Assert.Contains("5: PR Q3 4", Result())
    End Sub

    ' A watch added on a selected name shows the controller's value; edited in frmWatchEdit it
    ' is written through the terminal and read back.
    <Fact>
    Public Sub WatchShowsTheControllersValueAndIsEditedThroughTheDialog()
        Dim ed As MT.userctlEditor = Debugger(1, "Q4 = 21")
        ed.tsbtnStepInto.PerformClick()
        ed.tsbtnStepInto.PerformClick()
        ed.tsbtnStop.PerformClick()
        ed.rtbEditor.SelectionStart = 0
        ed.rtbEditor.SelectionLength = 2
        ed.tsbtnAddWatch.PerformClick()
        Dim sim As MT.frmSimulator = MT.My.MyProject.Forms.frmSimulator
        Assert.Equal("Q4", sim.lvWatch.Items(0).Text)
        Assert.Equal("21", sim.lvWatch.Items(0).SubItems(1).Text)

        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim d As MT.frmWatchEdit = MT.My.MyProject.Forms.frmWatchEdit
                                    If d.Visible Then
                                        answer.Stop()
                                        d.nudVal.Value = 33
                                        d.btnOk.PerformClick()
                                    End If
                                End Sub
        answer.Start()
        sim.lvWatch.Items(0).Selected = True
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(sim.lvWatch, {EventArgs.Empty})
        answer.Dispose()
        Assert.Equal("33", sim.lvWatch.Items(0).SubItems(1).Text)
        Assert.Equal("33", ed.strRead_Var(ed.DebugTerm(), "Q4"))
        Assert.True(TerminalTests.MainWindow().Enabled)
    End Sub

    ' A subroutine call shows in the stack viewer with the line it returns to, and RT leaves it;
    ' the simulator lists the program's labels.
    <Fact>
    Public Sub SubroutineCallAppearsInTheStackViewer()
        Dim ed As MT.userctlEditor = Debugger(1, "CL QX", "Q5 = 1", "E", "LB QX", "Q5 = 2", "RT")
        Dim sim As MT.frmSimulator = MT.My.MyProject.Forms.frmSimulator
        CaretOn(ed, 5)
        ed.tsbtnBP.PerformClick()
        ed.tsbtnStackViewer.PerformClick()
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function() ed.bPgmPaused, 10))
        Assert.Equal(5, ed.iPgmCurLine)
        Dim lv As ListView = MT.My.MyProject.Forms.frmStackViewer.lvStackViewer
        Assert.Equal(1, lv.Items.Count)
        Assert.Equal("1", lv.Items(0).SubItems(1).Text)
        Assert.Contains("QX", sim.lvLabels.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.ToUpper))
        ed.tsbtnStepInto.PerformClick()
        ed.tsbtnStepInto.PerformClick()
        Assert.Equal(2, ed.iPgmCurLine)
        Assert.Equal(0, lv.Items.Count)
    End Sub

    ' Closed by its menu, the simulator takes the editor's debugger toolbar away.
    <Fact>
    Public Sub ClosingTheSimulatorHidesTheDebugger()
        Dim ed As MT.userctlEditor = Debugger(0, "Q6 = 1")
        Dim f As MT.frmVELLENOTerminal = TerminalTests.MainWindow()
        f.mnuSimulator.PerformClick()
        Assert.False(f.mnuSimulator.Checked)
        Assert.False(ed.tsDebugger.Visible)
    End Sub

    ' A breakpoint toggled on the editor's last line (the empty one after the program) is shown
    ' there, and the run still goes through the program to its end.
    <Fact>
    Public Sub BreakpointOnTheLastLineLeavesTheRunToTheEnd()
        Dim ed As MT.userctlEditor = Debugger(1, "Q8 = 1", "PR Q8")
        CaretOn(ed, ed.rtbEditor.Lines.Length)
        ed.tsbtnBP.PerformClick()
        ed.tsbtnRun.PerformClick()
        Assert.True(WaitFor(Function() ed.bPgmStopped, 10), Result())
        Assert.Contains("2: PR Q8 1", Result())
    End Sub
End Class
