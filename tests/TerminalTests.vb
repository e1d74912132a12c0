Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>004 MOTIONTerminal: the close and restart (T1, T14) and the terminal window (T2-T6).</summary>
Public Class TerminalTests
    ' The main window as the program starts it (its default instance).
    Private Shared Function MainWindow() As MT.frmVELLENOTerminal
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If Not f.Visible Then
            MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
            MT.bSCurves = True
            MT.bSet_EditorSettings(1)
            f.Show()
        End If
        WaitFor(Function() f.MdiChildren.Length >= 2, 20)
        Return f
    End Function

    ' Answers every message box the program shows while the job runs with its default button,
    ' and returns their texts.
    Private Shared Function Boxes(job As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each b As MT.frmMDMsgBox In Application.OpenForms.OfType(Of MT.frmMDMsgBox).Where(Function(x) x.Visible).ToList()
                                   seen.Add(b.lblMessage.Text)
                                   CType(b.AcceptButton, Button).PerformClick()
                               Next
                           End Sub
        t.Start()
        job()
        t.Stop()
        t.Dispose()
        Return seen
    End Function

    ' The open windows' names, without the function key group a terminal's title shows later.
    Private Shared Function Titles(f As Form) As String()
        Return f.MdiChildren.Select(Function(w) Split(w.Text, " ::")(0)).OrderBy(Function(s) s).ToArray()
    End Function

    ' T1/T14: the main window closed the normal way saves its open windows, and the next start
    ' brings the same windows back without an error box.
    <Fact>
    Public Sub ClosedProgramComesBackWithItsWindows()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim before As String() = Titles(f)
        MT.GetCommandLineSettings()      ' the start's settings file, which other tests move
        Dim shown As List(Of String) = Boxes(Sub()
                                                 f.Close()
                                                 WaitFor(Function() f.IsDisposed)
                                                 MT.bDisposing = False      ' a new start begins with it lowered
                                                 f = MainWindow()
                                             End Sub)
        Assert.Empty(shown)
        Assert.Equal(before, Titles(f))
    End Sub
End Class
