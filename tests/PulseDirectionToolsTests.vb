Imports System.IO
Imports prjPulseDirection

''' <summary>005's firmware upgrade, encoder remap, utilities and help, against the drive stand-in.</summary>
Public Class PulseDirectionToolsTests
    Implements IClassFixture(Of DriveOnTtyUSB53)

    Private ReadOnly Main As frmMain
    ''' <summary>The main tests' helpers (Press, Drive, Answering); making it reads the drive's factory settings in.</summary>
    Private ReadOnly T As PulseDirectionTests

    Public Sub New(drive As DriveOnTtyUSB53)
        T = New PulseDirectionTests(drive)
        Main = drive.Main
    End Sub

    ' P3 in party and checksum mode together: the checksum counts the name in front, as the drive does.
    <Fact>
    Public Sub FindsTheDriveInPartyAndChecksumMode()
        Dim version As String = Main.txtFWVer.Text
        T.Drive("PY=1") : T.Drive("*CK=1")
        Main.txtFWVer.Text = ""
        T.Press(Main.cmdFindCom)
        Assert.Contains("CK Mode: True" & vbCrLf & "Party Mode: True", Main.txtDefaults.Text)
        Assert.Equal(version, Main.txtFWVer.Text)
        T.Drive("CK=0") : blnCKenb = False
        T.Drive("PY=0")
        T.Press(Main.cmdFindCom)
    End Sub

    ' P14: the Utilities menu starts the other programs built beside this one; About shows; the tooltip menus switch the tips.
    <Fact>
    Public Sub UtilitiesStartTheOtherProgramsAndHelpShows()
        Assert.True(Main.mnuMotionControlInterface.Enabled And Main.mnuEthernInterface.Enabled)
        Dim exe As String = Path.Combine(Top(), "003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe")
        Dim started As Process = Nothing
        Main.mnuCANopenInterface.PerformClick()
        Assert.True(WaitFor(Function()
                                started = Process.GetProcesses().FirstOrDefault(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(exe))
                                Return started IsNot Nothing
                            End Function))
        started.Kill()

        T.Answering("Close", AddressOf Main.mnuAbout.PerformClick)
        Assert.Equal({"About Pulse Direction Interface"}, T.Dialogs)

        Dim tips As ToolTip = Main.GetType().GetField("tooltip1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main)
        Main.mnuToolOff.PerformClick()
        Assert.False(tips.Active Or Main.mnuToolOn.Checked)
        Main.mnuToolOn.PerformClick()
        Assert.True(tips.Active And Main.mnuToolOn.Checked And Not Main.mnuToolOff.Checked)
        Main.mnuToolBalloonType.PerformClick()
        Assert.True(tips.IsBalloon)
        Main.mnuToolBalloonType.PerformClick()
    End Sub

    ''' <summary>Writes an Intel-HEX file whose data holds the firmware id and version, and returns its path.</summary>
    Private Function FirmwareFile(version As String, Optional badLine As Integer = 0) As String
        Dim image As Byte() = Text.Encoding.ASCII.GetBytes("boot" & Chr(0) & version & " pulse/direction firmware")
        Dim lines As New List(Of String)
        For a As Integer = 0 To image.Length - 1 Step 16
            lines.Add(HexRecord(a, 0, image.Skip(a).Take(16).ToArray()))
        Next
        lines.Add(HexRecord(0, 1, {}))
        If badLine > 0 Then lines(badLine - 1) = lines(badLine - 1).Substring(0, lines(badLine - 1).Length - 2) & "00"
        ' A folder of its own: Mono's dialog fails to draw a second time a folder as full as the shared temp folder.
        Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "PulseDirectionFirmware")).FullName, version & ".LMD")
        IO.File.WriteAllLines(file, lines)
        strUpgFileDir = Path.GetDirectoryName(file) ' the dialog opens in the file's folder, as a user's does after one upgrade
        Return file
    End Function

    Private Function HexRecord(address As Integer, type As Integer, data As Byte()) As String
        Dim rec As New List(Of Integer) From {data.Length, address >> 8, address And 255, type}
        rec.AddRange(data.Select(Function(d) CInt(d)))
        rec.Add(-rec.Sum() And 255)
        Return ":" & String.Concat(rec.Select(Function(r) r.ToString("X2")))
    End Function

    ' P12: the file's records go to the drive with the progress shown, and the new version is read back.
    <Fact>
    Public Sub UpgradesTheFirmwareAndReadsTheNewVersion()
        T.Answering("Update Firmware|Open|OK", AddressOf Main.mnuUpgrade.PerformClick, FirmwareFile("MDM1.020"))
        Assert.Equal({"Update Firmware", "Select Firmware File to Download", "Update Firmware"}, T.Dialogs)
        Assert.Equal(100, Main.ssbProgBar.Value)
        Assert.Equal("1.020", Main.txtFWVer.Text)
        Assert.Equal("MDM1.020", T.Drive("PR VR"))
    End Sub

    ' P12: a line that is not a record (its checksum is wrong) is reported, and nothing is sent.
    <Fact>
    Public Sub RejectsABadHexLineBeforeSendingAnything()
        Dim version As String = Main.txtFWVer.Text
        T.Answering("Update Firmware|Open|OK", AddressOf Main.mnuUpgrade.PerformClick, FirmwareFile("MDM1.030", 2))
        Assert.Equal({"Update Firmware", "Select Firmware File to Download", "Update Firmware"}, T.Dialogs)
        Assert.Equal(version, Main.txtFWVer.Text)
        Assert.Equal("MDM" & version, T.Drive("PR VR"))
    End Sub

    ' P13: the remap runs its exchange, sends the start values back, reports success, then reads everything back.
    <Fact>
    Public Sub RemapsTheEncoderAndReportsTheResult()
        T.Drive("RC=40")
        T.Answering("OK", AddressOf Main.mnuReMap.PerformClick)
        Assert.Equal({"Encoder Remap Utility", "Encoder Remap Utility", "Encoder Remap Utility"}, T.Dialogs)
        Assert.Equal("0", T.Drive("PR FT"))
        Assert.Equal("256", T.Drive("PR MS"))
        Assert.Equal(40D, Main.nupdnRC.Value)
    End Sub

    ' P13: an encoder that shows only some of its four states (the stand-in's ENCODER=9) fails the remap; nothing is read back.
    <Fact>
    Public Sub ReportsAFailedRemap()
        T.Drive("ENCODER=9") : T.Drive("RC=40")
        T.Answering("OK", AddressOf Main.mnuReMap.PerformClick)
        T.Drive("ENCODER=15")
        Assert.Equal("Failed to remap!" & vbNewLine & "Consult factory.", T.Texts.Last())
        Assert.NotEqual(40D, Main.nupdnRC.Value)
    End Sub
End Class
