Imports System.Net.Sockets
Imports Ethernet_Interface

''' <summary>The Ethernet unit stand-in on 127.0.0.1 (502, 503, UDP 503), with inputs 1 and 3 on, started once for the class.</summary>
Public Class EthernetUnitOnLoopback
    Implements IDisposable
    Public ReadOnly Unit As Process = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(Top(), "stubs/EthernetUnit/bin/Debug/net48/EthernetUnit.exe") & " 127.0.0.1 5") With {.UseShellExecute = False, .RedirectStandardOutput = True})

    Public Sub New()
        Unit.StandardOutput.ReadLine() ' it prints once it listens
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Unit.Kill()
    End Sub
End Class

''' <summary>002 through frmMain's default instance, shown as the program shows it; closed after each test.</summary>
Public Class EthernetInterfaceTests
    Implements IClassFixture(Of EthernetUnitOnLoopback), IDisposable

    Private ReadOnly Main As frmMain = Ethernet_Interface.My.MyProject.Forms.frmMain

    Public Sub New(unit As EthernetUnitOnLoopback)
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
    End Sub

    Private Sub SelectLoopbackAdapter()
        Main.cboNICs.SelectedIndex = Main.cboNICs.FindStringExact("127.0.0.1")
        Main.cmdSelectNIC.PerformClick()
    End Sub

    ''' <summary>Connects from the Config tab (where connecting lands), so no port warning shows.</summary>
    Private Sub Connect(port As String)
        Main.tabMain.SelectedIndex = modEthernet.TABCFG_IDX
        Main.cboIPAddy.Text = "127.0.0.1"
        Main.txtPortNo.Text = port
        Main.cmdConnect.PerformClick()
        Assert.Equal("Disconnect", Main.cmdConnect.Text)
    End Sub

    ''' <summary>
    ''' Clicks Disconnect and waits until the closed socket's pending receive has reported it
    ''' through the form (it clears btnRstDrive again), so that report never meets a closed form.
    ''' </summary>
    Private Sub Disconnect()
        Main.cmdConnect.PerformClick()
        Main.btnRstDrive.Enabled = True
        Assert.True(WaitFor(Function() Not Main.btnRstDrive.Enabled))
    End Sub

    ' E1: the menus are usable, the reply combos filled and the tabs where the code's indexes expect them.
    <Fact>
    Public Sub StartsWithMenusFilledCombosAndTabOrder()
        Assert.True(Main.MenuStrip1.Visible)
        Assert.True(Main.ControlBox)
        Assert.Equal("On", Main.cboEIP_tggl.Items(1))
        Assert.Equal(256, Main.cboTCP_TMO.Items.Count)
        Assert.Same(Main.tabHW, Main.tabMain.TabPages(modEthernet.TABHARDW_IDX))
        Assert.Same(Main.tabDevTest, Main.tabMain.TabPages(modEthernet.TABTEST_IDX))
        Assert.True(Main.cboNICs.Items.Count > 0)
    End Sub

    ' E2: choosing an adapter sets the local endpoint and its broadcast address (IP or not mask).
    <Fact>
    Public Sub ChoosingTheAdapterShowsEndpointAndBroadcastAddress()
        SelectLoopbackAdapter()
        Assert.StartsWith("Adapter (NIC): 127.0.0.1:0", Main.fraNIC.Text)
        Assert.Equal("127.255.255.255", Main.txtBroadcastAddy.Text)
    End Sub

    ' E3: the broadcast, once the menu enables it, finds the unit and adds its address to the list.
    <Fact>
    Public Sub BroadcastFindsTheUnit()
        SelectLoopbackAdapter()
        Main.tabMain.SelectedIndex = modEthernet.TABCFG_IDX
        Main.mnuEnableBroadcast.PerformClick()
        Assert.True(Main.cmdUDP_Brdcst.Enabled)
        Main.cmdUDP_Brdcst.PerformClick()
        Assert.True(WaitFor(Function() Main.cboIPAddy.FindStringExact("127.0.0.1") >= 0), Main.txtBroadcast.Text)
        Assert.Contains(":127.0.0.1:SN0421100", Main.txtBroadcast.Text)
    End Sub

    ' E4: connect to the typed address and port; the Config tab reads the version; disconnect.
    <Fact>
    Public Sub ConnectsReadsTheVersionAndDisconnects()
        Main.txtAppVer.Text = ""
        Connect("503")
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "2.4.0.4"))
        Assert.Contains("connected to: 127.0.0.1:503", Main.txtConnectBox.Text)
        Disconnect()
        Assert.Equal("Connect", Main.cmdConnect.Text)
        Assert.Equal("", Main.txtConnectBox.Text)
    End Sub

    ' E4: a connect that nothing answers, tried again, leaves no socket open behind each try.
    <Fact>
    Public Sub RefusedConnectsLeaveNoSocketOpen()
        SelectLoopbackAdapter()
        Main.tabMain.SelectedIndex = modEthernet.TABCFG_IDX
        Main.cboIPAddy.Text = "127.0.0.1"
        Main.txtPortNo.Text = "5029"    ' a port nothing answers on
        Dim files As Func(Of Integer) = Function() IO.Directory.GetFiles("/proc/self/fd").Length
        Dim before As Integer = files()
        Boxes(Sub()
                  For i As Integer = 1 To 3
                      Main.cmdConnect.PerformClick()
                  Next
              End Sub)
        Assert.Equal("Connect", Main.cmdConnect.Text)
        Assert.True(files() < before + 3, (files() - before).ToString)
    End Sub

    ' E6: the Read button asks again; crypto flag, serial, then the stack-error and SPI follow-ups.
    <Fact>
    Public Sub ReadsVersionCryptoSerialAndFollowUps()
        Connect("503")
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "2.4.0.4"))
        Main.txtAppVer.Text = ""
        Main.lblStackErr.Text = "x"
        Main.mnuEIPPNIOLegacyMode.Available = False
        Main.cmdReadAppVer.PerformClick()
        Assert.True(WaitFor(Function() Main.mnuEIPPNIOLegacyMode.Available))
        Assert.Equal("2.4.0.4", Main.txtAppVer.Text)
        Assert.Equal("S/N:SN0421100", Main.txtSNreq.Text)
        Assert.True(Main.mnuCryptoDisable.Enabled)
        Assert.Equal("", Main.lblStackErr.Text)
        Assert.False(Main.mnuEIPPNIOLegacyMode.Checked)
        Disconnect()
    End Sub

    Private Sub SendReadHoldingRegisters(quantity As String)
        Main.txtMBAP0.Text = "0x0007"
        Main.txtMBAP1.Text = "0x0000"
        Main.txtMBAP2.Text = "&H6"
        Main.txtMBAP3.Text = "0x01"
        Main.txtPDU_00.Text = "0x03"
        Main.txtPDU_01.Text = "0x00"
        Main.txtPDU_02.Text = "0x10"
        Main.txtPDU_03.Text = "0x00"
        Main.txtPDU_04.Text = quantity
        Main.txtRcvFnc.Text = ""
        Main.cmdSend1.PerformClick()
        Assert.True(WaitFor(Function() Main.txtRcvFnc.Text <> ""))
    End Sub

    ' E5: an MBAP + PDU read-holding-registers packet typed on the Manual tab, sent, the reply decoded.
    <Fact>
    Public Sub SendsTheManualModbusPacketAndDecodesTheReply()
        Connect("502")
        Main.tabMain.SelectedIndex = modEthernet.TABMANUAL_IDX
        SendReadHoldingRegisters("0x03")
        Assert.Equal("0x3", Main.txtRcvFnc.Text)
        Assert.StartsWith("TransID:0x07; Protocol:0x00; Length:0x09; Unit_ID:0x1; Function_Code:0x3; Data(01):0x6;", Main.txtRcvData.Text)
        Disconnect()
    End Sub

    ' A packet box refuses what is no number or does not fit its field: it turns red and the packet keeps the old value.
    <Fact>
    Public Sub APacketBoxRefusesAValueThatDoesNotFit()
        Connect("502")
        Main.tabMain.SelectedIndex = modEthernet.TABMANUAL_IDX
        Main.txtPDU_04.Text = "0x02"
        Main.txtMBAP0.Text = "zz"
        Assert.Equal(Color.Red, Main.txtMBAP0.ForeColor)
        SendReadHoldingRegisters("0x1FF")
        Assert.Equal(Color.Red, Main.txtPDU_04.ForeColor)
        Assert.Contains("Data(01):0x4;", Main.txtRcvData.Text)
        Disconnect()
    End Sub

    ''' <summary>The UDP sockets of the test's network namespace bound to the local port (from /proc/net/udp).</summary>
    Private Function UdpSocketsOn(port As Integer) As Integer
        Return IO.File.ReadAllLines("/proc/net/udp").Skip(1).Count(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1).EndsWith(":" & port.ToString("X4")))
    End Function

    ''' <summary>A ClientSocket that binds its sockets to the fixed local port, as the sends' "number agreed".</summary>
    Private Function SocketOnPort(port As Integer) As modEthernet.ClientSocket
        Dim cs As New modEthernet.ClientSocket With {.SynchronizingObject = Main}
        cs.Bind(New Net.IPEndPoint(Net.IPAddress.Loopback, port))
        Return cs
    End Function

    Private ReadOnly Nobody As New Net.IPEndPoint(Net.IPAddress.Loopback, 5029) ' a port nothing answers on
    Private ReadOnly Request As Byte() = Text.Encoding.ASCII.GetBytes("@VER" & vbCr)

    ' A second connectionless send closes the socket of the first, bound to the same local port.
    <Fact>
    Public Sub ConnectionlessSendsLeaveOneSocketOnTheLocalPort()
        Dim cs As modEthernet.ClientSocket = SocketOnPort(5021)
        cs.Connectionless_send(Nobody, Request)
        cs.Connectionless_send(Nobody, Request)
        Assert.Equal(1, UdpSocketsOn(5021))
    End Sub

    ' A multicast send closes the socket that a connectionless send or a broadcast left on the local port.
    <Fact>
    Public Sub MulticastLeavesOneSocketOnTheLocalPort()
        Dim cs As modEthernet.ClientSocket = SocketOnPort(5022)
        cs.Connectionless_send(Nobody, Request)
        cs.Connectionless_Multicast(Nobody, Request)
        Assert.Equal(1, UdpSocketsOn(5022))
        cs.Broadcast(New Net.IPEndPoint(Net.IPAddress.Parse("127.255.255.255"), Nobody.Port))
        cs.Connectionless_Multicast(Nobody, Request)
        Assert.Equal(1, UdpSocketsOn(5022))
    End Sub

    ' A second broadcast, the first unanswered, closes the first one's socket on the local port.
    <Fact>
    Public Sub UnansweredBroadcastsLeaveOneSocketOnTheLocalPort()
        Dim cs As modEthernet.ClientSocket = SocketOnPort(5023)
        cs.Broadcast(New Net.IPEndPoint(Net.IPAddress.Parse("127.255.255.255"), Nobody.Port))
        cs.Broadcast(New Net.IPEndPoint(Net.IPAddress.Parse("127.255.255.255"), Nobody.Port))
        Assert.Equal(1, UdpSocketsOn(5023))
    End Sub
End Class
