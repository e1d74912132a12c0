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
        T.Drive("PY=1") : T.Drive("*CK=1")
        T.Press(Main.cmdFindCom)
        Assert.Contains("CK Mode: True" & vbCrLf & "Party Mode: True", Main.txtDefaults.Text)
        Assert.Equal("1.014", Main.txtFWVer.Text)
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
End Class
