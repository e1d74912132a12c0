Imports System.IO
Imports CanAdapter
Imports prgCyriRioCANopenUtility
Imports prgCyriRioCANopenUtility.Module1
Imports Tests.CANopenTests

''' <summary>
''' Part 003's tools (remap, firmware upgrade, NVM, advanced monitor, encoder sync tests, menus)
''' through its own screens against the simulated node, with the helpers of CANopenTests.
''' </summary>
Public Class CANopenToolsTests
    <Fact>
    Public Sub N7_PositionMoveFromOperationEnabledKeepsTheDriveEnabled()
        ' Open() comes first, so every later Node value is set on the node this test drives.
        Open()
        ' These two values put the node in the state the test name calls operation enabled before
        ' Go is clicked. The status value is asserted unchanged after the move.
        Node(&H6040, 0).Value = &HF
        Node(&H6041, 0).Value = &H27
        Simple.TextBox_Set_Pos_Vel.Text = "500"
        Simple.Button_Go.PerformClick()
        ' Pump is given the condition, so the assertion holds once the node's target has taken the
        ' typed 500. The first look at it is not the one that counts.
        Assert.True(Pump(Function() Node(&H607A, 0).Value = 500))
        ' The status word must still read &H27 after the move, so the move did not take the drive
        ' out of the state it started in.
        Assert.Equal(&H27L, Node(&H6041, 0).Value)
    End Sub

    ''' <summary>The remap through its menu item: the drive check, then the remap and its result.</summary>
    Private Shared Function Remap(iM As Long) As Form2_Remap
        Open()
        ' The value passed in as iM is written to the node before the menu click, so the remap
        ' reads it. In the tests, 11 leads to a successful remap and 9 to a failed one.
        Node(&H5162, 2).Value = iM
        Simple.RemapToolStripMenuItem.PerformClick()
        Dim f As Form2_Remap = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form2_Remap
        ' Monitor SDO must be off while the remap window is open. The remap test checks that
        ' Cancel turns it back on.
        Assert.False(Adv.CheckMonitorSdo.Checked)
        ' The first click only runs the drive check: its results box must then hold exactly the
        ' part-number line.
        f.btnReMap.PerformClick()
        Assert.Equal("Part Number = MDM-CAN-23", f.txtBoxResults.Text)
        ' The second click does the remap itself, and the caller reads its outcome from
        ' lblMessage.
        f.btnReMap.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub N11_RemapSucceedsOnGoodEncoderValues_FailsOnOthers()
        Dim f As Form2_Remap = Remap(11)
        Assert.Equal("Successfully remapped!", f.lblMessage.Text)
        Assert.Contains("New Map Value = 6", f.txtBoxResults.Text)
        ' On success the node's &H6083 entry is expected to read 50000.
        Assert.Equal(50000L, Node(&H6083, 0).Value)
        f.btnCancel.PerformClick()
        Assert.True(Adv.CheckMonitorSdo.Checked)
        ' Remap is called again after Cancel, so the window and the monitor are reset by the same
        ' path the first call took.
        f = Remap(9)
        Assert.StartsWith("Failed to remap!", f.lblMessage.Text)
        f.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub N11_RemapAcceptsAnEncoderPartNumberWithoutTheDeviceTypeBit()
        Open()
        ' These two node values give the encoder part number the test name describes. The remap
        ' must still reach its motion warning rather than refuse.
        Node(&H5003, 1).Text = "LMDCE421"
        Node(&H5001, 1).Value = 1
        Simple.RemapToolStripMenuItem.PerformClick()
        Dim f As Form2_Remap = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form2_Remap
        f.btnReMap.PerformClick()
        Assert.StartsWith("MOTION WILL NOW OCCUR!", f.lblMessage.Text)
        f.btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Shows the advanced screen, clicks its button if one is given, and runs its monitor (the
    ''' poller stays in its loop while Form1 shows and monitors) until the condition holds or 20 s
    ''' pass; then unchecks Monitor SDO to end it.
    ''' </summary>
    Private Shared Function Advanced(cond As Func(Of Boolean), Optional click As Button = Nothing) As Boolean
        ' met keeps the result of the last tick only, so Advanced reports whether the condition
        ' held when the monitor was ended. If the 20 s ran out first, it returns False.
        Dim until As Date = Now.AddSeconds(20), met As Boolean
        Dim t As New Timer With {.Interval = 50}
        ' The tick handler runs while Background_Form00_All loops on this thread. Unchecking
        ' Monitor SDO is the only thing here that ends that loop.
        AddHandler t.Tick, Sub()
                               met = cond()
                               If met OrElse Now > until Then Adv.CheckMonitorSdo.Checked = False
                           End Sub
        Adv.Show()
        ' The button is clicked before monitoring starts, so its command has been sent by the
        ' first tick.
        If click IsNot Nothing Then click.PerformClick()
        Adv.CheckMonitorSdo.Checked = True
        t.Start()
        Background_Form00_All()
        ' The timer is disposed once the loop has returned, so it cannot uncheck the box during a
        ' later call.
        t.Dispose()
        Adv.Hide()
        Return met
    End Function

    <Fact>
    Public Sub N13_SavedValueSurvivesTheNodesReset_RestoreBringsTheDefaultBack()
        Open()
        Node(&H6083, 0).Value = 7000
        ' Saving the window is awaited until the status text reads 00000001. The value 7000 is
        ' saved with it.
        Assert.True(Advanced(Function() Adv.Text1Idx1010h1Status.Text = "00000001", Adv.Cmd1SaveWindow))
        ' Changing the value to 1 after the save lets the reset show which value the node reloads.
        Node(&H6083, 0).Value = 1
        Dim reset As New TCLightMsg With {.ID = 0, .Len = 2}
        reset.DATA(0) = &H81
        ' After the message written here the node reports 7000 again, not the 1 set after the
        ' save.
        CANLight.Write(reset)
        Assert.Equal(7000L, Node(&H6083, 0).Value)
        ' The status is cleared so that the next wait needs a fresh 00000001 from the load.
        ' Otherwise the text left by the save would end the wait at once.
        Adv.Text1Idx1010h1Status.Text = ""
        Assert.True(Advanced(Function() Adv.Text1Idx1010h1Status.Text = "00000001", Adv.Cmd1LoadWindow))
        CANLight.Write(reset)
        ' After the load and a second reset, the node is back to 50000.
        Assert.Equal(50000L, Node(&H6083, 0).Value)
    End Sub

    <Fact>
    Public Sub N14_AdvancedMonitorFollowsTheNode_ExerciseAlternatesMoves()
        Open()
        Node(&H6040, 0).Value = &HF
        Node(&H6041, 0).Value = &H27
        Assert.True(Advanced(Function() Adv.Text402State(0).Text.StartsWith("0027h = ")))
        Assert.Equal("Bit4  = Voltage Enabled, NOT", Adv.Text6041Bit(0).Text)
        Node(&H6041, 0).Value = &H37
        Node(&H5246, 0).Value = &H1F
        ' The monitor is run again so its bit text follows the new status value &H37.
        Assert.True(Advanced(Function() Adv.Text6041Bit(0).Text = "Bit4  = Voltage Enabled"))
        Assert.Equal("1Fh = At Speed", Adv.List2MotorState.Items(Adv.List2MotorState.Items.Count - 1))
        Adv.Text1CycleTimeS.Text = "1"
        Adv.TextExerciseValue.Text = "500"
        ' &HFFFFFE0C is 4294967296 − 500, the 32-bit pattern of −500. So the exercise's first move
        ' is the negative one.
        Assert.True(Advanced(Function() Node(&H607A, 0).Value = &HFFFFFE0CL, Adv.Cmd1Exercise))
        ' The second leg then goes to +500.
        Assert.True(Advanced(Function() Node(&H607A, 0).Value = 500))
        ' The expected position is written as the sum of the two legs, −500 then +500, which is 0.
        Assert.Equal(-500L + 500, Node(&H6064, 0).Value)
        ' The condition is always True, so this ends the monitor on its first tick after Exercise
        ' is clicked again. Its result is not checked.
        Advanced(Function() True, Adv.Cmd1Exercise)
    End Sub

    <Fact>
    Public Sub N15_AutoSyncTestsFromTheToolsMenuPrintPassAndFailLines()
        Open()
        Adv.CheckMonitorSdo.Checked = False
        Dim shell As frmMDImain = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.frmMDImain
        shell.AutoSyncToolStripMenuItem.PerformClick()
        Dim f As Form15 = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form15
        Assert.True(f.IsMdiChild)
        f.MdiParent = Nothing                        ' the shell is not shown here: show it on its own
        f.Show()
        Dim t As New Timer With {.Interval = 100}
        ' Each time the running test sets CmdContinue's Tag to "wait", the timer clicks Continue.
        ' This answers every pause without a person.
        AddHandler t.Tick, Sub() If f.CmdContinue.Tag = "wait" Then f.CmdContinue.PerformClick()
        t.Start()
        f.Cmd2EncoderAutoSyncTiming.PerformClick()
        Assert.StartsWith("1  Pass: Expect =-10000, Actual =-10000", f.RichTextBox1.Text)
        Assert.Contains("8  Fail: Expect =300", f.RichTextBox1.Text)
        f.Cmd1EncoderSyncMethods.PerformClick()
        ' The timer is disposed only after both test runs, since the second run pauses for
        ' Continue too.
        t.Dispose()
        Assert.Contains("3  Pass: Expect =56, Actual =56", f.RichTextBox1.Text)
        Assert.Contains("5  Fail: Expect =10500, Actual =0", f.RichTextBox1.Text)
        Assert.Contains("7  Pass: Expect =-10000, Actual =-10000", f.RichTextBox1.Text)
        f.Hide()
    End Sub

    <Fact>
    Public Sub N15_AutoSyncTimingReadsAThreeByteEncoderCount()
        Open()
        Adv.CheckMonitorSdo.Checked = False
        ' The node's encoder count entry is made 3 bytes wide before the timing test reads it.
        Node(&H5231, 0).Size = 3
        Global.prgCyriRioCANopenUtility.My.MyProject.Forms.frmMDImain.AutoSyncToolStripMenuItem.PerformClick()
        Dim f As Form15 = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form15
        f.MdiParent = Nothing
        f.Show()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub() If f.CmdContinue.Tag = "wait" Then f.CmdContinue.PerformClick()
        t.Start()
        f.Cmd2EncoderAutoSyncTiming.PerformClick()
        t.Dispose()
        f.Hide()
        ' The window is given back to the shell, as the other auto-sync test expects it to be an
        ' MDI child.
        f.MdiParent = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.frmMDImain
        Assert.Contains("2  Pass: Expect =-400, Actual =-400", f.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub N12_FirmwareFileIsSentKeptAndReportsItsVersion_BadRecordRefused()
        Open()
        Simple.Button2.PerformClick()
        Dim f As Form3 = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3
        Assert.True(f.Visible)
        Adv.CheckMonitorSdo.Checked = True
        Assert.True(Pump(Function() Simple.TextBoxBackgroundForm.Text = "0"))  ' no monitoring while it shows
        Adv.CheckMonitorSdo.Checked = False
        Dim good As String = Path.Combine(Path.GetTempPath(), "CAN_MDI_V5.50.velleno")
        ' The good file has a header, one data record and an S9 end record. The bad one lacks the
        ' end record.
        File.WriteAllText(good, "S008000056352E3530D9" & vbCrLf & "S10B10000102030405060708C0" & vbCrLf & "S9031000EC" & vbCrLf)
        f.txtFile.Text = good
        f.cmdUpgrade.PerformClick()
        Assert.EndsWith("Application version: V5.50" & vbCrLf, f.txtStatus.Text)
        ' The node keeps the whole file text under &H1F50 sub 1, byte for byte.
        Assert.Equal(File.ReadAllText(good), Node(&H1F50, 1).Text)
        Dim bad As String = Path.Combine(Path.GetTempPath(), "CAN_MDI_V5.51.velleno")
        File.WriteAllText(bad, "S008000056352E3531D9" & vbCrLf & "S10B10000102030405060708C0" & vbCrLf)
        f.txtFile.Text = bad
        f.cmdUpgrade.PerformClick()
        Assert.Contains("Upgrade failed", f.txtStatus.Text)
        ' The failed upgrade leaves the version the good one reported.
        Assert.Equal("V5.50", Node(&H100A, 0).Text)
        ' The path is set back to the good file before Close, so that is the path kept for the
        ' next start.
        f.txtFile.Text = good
        f.Close()
        Assert.True(Adv.CheckMonitorSdo.Checked)
        ' After the settings are read back, the new Form3 shows the kept path.
        Simple.LoadInfoFromIniFile()
        Assert.Equal(good, Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3.txtFile.Text)
    End Sub

    ' N12: a firmware file of 129 to 255 characters (here 174): the download announces its length, and the node keeps it.
    <Fact>
    Public Sub N12_FirmwareFileOf174CharactersIsKeptWhole()
        Open()
        Simple.Button2.PerformClick()
        Dim f As Form3 = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3
        Dim s19 As String = "S008000056352E3530D9" & vbCrLf
        For Each record As String In {"S10B10000102030405060708C0", "S10B10080102030405060708B8", "S10B10100102030405060708B0",
                                      "S10B10180102030405060708A8", "S10B10200102030405060708A0"}
            s19 &= record & vbCrLf
        Next
        s19 &= "S9031000EC" & vbCrLf
        ' 22 characters for the header line, 5 × 28 for the data lines and 12 for the S9 line make
        ' 174.
        Assert.Equal(174, s19.Length)
        Dim firmware As String = Path.Combine(Path.GetTempPath(), "CAN_MDI_V5.50.velleno")
        File.WriteAllText(firmware, s19)
        f.txtFile.Text = firmware
        f.cmdUpgrade.PerformClick()
        Assert.EndsWith("Application version: V5.50" & vbCrLf, f.txtStatus.Text)
        Assert.Equal(s19, Node(&H1F50, 1).Text)
        f.Close()
    End Sub

    ' N12: the firmware window, closed and opened again, shows the file it was closed with, and keeps it.
    <Fact>
    Public Sub N12_FirmwareWindowOpenedAgainShowsTheKeptFile()
        ' The file is never written: only the path text has to survive the window being closed.
        Dim kept As String = Path.Combine(Path.GetTempPath(), "CAN_MDI_V5.52.velleno")
        Simple.Show()
        Simple.Button2.PerformClick()
        Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3.txtFile.Text = kept
        ' Two close-and-reopen rounds show that the path is kept more than once, not just on the
        ' first reopen.
        For i As Integer = 1 To 2
            Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3.Close()
            Simple.Button2.PerformClick()
            Assert.Equal(kept, Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3.txtFile.Text)
        Next
        Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form3.Close()
    End Sub

    ''' <summary>Starts the program as the README does, hiding the test's own simple screen.</summary>
    Private Shared Function StartProgram() As Process
        Simple.Hide()
        Dim exe As String = Path.Combine(Top(), "003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe")
        ' The executable is run through mono with UseShellExecute off, so p is the mono process
        ' itself. Its Id is the parent id that EndStartedPrograms looks for.
        Return Process.Start(New ProcessStartInfo("mono", exe) With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
    End Function

    Private Shared Function Window(name As String) As String
        Dim w As String = ""
        WaitFor(Function()
                    ' The name is wrapped in ^ and $, and the search is repeated until it returns
                    ' text or WaitFor gives up. If it gives up, "" is returned.
                    w = X("search --onlyvisible --name ""^" & name & "$""")
                    Return w <> ""
                End Function, 30)
        Return w
    End Function

    <Fact>
    Public Sub N16_UtilitiesStartsItsProgram_AboutNamesThisOne()
        Dim p As Process = StartProgram()
        Try
            Dim screen As String = Window("CANopen Interface")
            ' The pauses give the window and its menu time to appear before each click at fixed
            ' coordinates.
            Threading.Thread.Sleep(2000)
            X("mousemove --window " & screen & " 276 13 click 1")
            Threading.Thread.Sleep(1000)
            X("mousemove --window " & screen & " 345 37 click 1")
            Assert.NotEqual("", Window("Pulse and Direction Interface"))
            ' The child started by the first menu item is ended before About is tried.
            EndStartedPrograms(p)
            X("mousemove --window " & screen & " 342 13 click 1")
            Threading.Thread.Sleep(1000)
            X("mousemove --window " & screen & " 362 37 click 1")
            Assert.NotEqual("", Window("About CyriRio CANopen Utility"))
        Finally
            EndStartedPrograms(p)
            p.Kill()
        End Try
    End Sub

    ''' <summary>Ends the programs the program under test started (its child processes).</summary>
    Private Shared Sub EndStartedPrograms(p As Process)
        For Each d As String In Directory.GetDirectories("/proc")
            Dim stat As String = ""
            Try : stat = File.ReadAllText(d & "/stat") : Catch : End Try
            ' In /proc/<pid>/stat the process name sits in parentheses and may hold spaces. The
            ' text is therefore cut after the last ")" plus the space, where field 0 is the state
            ' and field 1 the parent id. A process whose stat cannot be read is skipped.
            If stat <> "" AndAlso stat.Substring(stat.LastIndexOf(")") + 2).Split(" "c)(1) = p.Id.ToString() Then Process.GetProcessById(CInt(Path.GetFileName(d))).Kill()
        Next
        Threading.Thread.Sleep(1000)
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Dim p As Process = StartProgram()
        Try
            Dim shell As String = Window("LMD CanOpen")
            ' Waiting for the second window too means the program has finished starting before its
            ' File menu is clicked.
            Window("CANopen Interface")
            X("mousemove --window " & shell & " 29 14 click 1")
            Threading.Thread.Sleep(1000)
            X("mousemove --window " & shell & " 61 134 click 1")
            ' The second click is on the item the test name calls Exit. The program must then end
            ' within 15 s.
            Assert.True(p.WaitForExit(15000))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub
End Class
