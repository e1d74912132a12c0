Imports Ethernet_Interface

''' <summary>002's Config, E.I.P., PROFINET, Port, MODBUS and hardware tabs through frmMain's default instance, against the Ethernet unit stand-in.</summary>
Public Class EthernetConfigTests
    Implements IClassFixture(Of EthernetUnitOnLoopback), IDisposable

    Private ReadOnly Main As frmMain = Ethernet_Interface.My.MyProject.Forms.frmMain

    Public Sub New(unit As EthernetUnitOnLoopback)
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Disconnects, waiting for the closed socket's report (it clears btnRstDrive), then closes the form.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Main.cmdConnect.Text = "Disconnect" Then
            Main.cmdConnect.PerformClick()
            Main.btnRstDrive.Enabled = True
            WaitFor(Function() Not Main.btnRstDrive.Enabled)
        End If
        Main.Close()
    End Sub

    ''' <summary>Connects from the Config tab, waits for the version read, then goes to the tab.</summary>
    Private Sub Connect(port As String, tab As Integer)
        Main.tabMain.SelectedIndex = modEthernet.TABCFG_IDX
        Main.cboIPAddy.Text = "127.0.0.1"
        Main.txtPortNo.Text = port
        Main.txtAppVer.Text = ""
        Main.cmdConnect.PerformClick()
        Assert.Equal("Disconnect", Main.cmdConnect.Text)
        If port = "503" Then Assert.True(WaitFor(Function() Main.txtAppVer.Text <> ""))
        Main.tabMain.SelectedIndex = tab
    End Sub

    ''' <summary>Types a line and Enter into the Port tab's box: each key's KeyPress, then what Mono's box then holds (LF for Enter).</summary>
    Private Sub TypeLine(line As String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In line & vbCr
            onKeyPress.Invoke(Main.txtLineCmd, New Object() {New KeyPressEventArgs(key)})
            Main.txtLineCmd.AppendText(If(key = vbCr, vbLf, CStr(key)))
        Next
    End Sub

    ' E13: keys typed in the Port tab's line box go out one by one; the controller behind the unit
    ' echoes them and answers each line at Enter; the box starts over after Enter.
    <Fact>
    Public Sub PortTabTerminalStoresAndPrintsAValue()
        Connect("503", modEthernet.TABSEM_IDX)
        Main.cmdClearText.PerformClick()
        TypeLine("X=5")
        Assert.Equal("", Main.txtLineCmd.Text)
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.EndsWith(">")))
        TypeLine("PR X")
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text = "X=5" & vbLf & ">PR X" & vbLf & "5" & vbLf & ">"), Main.rtxtComWin.Text)
    End Sub

    ' E13: the gateway baud sync (View > Gateway Sync) shows the baud the unit reports.
    <Fact>
    Public Sub GatewaySyncShowsTheBaud()
        Connect("503", modEthernet.TABCFG_IDX)
        Main.mnuGatewatSyncVisb.PerformClick()
        Main.cmdBDsync.PerformClick()
        Assert.True(WaitFor(Function() Main.fraCC700.Text.EndsWith(" 9600")), Main.fraCC700.Text)
    End Sub
End Class
