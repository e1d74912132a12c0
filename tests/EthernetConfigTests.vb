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

    ''' <summary>Disconnects and waits for the closed socket's report, then connects again on 503 (Config tab).</summary>
    Private Sub Reconnect()
        Main.cmdConnect.PerformClick()
        Main.btnRstDrive.Enabled = True
        Assert.True(WaitFor(Function() Not Main.btnRstDrive.Enabled))
        Connect("503", modEthernet.TABCFG_IDX)
    End Sub

    ''' <summary>Sets the boxes to the space-separated values; Values reads them back the same way.</summary>
    Private Sub SetBoxes(boxes As TextBox(), values As String)
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Text = values.Split(" "c)(i)
        Next
    End Sub

    Private Function Values(boxes As TextBox()) As String
        Return String.Join(" ", boxes.Select(Function(b) b.Text))
    End Function

    ''' <summary>Runs a job while a timer clicks the first button of each modal box it opens; returns the boxes' captions.</summary>
    Private Function Answering(job As Action) As List(Of String)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f Is Main OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                                   Dim b As Button = f.Controls.OfType(Of Button).FirstOrDefault()
                                   captions.Add(f.Text)
                                   If b IsNot Nothing Then f.BeginInvoke(New Action(AddressOf b.PerformClick))
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
        Return captions
    End Function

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

    ' E7: a MAC address written (with the EtherNet/IP signature and its checksum) is read back after reconnecting.
    <Fact>
    Public Sub MacAddressWrittenIsReadBackAfterReconnecting()
        Dim mac() As TextBox = {Main.txtMACaddy5, Main.txtMACaddy4, Main.txtMACaddy3, Main.txtMACaddy2, Main.txtMACaddy1, Main.txtMACaddy0}
        Connect("503", modEthernet.TABCFG_IDX)
        SetBoxes(mac, "0 21 66 9 8 7")
        Main.cmdCalcCK.PerformClick()
        Assert.Equal("255 232", Main.txtSigCkSumH.Text & " " & Main.txtSigCkSumL.Text)
        Main.txtUnLockMAC.Text = "AB12C"
        Main.cmdWriteMAC.PerformClick()
        Assert.True(WaitFor(Function() Main.fraMAC.Text = "MAC Address: $OK"), Main.fraMAC.Text)
        Reconnect()
        SetBoxes(mac, "- - - - - -")
        Main.cmdReadMAC.PerformClick()
        Assert.True(WaitFor(Function() Values(mac) = "0 21 66 9 8 7"), Values(mac))
    End Sub

    ' E8: IP address, mask, gateway and alternate port written are read back after reconnecting;
    ' an IP field of 300 is refused (red frame) and nothing goes out.
    <Fact>
    Public Sub AddressesWrittenAreReadBackAndABadFieldIsRefused()
        Dim ip() As TextBox = {Main.txtIPaddy3, Main.txtIPaddy2, Main.txtIPaddy1, Main.txtIPaddy0}
        Dim mask() As TextBox = {Main.txtSubMsk3, Main.txtSubMsk2, Main.txtSubMsk1, Main.txtSubMsk0}
        Dim gw() As TextBox = {Main.txtGateWY3, Main.txtGateWY2, Main.txtGateWY1, Main.txtGateWY0}
        Connect("503", modEthernet.TABCFG_IDX)
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Main.fraIPaddy.ForeColor = Color.Black))
        Dim written As New List(Of Action) From {
            Sub() SetBoxes(ip, "10 1 2 3"), AddressOf Main.cmdIPaddywrite.PerformClick,
            Sub() SetBoxes(mask, "255 255 255 0"), AddressOf Main.cmdSubMSKwrite.PerformClick,
            Sub() SetBoxes(gw, "10 1 2 254"), AddressOf Main.cmdGatwayWrite.PerformClick,
            Sub() Main.txtSEMaltPort.Text = "5000", AddressOf Main.cmdAltSEMportWR.PerformClick}
        For i As Integer = 0 To written.Count - 1 Step 2
            written(i)()
            Main.fraIPaddy.Text = ""
            written(i + 1)()
            Assert.True(WaitFor(Function() Main.fraIPaddy.ForeColor = Color.Black), "write " & i \ 2)
        Next
        SetBoxes(ip, "300 1 2 3")
        Main.cmdIPaddywrite.PerformClick()
        Assert.Equal(Color.Red, Main.fraIPaddy.ForeColor)
        Reconnect()
        SetBoxes(ip, "- - - -") : SetBoxes(mask, "- - - -") : SetBoxes(gw, "- - - -")
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Values(gw) = "10 1 2 254"), Values(gw))
        Assert.Equal("10 1 2 3", Values(ip))
        Assert.Equal("255 255 255 0", Values(mask))
        Assert.Equal("5000", Main.txtSEMaltPort.Text)
        SetBoxes(ip, "127 0 0 1")
        Main.cmdIPaddywrite.PerformClick()
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK")))
    End Sub

    ' E9: choosing PROFINET as the application brings its device name (typed through the name
    ' filter) into the configuration read; Modbus/TCP is chosen again after.
    <Fact>
    Public Sub ProfinetApplicationAndDeviceNameAreReadBack()
        Connect("503", modEthernet.TABCFG_IDX)
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Main.fraApp.Enabled))
        Main.cboApp.SelectedIndex = 2
        Assert.Contains("Fieldbus application change", Answering(AddressOf Main.cmdSetApp.PerformClick))
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Main.txtPNIOdn.Visible And Main.fraIPaddy.ForeColor = Color.Black))
        Main.txtPNIOdn.Text = ""
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In "Axis 1.West"
            Dim args As New KeyPressEventArgs(key)
            onKeyPress.Invoke(Main.txtPNIOdn, New Object() {args})
            If Not args.Handled Then Main.txtPNIOdn.AppendText(args.KeyChar)
        Next
        Assert.Equal("axis1.west", Main.txtPNIOdn.Text)
        Main.cmdProfiDn.PerformClick()
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK")))
        Main.txtPNIOdn.Text = ""
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Main.txtPNIOdn.Text <> ""))
        Assert.Equal("axis1.west", Main.txtPNIOdn.Text.TrimEnd(ChrW(0)))
        Assert.Equal(2, Main.cboApp.SelectedIndex)
        Main.cboApp.SelectedIndex = 0
        Answering(AddressOf Main.cmdSetApp.PerformClick)
        Main.cmdIPaddyread.PerformClick()
        Assert.True(WaitFor(Function() Not Main.txtPNIOdn.Visible))
    End Sub

    ''' <summary>Clicks a MODBUS-tab button and waits for the reply of that function code.</summary>
    Private Sub ModbusClick(b As Button, fc As String)
        Main.txtRcvFnc.Text = ""
        b.PerformClick()
        Assert.True(WaitFor(Function() Main.txtRcvFnc.Text = fc), b.Name & ": " & Main.txtRcvFnc.Text)
    End Sub

    ' E14: an FC16 write of two registers is read back by FC3; FC5 sets a coil that FC1 reads;
    ' FC2 goes with the I/O transaction id; device identification shows the unit's objects.
    <Fact>
    Public Sub ModbusRegistersCoilsAndDeviceIdentification()
        Connect("502", modEthernet.TABMODBUS_IDX)
        Main.tabMDbus.SelectedTab = Main.tabMotion
        Main.txtACCL.Text = "100000"
        ModbusClick(Main.cmdWriteA, "0x10")
        Main.txtACCL.Text = ""
        ModbusClick(Main.cmdReadA, "0x3")
        Assert.Equal("100000", Main.txtACCL.Text)
        Main.txtMotTransID.Text = "x"
        Main.txtIOTransID.Text = "9"
        Main.tabMDbus.SelectedTab = Main.tabIO
        Main.radOut3.Checked = True
        Main.radCact.Checked = True
        ModbusClick(Main.cmdWriteCoil, "0x5")
        ModbusClick(Main.cmdDiscInputs, "0x2")
        Assert.StartsWith("TransID:0x09;", Main.txtRcvData.Text)
        Assert.Equal("0 dec.", Main.txtIN.Text)
        ' The coil read-back controls are hidden in the designer: FC1 from the Manual tab.
        Main.tabMain.SelectedIndex = modEthernet.TABMANUAL_IDX
        SetBoxes({Main.txtMBAP0, Main.txtMBAP1, Main.txtMBAP2, Main.txtMBAP3, Main.txtPDU_00, Main.txtPDU_01, Main.txtPDU_02, Main.txtPDU_03, Main.txtPDU_04}, "1 0 6 1 1 0 0 0 4")
        ModbusClick(Main.cmdSend1, "0x1")
        Assert.EndsWith("Data(01):0x1; Data(02):0x4", Main.txtRcvData.Text)
        Main.tabMain.SelectedIndex = modEthernet.TABMODBUS_IDX
        Main.tabMDbus.SelectedTab = Main.tabDVID
        Main.cmdFC_2B.PerformClick()
        Assert.Equal("Stand-in vendor", Main.lblOds_00.Text)
        Assert.Equal("Ethernet unit stand-in", Main.lblOds_04.Text)
        Assert.Equal("SN0421100", Main.lblOds_05.Text)
    End Sub
End Class
