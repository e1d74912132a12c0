Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>
''' 004 MOTIONTerminal: motion analyzer (T10), drive settings (T11), motor PWM settings (T12),
''' firmware upgrade (T13), RAM viewer (T17), remap and shaft flat (T19), Utilities and About (T20).
''' </summary>
Public Class DriveToolsTests
    ' The main window as the program starts it (its default instance), shown once for all tests.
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

    ''' <summary>Runs a job while a timer closes its modal dialogs with the named button; returns their captions.</summary>
    Private Shared Function Answering(button As String, job As Action) As List(Of String)
        Dim seen As New List(Of String)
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
                                   Dim b = all.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = button)
                                   If b Is Nothing Then b = all.OfType(Of Button)().LastOrDefault()
                                   seen.Add(f.Text)
                                   If b IsNot Nothing Then f.BeginInvoke(New Action(AddressOf b.PerformClick))
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>Ids of the running processes whose command line names the file.</summary>
    Private Shared Function Running(exe As String) As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each d As String In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Not Integer.TryParse(Path.GetFileName(d), id) Then Continue For
            Try
                If File.ReadAllText(d & "/cmdline").Contains(exe) Then ids.Add(id)
            Catch
            End Try
        Next
        Return ids
    End Function

    ' T10: the analyzer computes the move for the values typed and charts velocity against
    ' position: the slew runs at VM and the profile ends at the distance.
    <Fact>
    Public Sub MotionAnalyzerChartsTheProfileForTheTypedValues()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        f.mnuMotionAnalyzer.PerformClick()
        Dim ma As MT.frmMotionAnalyzer = MT.My.MyProject.Forms.frmMotionAnalyzer
        Try
            ma.mnuVelVsPos.PerformClick()
            ma.nudDist_Pos.Value = 100000
            ma.nudVM.Value = 50000
            ma.btnCalculate.PerformClick()
            Dim pts = ma.chrtMotion.Series.SelectMany(Function(s) s.Points).ToList()
            Assert.True(pts.Count > 100)
            Assert.InRange(pts.Max(Function(p) p.YValues(0)), 49900.0, 50100.0)
            Assert.InRange(pts.Max(Function(p) p.XValue), 99000.0, 100000.0)
            Assert.Equal("100000", ma.txtDistTotal.Text)
        Finally
            f.mnuMotionAnalyzer.PerformClick()
        End Try
    End Sub

    ' T17: the RAM viewer shows the last read bytes by address, two to a column in reversed order
    ' here, and offers its print items while it is open.
    <Fact>
    Public Sub RamViewerShowsTheBytesByAddressWhileItsPrintItemsAreOffered()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        MT.strRAM_View_Response = "ABCD" : MT.iRV_ColBytes = 1 : MT.iRV_Endian = 1
        f.mnuRamViewer.PerformClick()
        Try
            Dim g As DataGridView = MT.My.MyProject.Forms.frmRamViewer.dgRamViewer
            Assert.Equal(8, g.ColumnCount)
            Assert.Equal(16, g.RowCount)
            Assert.Equal("00F0", g.Rows(15).HeaderCell.Value)
            Assert.Equal("0E", g.Columns(7).HeaderText)
            Assert.Equal("4241", g.Item(0, 0).Value)
            Assert.Equal("4443", g.Item(1, 0).Value)
            Assert.True(f.mnuPrintRamViewer.Available And f.mnuPrintRamVwrPreview.Available)
        Finally
            f.mnuRamViewer.PerformClick()
            MT.strRAM_View_Response = Nothing : MT.iRV_ColBytes = 0 : MT.iRV_Endian = 0
        End Try
        Assert.False(f.mnuPrintRamViewer.Available)
    End Sub

    ' T20: a Utilities item starts its program. The test host runs from a shadow copy, where the
    ' start finds no builds of the other parts, so the item is pointed at 005's build as the start
    ' does from 004's own folder.
    <Fact>
    Public Sub UtilitiesItemStartsTheOtherProgram()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim exe As String = Path.Combine(Top(), "005_prjPulseDirection", "src", "bin", "Debug", "net48", "Pulse Direction Interface.exe")
        CType(GetType(MT.frmVELLENOTerminal).GetField("procLMDxP", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), ProcessStartInfo).FileName = exe
        Dim before As List(Of Integer) = Running(exe)
        f.mnuPulseAndDir.Enabled = True
        f.mnuPulseAndDir.PerformClick()
        Dim started As IEnumerable(Of Integer) = Nothing
        Assert.True(WaitFor(Function()
                                started = Running(exe).Except(before).ToList()
                                Return started.Any()
                            End Function, 10))
        For Each id As Integer In started : Process.GetProcessById(id).Kill() : Next
    End Sub

    ' T20: Help > About shows the About box with this program's version.
    <Fact>
    Public Sub AboutShowsTheProgramsVersion()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim version As String = Nothing
        Dim seen = Answering("Close", Sub()
                                          AddHandler MT.My.MyProject.Forms.frmAbout.Shown, Sub(s, e) version = MT.My.MyProject.Forms.frmAbout.lblVersion.Text
                                          GetType(ToolStripItem).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.mnuAbout, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                                      End Sub)
        Assert.Contains("About VELLENO Terminal", seen)
        Assert.Equal("Assembly Version: 5.0.0.0", version)
    End Sub
End Class
