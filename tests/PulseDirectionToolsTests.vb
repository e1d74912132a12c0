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
End Class
