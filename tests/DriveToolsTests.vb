Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>
''' 004 MOTIONTerminal: motion analyzer (T10), drive settings (T11), motor PWM settings (T12),
''' firmware upgrade (T13), RAM viewer (T17), remap and shaft flat (T19), Utilities and About (T20).
''' </summary>
Public Class ControllerOnCom17
    Implements IDisposable
    ''' <summary>socat joining the controller stand-in to a pty linked as Com17, once a test needs it.</summary>
    Public Socat As Process
    ''' <summary>The first terminal's port, device and the active terminal before the tests.</summary>
    Public Port, Device, ActiveCom As Integer
    Public Sub Dispose() Implements IDisposable.Dispose
        If Socat Is Nothing Then Exit Sub
        MT.NT(1).CTLt.Connect_Comm(False)
        MT.ANSI_Win(1).Port = Port
        MT.NT(1).CTLt.vellenoComm.CommPort = Port
        MT.ANSI_Win(1).Device = Device
        MT.iActiveCom = ActiveCom
        Socat.Kill()
    End Sub
End Class

Public Class DriveToolsTests
    Implements IClassFixture(Of ControllerOnCom17)
    Private ReadOnly StandIn As ControllerOnCom17

    Public Sub New(c As ControllerOnCom17)
        StandIn = c
    End Sub

    ' The first terminal window, joined to the controller stand-in: port 17 opens the pty linked as
    ' Com17 in the working folder, as SerComm opens "Com" & CommPort.
    Private Function Terminal() As MT.userctlTerminal
        MainWindow()
        If StandIn.Socat Is Nothing Then
            StandIn.Port = MT.ANSI_Win(1).Port : StandIn.Device = MT.ANSI_Win(1).Device : StandIn.ActiveCom = MT.iActiveCom
            StandIn.Socat = StartSerial(Path.Combine(Environment.CurrentDirectory, "Com17"), ControllerExe)
        End If
        MT.iActiveCom = 1
        If Not MT.ANSI_Win(1).Connected OrElse MT.ANSI_Win(1).Port <> 17 Then
            MT.NT(1).CTLt.Connect_Comm(False)
            MT.ANSI_Win(1).Port = 17
            MT.NT(1).CTLt.vellenoComm.CommPort = 17
            MT.NT(1).CTLt.Connect_Comm(True)
        End If
        Assert.True(MT.ANSI_Win(1).Connected)
        Return MT.NT(1).CTLt
    End Function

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

    ''' <summary>
    ''' Runs a job while a timer closes its modal dialogs with the named button; returns their
    ''' captions, or the message of a message box.
    ''' </summary>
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
                                   seen.Add(If(TypeOf f Is MT.frmMDMsgBox, CType(f, MT.frmMDMsgBox).lblMessage.Text, f.Text))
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

    ' T11: drive settings read the drive's options, part and serial number, and a part number
    ' written from its tab is what the drive gives back; the colours dialog recolours the rows.
    <Fact>
    Public Sub DriveSettingsReadAndWriteTheDrivesValues()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Terminal()
        f.mnuDriveSettings.PerformClick()
        Dim d As MT.frmDriveSettings = MT.My.MyProject.Forms.frmDriveSettings
        Try
            d.cboTerminal.SelectedIndex = 0
            Assert.Equal("005, 012, 000, 031, 007, 000, 002", d.txtOptions.Text)
            Assert.Equal("LMDCM57", d.txtPN.Text)
            Assert.Equal("123456", d.txtSN.Text)
            d.tbcOptions.SelectedIndex = 1
            d.txtPN.Text = "LMDCM57-X"
            d.btnSend.PerformClick()
            f.mnuDriveSettings.PerformClick()
            f.mnuDriveSettings.PerformClick()
            d = MT.My.MyProject.Forms.frmDriveSettings
            d.cboTerminal.SelectedIndex = 0
            Assert.Equal("LMDCM57-X", d.txtPN.Text)
            Answering("OK", Sub()
                                AddHandler MT.My.MyProject.Forms.frmColors.Shown, Sub() MT.My.MyProject.Forms.frmColors.cboBack.SelectedItem = "Gold"
                                d.tsmnuColors.PerformClick()
                            End Sub)
            Assert.True(d.bAccept)
            Assert.Equal(Color.Gold.ToArgb, d.BColor.ToArgb)
        Finally
            f.mnuDriveSettings.PerformClick()
        End Try
    End Sub

    ' An S3 record: count, address, data and the checksum that completes them.
    ''' <summary>The controller's replies to the commands, read as the remap reads them (input mode 6).</summary>
    Private Shared Function Replies(t As MT.userctlTerminal, ParamArray commands As String()) As String
        t.iInputMode = 6
        t.strReMap_Response = ""
        For Each c As String In commands
            t.Send_To_Comm(c & vbCr, True)
        Next
        t.iInputMode = 1
        Return t.strReMap_Response
    End Function

    Private Shared Function S3(addr As UInteger, data As Byte()) As String
        Dim b As New List(Of Byte) From {CByte(data.Length + 5)}
        b.AddRange(BitConverter.GetBytes(addr).Reverse())
        b.AddRange(data)
        Return "S3" & String.Concat(b.Select(Function(x) x.ToString("X2"))) & (Not b.Sum(Function(x) CInt(x)) And 255).ToString("X2")
    End Function

    ' T12: the motor PWM window reads the drive's PW values on its own serial port, a period
    ' changed and Set is what the drive then holds, and File > Save writes the values shown.
    <Fact>
    Public Sub PwmSettingsWrittenAreReadBack()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        Dim iDevice As Integer = MT.ANSI_Win(1).Device
        MT.ANSI_Win(1).Device = MT.e_DevType.PWM_SPEED_SM6620
        MT.strSettingsFile = Path.Combine(Path.GetTempPath(), "pwm_" & Guid.NewGuid.ToString("N") & ".pwm")
        Try
            f.mnuMotorPWMSettings.PerformClick()
            Dim p As MT.frmPWM_Settings = MT.My.MyProject.Forms.frmPWM_Settings
            Assert.Equal("58", p.txtMSK.Text)
            Assert.Equal(20D, p.nudPER.Value)
            p.nudPER.Value = 30
            p.btnOK.PerformClick()
            Assert.Equal(30D, p.nudPER.Value)
            Assert.Equal("Pw = 58, 30, 33, 34", p.tsslMessages.Text)
            p.SaveToolStripMenuItem.PerformClick()
            Assert.Equal("58, 30, 33, 34", File.ReadAllText(MT.strSettingsFile).Trim())
            p.ExitToolStripMenuItem.PerformClick()
            Assert.True(p.IsDisposed)
            Assert.True(MT.ANSI_Win(1).Connected)
        Finally
            MT.ANSI_Win(1).Device = iDevice
            File.Delete(MT.strSettingsFile)
        End Try
    End Sub

    ' T13: a firmware file made here (drive type LMDxM, version 5.012) goes through the caution
    ' and the upgrade dialog into the drive's boot loader, and the drive reports that version after.
    <Fact>
    Public Sub FirmwareUpgradeLoadsTheFileAndTheDriveReportsItsVersion()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        MT.strUpgd_File = Path.Combine(Path.GetTempPath(), "LMDxM_5012.SEM")
        File.WriteAllLines(MT.strUpgd_File, {"S00600004844521B", S3(&HFFFF7FB8UI, Text.Encoding.ASCII.GetBytes("LMDxM").Concat(New Byte(10) {}).ToArray()),
                                             S3(&HFFFF7FC0UI, {5, 0, 12, 0}), S3(&H10000UI, Enumerable.Range(0, 16).Select(Function(i) CByte(i)).ToArray()), "S70500000000FA"})
        Dim r As DialogResult
        Answering("Update", Sub() r = MT.My.MyProject.Forms.frmUnlock.ShowDialog(f))
        Assert.Equal(DialogResult.OK, r)
        Dim u As MT.frmUpgrade = MT.My.MyProject.Forms.frmUpgrade
        u.Show()
        Assert.Equal("5.012", u.txtNewVer.Text)
        Assert.Equal("1.000", u.txtCurVer.Text)
        Answering("OK", AddressOf u.btnUpgrade.PerformClick)
        Assert.Equal("Upgrade", u.btnUpgrade.Text)
        Assert.Equal("123456", u.txtSN.Text)
        u.btnUpgrade.PerformClick()
        Assert.Equal("Done", u.btnUpgrade.Text)
        u.btnUpgrade.PerformClick()
        Assert.True(u.IsDisposed)
        Assert.Contains("LMDxM 5.012", Replies(t, "pr vr"))
    End Sub

    ' T13: a record whose checksum is wrong (the version's) is refused by the boot loader: the
    ' dialog offers Retry, and the drive does not run that version.
    <Fact>
    Public Sub FirmwareUpgradeRefusesACorruptRecord()
        Dim t As MT.userctlTerminal = Terminal()
        MT.strUpgd_File = Path.Combine(Path.GetTempPath(), "LMDxM_5013.SEM")
        Dim version As String = S3(&HFFFF7FC0UI, {5, 0, 13, 0})
        File.WriteAllLines(MT.strUpgd_File, {S3(&HFFFF7FB8UI, Text.Encoding.ASCII.GetBytes("LMDxM").Concat(New Byte(10) {}).ToArray()),
                                             version.Remove(version.Length - 2) & "00", "S70500000000FA"})
        Dim u As MT.frmUpgrade = MT.My.MyProject.Forms.frmUpgrade
        u.Show()
        Answering("OK", AddressOf u.btnUpgrade.PerformClick)
        u.btnUpgrade.PerformClick()
        Assert.Equal("Retry", u.btnUpgrade.Text)
        u.btnCancel.PerformClick()
        Terminal().Send_To_Comm("S70500000000FA" & vbCr, True)
        Assert.DoesNotContain("5.013", Replies(t, "pr vr"))
    End Sub

    ' T13: a file with no records is refused with a box, and the dialog ends as the menu shows it
    ' (modal, disposed after): the main window goes on.
    <Fact>
    Public Sub FirmwareUpgradeRefusesAFileWithoutRecords()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Terminal()
        MT.strUpgd_File = Path.Combine(Path.GetTempPath(), "LMDxM_none.SEM")
        File.WriteAllText(MT.strUpgd_File, "no records" & vbCrLf)
        Dim r As DialogResult
        Dim seen As List(Of String) = Answering("OK", Sub() r = MT.My.MyProject.Forms.frmUpgrade.ShowDialog(f))
        MT.My.MyProject.Forms.frmUpgrade.Dispose()
        Assert.Contains(seen, Function(m) m.StartsWith("No File Found!"))
        Assert.Equal(DialogResult.Cancel, r)
        Assert.True(f.Visible And f.Enabled)
    End Sub

    ' T13: a drive left in its upgrade mode answers Ctrl-C with $, which Find Comm Settings
    ' reports as the upgrade mode (an end record then takes the drive out of it).
    <Fact>
    Public Sub FindCommSettingsReportsADriveInUpgradeMode()
        MainWindow()
        Terminal().Send_To_Comm("ug 2956102" & vbCr, True)
        Dim d As MT.frmFindCommSetting = MT.My.MyProject.Forms.frmFindCommSetting
        d.Show()
        d.btnFind.PerformClick()
        Dim bUpgrade As Boolean = d.chkUpgrade.Checked
        Dim strShown As String = d.rtfFindCommSetting.Text
        d.btnDone.PerformClick()
        Terminal().Send_To_Comm("S70500000000FA" & vbCr, True)
        Assert.True(bUpgrade)
        Assert.Contains("UPGRADE Mode", strShown)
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

    ' T19: the remap runs on the drive (FT=16) and puts back the settings it changed; the
    ' shaft-flat dialog turns the motor by its step both ways and sets that position as zero.
    <Fact>
    Public Sub RemapAndShaftFlatDriveTheMotor()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim t As MT.userctlTerminal = Terminal()
        t.Send_To_Comm("ms=128" & vbCr, True)
        Dim r As MT.frmReMapDrive = MT.My.MyProject.Forms.frmReMapDrive
        r.Show()
        Dim seen = Answering("OK", AddressOf r.btnRemap.PerformClick)
        r.Dispose()
        Assert.Equal({"MOTION WILL NOW OCCUR!" & vbCrLf & "One rev. CW and one rev CCW.", "Successfully remapped!"}, seen)
        Dim s As MT.frmSetShaftFlat = MT.My.MyProject.Forms.frmSetShaftFlat
        s.Show()
        s.nudStep.Value = 250
        s.btnCW.PerformClick()
        s.btnCW.PerformClick()
        s.btnCCW.PerformClick()
        Assert.Equal("Position: 250", s.lblPos.Text)
        s.btnSet.PerformClick()
        s.Dispose()
        Dim answers As String = Replies(t, "pr ms", "pr p")
        Assert.Contains("pr ms" & vbCrLf & "128" & vbCrLf, answers)
        Assert.Contains("pr p" & vbCrLf & "0" & vbCrLf, answers)
    End Sub

    ' T19: an encoder that shows only some of its four states (the stand-in's ENCODER=9) fails the remap.
    <Fact>
    Public Sub RemapReportsAFailingEncoder()
        Dim t As MT.userctlTerminal = Terminal()
        t.Send_To_Comm("encoder=9" & vbCr, True)
        Dim r As MT.frmReMapDrive = MT.My.MyProject.Forms.frmReMapDrive
        r.Show()
        Dim seen = Answering("OK", AddressOf r.btnRemap.PerformClick)
        r.Dispose()
        t.Send_To_Comm("encoder=15" & vbCr, True)
        Assert.Equal("Failed to remap!" & vbCrLf & "Consult factory.", seen.Last())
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

    ' T13: Accept after Find Comm Settings found the upgrade mode sets the terminal to the 19200
    ' baud the drive answered at.
    <Fact>
    Public Sub FindCommSettingsAcceptsTheUpgradeModesBaud()
        MainWindow()
        Dim strOld As String = MT.ANSI_Win(1).Settings
        Dim strSet As String = ""
        Terminal().Send_To_Comm("ug 2956102" & vbCr, True)
        Try
            Dim d As MT.frmFindCommSetting = MT.My.MyProject.Forms.frmFindCommSetting
            d.Show()
            d.btnFind.PerformClick()
            d.btnAccept.PerformClick()
            strSet = MT.ANSI_Win(1).Settings
        Finally
            MT.ANSI_Win(1).Settings = strOld
            MT.NT(1).CTLt.vellenoComm.Settings = strOld
            Terminal().Send_To_Comm("S70500000000FA" & vbCr, True)
        End Try
        Assert.Equal("19200,N,8,1", strSet)
    End Sub

    ' T10: a number pasted into a box that is above its largest value gives that largest value.
    <Fact>
    Public Sub MotionAnalyzerPasteAboveTheLimitGivesTheLimit()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        f.mnuMotionAnalyzer.PerformClick()
        Dim ma As MT.frmMotionAnalyzer = MT.My.MyProject.Forms.frmMotionAnalyzer
        Try
            Raise(ma.nudVM, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Clipboard.SetText("999999999999")
            ma.mnuPaste.PerformClick()
            Assert.Equal(ma.nudVM.Maximum, ma.nudVM.Value)
        Finally
            f.mnuMotionAnalyzer.PerformClick()
        End Try
    End Sub
End Class
