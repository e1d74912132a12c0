Imports System.IO
Imports prjPulseDirection

''' <summary>The drive stand-in behind a pty linked as /dev/ttyUSB53, and the program's main window.</summary>
Public Class DriveOnTtyUSB53
    Implements IDisposable
    Public Const Port As String = "/dev/ttyUSB53"
    Public ReadOnly Socat As Process = StartSerial(Port, ControllerExe, "drive")
    Public ReadOnly Main As frmMain = prjPulseDirection.My.MyProject.Forms.frmMain
    Public Sub New()
        Main.Show()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Main.SerialPort1.Close()
        Socat.Kill()
    End Sub
End Class

Public Class PulseDirectionTests
    Implements IClassFixture(Of DriveOnTtyUSB53)

    Private ReadOnly Main As frmMain
    ''' <summary>The captions of the dialogs that Answering closed.</summary>
    Friend ReadOnly Dialogs As New List(Of String)
    ''' <summary>The messages of the message boxes among them.</summary>
    Friend ReadOnly Texts As New List(Of String)

    Public Sub New(drive As DriveOnTtyUSB53)
        Main = drive.Main
        If Not Main.SerialPort1.IsOpen Then
            Main.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.cboPort, {EventArgs.Empty})
            Main.cboPort.SelectedItem = DriveOnTtyUSB53.Port
            Main.tsslblComStat.PerformClick()
        End If
        ' Each test starts from the drive's factory settings, read into the window.
        Answering("Yes", Sub() Press(Main.cmdFDb))
        Dialogs.Clear()
    End Sub

    ''' <summary>
    ''' Runs a job while a timer answers its modal dialogs: it types the file name where one is
    ''' asked and clicks the named button (one of several names split by |), or else the last one.
    ''' </summary>
    Friend Sub Answering(button As String, job As Action, Optional fileName As String = Nothing)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f Is Main OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                                   Dim all As New List(Of Control)
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                         all.Add(c)
                                                                         For Each k As Control In c.Controls : walk(k) : Next
                                                                     End Sub
                                   walk(f)
                                   If fileName IsNot Nothing Then
                                       For Each c In all.OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList).Take(1) : c.Text = fileName : Next
                                   End If
                                   Dim b = all.OfType(Of Button)().FirstOrDefault(Function(x) button.Split("|"c).Contains(x.Text.Replace("&", "")))
                                   Dialogs.Add(f.Text & If(b Is Nothing, " (unanswered)", ""))
                                   Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                                   If b Is Nothing Then b = all.OfType(Of Button)().LastOrDefault()
                                   If b IsNot Nothing Then f.BeginInvoke(New Action(AddressOf b.PerformClick)) ' so the tick ends and answers a dialog this click opens
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
    End Sub

    ' P1: the main window starts with the port list, the saved settings and the closed port.
    <Fact>
    Public Sub StartsWithThePortListAndTheSavedSettings()
        Assert.Contains(DriveOnTtyUSB53.Port, Main.cboPort.Items.Cast(Of String))
        Assert.True(Main.mnuBaud9600.Checked)
        Assert.Equal(Not prjPulseDirection.My.MySettings.Default.RecallOnSet, Main.mnuRCLdisable.Checked)
        Assert.EndsWith("1.2.0.0", Main.fraMain.Text)
    End Sub

    ''' <summary>Clicks a button as a user does: its view and tab pages shown first.</summary>
    Friend Sub Press(b As Button)
        If Main.fraBasic.Contains(b) Then Main.radBasicMode.Checked = True Else Main.radAdvancedMode.Checked = True
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage AndAlso c.Parent IsNot Nothing Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        Dim chain As String = b.Name
        c = b
        Do While c IsNot Nothing
            chain &= " " & c.Name & ":" & c.Visible & c.Enabled
            c = c.Parent
        Loop
        Assert.True(b.Visible And b.Enabled, chain)
        b.PerformClick()
    End Sub

    ''' <summary>Sends a line to the drive as a terminal would, and returns the reply's value.</summary>
    Friend Function Drive(line As String) As String
        Main.serRead()
        Main.serWrite(line & vbCr)
        msDelay(150)
        Return Main.SendToScript(Main.serRead(), line)
    End Function

    ' P2: the status label opens and closes the chosen port.
    <Fact>
    Public Sub OpensAndClosesTheChosenPort()
        Main.tsslblComStat.PerformClick()
        Assert.Equal("Closed", Main.tsslblComStat.Text)
        Assert.False(Main.SerialPort1.IsOpen)
        Main.tsslblComStat.PerformClick()
        Assert.Equal("Open", Main.tsslblComStat.Text)
        Assert.Equal(DriveOnTtyUSB53.Port, Main.SerialPort1.PortName)
    End Sub

    ' P3: the scan finds the drive at 9600 in plain mode, and in party mode once the drive is in it.
    <Fact>
    Public Sub FindsTheCommSettingsInPlainAndPartyMode()
        Press(Main.cmdFindCom)
        Assert.Contains("CK Mode: False" & vbCrLf & "Party Mode: False", Main.txtDefaults.Text)
        Drive("PY=1")
        Press(Main.cmdFindCom)
        Assert.Contains("Party Mode: True", Main.txtDefaults.Text)
        Assert.Equal("1.014", Main.txtFWVer.Text)
        Drive("PY=0")
        Press(Main.cmdFindCom)
        Assert.Contains("Party Mode: False", Main.txtDefaults.Text)
    End Sub

    ' P4: a recall shows the drive's values; a first reply without a comma stops it with a message.
    <Fact>
    Public Sub RecallShowsTheDrivesValuesAndRejectsAnOptionReplyWithoutComma()
        Drive("RC=33")
        Press(Main.cmdRecall)
        Assert.Equal(33D, Main.nupdnRC.Value)
        Assert.Equal("LMDCP421", Main.txtPartno.Text)
        Assert.Equal("1.014", Main.txtFWVer.Text)
        Assert.Equal("Status: Ready", Main.lblDLstatus.Text)
        Assert.Empty(Dialogs)

        Drive("FT=7") : Drive("R1=5") : Drive("FT=0") : Drive("RC=44")
        Answering("Cancel", Sub() Press(Main.cmdRecall))
        Assert.Equal({"Error -  Check power and communication cabling."}, Dialogs)
        Assert.Equal(33D, Main.nupdnRC.Value)
    End Sub

    ' P5: Set writes the changed fields and saves; the drive keeps them for the next recall.
    <Fact>
    Public Sub SetWritesTheChangedFields()
        Main.nupdnRC.Value = 40
        Main.nupdnHC.Value = 10
        Assert.Equal(Color.Blue, Main.txtRC.ForeColor)
        Press(Main.cmdSet)
        Assert.Equal(Color.Black, Main.txtRC.ForeColor)
        Assert.Equal("40", Drive("PR RC"))
        Press(Main.cmdRecall)
        Assert.Equal(40D, Main.nupdnRC.Value)
        Assert.Equal(10D, Main.nupdnHC.Value)
    End Sub

    ' P6: Restore puts the values from before the last Set back, the name too; factory defaults reset the drive.
    <Fact>
    Public Sub RestoresPreviousValuesAndFactoryDefaults()
        Drive("DN=A")
        Press(Main.cmdRecall)
        Main.txtDN.Text = "B"
        Main.nupdnRC.Value = 40
        Press(Main.cmdSet)
        Assert.Equal("B", Drive("PR DN"))
        Main.radRestoPrev.Checked = True
        Press(Main.cmdRestore)
        Assert.Contains("DN=A", Main.txtDefaults.Text)
        Assert.Contains("RC=25", Main.txtDefaults.Text)
        Assert.Equal("A", Main.txtDN.Text)
        Assert.Equal(25D, Main.nupdnRC.Value)

        Drive("RC=50")
        Main.radRestoDef.Checked = True
        Answering("Yes", Sub() Press(Main.cmdRestore))
        Assert.Equal("25", Drive("PR RC"))
        Assert.Equal(25D, Main.nupdnRC.Value)
    End Sub

    ' P7: a .MAM file keeps the settings; loading it with the port open writes them to the drive.
    <Fact>
    Public Sub SavesAndLoadsASettingsFile()
        ' The dialogs open in the Settings folder beside the program, as an installed one has it.
        Dim folder As String = Path.Combine(Application.StartupPath, "Settings")
        Directory.CreateDirectory(folder)
        Try
            Dim file As String = Path.Combine(folder, "drive.MAM")
            IO.File.Delete(file)
            Answering("Save", AddressOf Main.mnuSaveSettings.PerformClick, file)
            Assert.Contains("<MnemonicName>iRC</MnemonicName>", IO.File.ReadAllText(file))
            Main.nupdnRC.Value = 40
            Press(Main.cmdSet)
            Answering("Open", AddressOf Main.mnuSettingsOpen.PerformClick, file)
            Assert.Equal("25", Drive("PR RC"))
            Assert.Equal(25D, Main.nupdnRC.Value)
        Finally
            Directory.Delete(folder, True) ' the host's folder is left as it was
        End Try
    End Sub

    ' P8: the configuration test runs SC 1 and reads the drive's status bits.
    <Fact>
    Public Sub RunsTheConfigurationTestAndCalibration()
        Answering("OK", Sub() Press(Main.cmdSC1))
        Assert.Equal({"Caution!", "Messages"}, Dialogs)
        Assert.True(Main.chkST32.Checked And Main.chkST64.Checked)
    End Sub

    ' P9: clear locked rotor, clear error (shown in the fault frame) and slew (velocity mode) reach the drive.
    <Fact>
    Public Sub ClearsLockedRotorAndErrorAndSlews()
        Press(Main.cmdCF)
        Assert.Equal("1", Drive("PR CF"))
        Drive("ER=20")
        Press(Main.cmdRecall)
        Assert.True(Main.fraError.Visible)
        Press(Main.cmdERreset)
        Assert.Equal("0", Main.txtER.Text)
        Main.nupdnApp.Value = 4
        Main.txtSL.Text = "500"
        Press(Main.cmdSL)
        Assert.Equal(Color.Black, Main.txtSL.ForeColor)
        Assert.Equal("500", Drive("PR SL"))
    End Sub

    ' P10: with factory tweaks on, the recall reads the factory values and the code opens their frames.
    <Fact>
    Public Sub FactoryUnlockOpensTheFactoryFrames()
        blnFactory = True
        Try
            Press(Main.cmdRecall)
            Assert.Equal("5", Main.txtOpt1.Text)
            Main.txtUnlock.Text = "51200"
            Press(Main.cmdUnLock)
            Assert.True(Main.fraOptionSet.Enabled)
            Main.txtUnlock.Text = "1"
            Press(Main.cmdUnLock)
            Assert.False(blnFactory)
            Assert.DoesNotContain(Main.tbgFactory, Main.tabMain.TabPages.Cast(Of TabPage))
        Finally
            blnFactory = False
        End Try
    End Sub

    ' P10: an encoder line count typed too large for the drive's number shows red instead of ending the program.
    <Fact>
    Public Sub EncoderLineCountTooLargeShowsRed()
        Main.txtENClineFT.Text = "40000"
        Assert.Equal(Color.Red, Main.fraENCft.ForeColor)
    End Sub

    ' P11: the heartbeat shows the drive's link; the parameter scan recalls on each beat.
    <Fact>
    Public Sub HeartBeatAndParameterScan()
        Answering("OK", AddressOf Main.mnuHartBeatEnb.PerformClick)
        Try
            Assert.True(WaitFor(Function() Main.tsslCyriRioStat.Text.Contains("Connected")))
            Main.chkPScan.Checked = True
            Assert.False(Main.cmdSet.Enabled)
            Drive("RC=30")
            ' A scan's recall that a busy machine reads too slowly shows its error box; the next beat reads again.
            Answering("Cancel", Sub() Assert.True(WaitFor(Function() Main.nupdnRC.Value = 30, 30)))
        Finally
            Main.mnuHartBeatEnb.PerformClick()
        End Try
        Assert.False(Main.chkPScan.Checked)
    End Sub

    ' P3 in checksum mode: each line carries its checksum byte, and the replies are read through it.
    <Fact>
    Public Sub FindsTheDriveInChecksumMode()
        Drive("CK=1")
        Press(Main.cmdFindCom)
        Assert.Contains("CK Mode: True", Main.txtDefaults.Text)
        Assert.Equal("1.014", Main.txtFWVer.Text)
        Drive("CK=0")
        blnCKenb = False
    End Sub
End Class
