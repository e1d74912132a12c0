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

    ''' <summary>Runs a job while a timer clicks the named button (else the first) of each modal box it opens; returns the boxes' captions.</summary>
    Private Function Answering(job As Action, Optional button As String = "") As List(Of String)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f Is Main OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                                   Dim all As New List(Of Button)
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                         If TypeOf c Is Button Then all.Add(c)
                                                                         For Each k As Control In c.Controls : walk(k) : Next
                                                                     End Sub
                                   walk(f)
                                   Dim b As Button = If(all.FirstOrDefault(Function(x) x.Text.Replace("&", "") = button), all.FirstOrDefault())
                                   Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   captions.Add(f.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(f))))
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

    ' E13: a key with no one-byte code (the euro sign) typed in the Port tab's line is left out,
    ' and the rest of the line is still sent and answered.
    <Fact>
    Public Sub PortTabTerminalLeavesOutAKeyBeyondOneByte()
        Connect("503", modEthernet.TABSEM_IDX)
        TypeLine("Z=" & ChrW(&H20AC) & "3")
        TypeLine("PR Z")
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.EndsWith(vbLf & "3" & vbLf & ">")), Main.rtxtComWin.Text)
    End Sub

    ' E13: a Backspace typed in the Port tab's line drops the character before it, so a corrected
    ' command is answered.
    <Fact>
    Public Sub PortTabTerminalTakesACorrectedCommand()
        Connect("503", modEthernet.TABSEM_IDX)
        TypeLine("Y=7")
        TypeLine("PR YX" & vbBack)
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.EndsWith(vbLf & "7" & vbLf & ">")), Main.rtxtComWin.Text)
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
        Assert.Contains("Fieldbus application change: Reset or cycle power on drive to activate application change.", Answering(AddressOf Main.cmdSetApp.PerformClick))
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
    ' FC2 goes with the I/O transaction id and reads the unit's inputs; device identification
    ' shows the unit's objects.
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
        Assert.Equal("5 dec.", Main.txtIN.Text) ' the inputs the unit started with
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

    ' E10: an assembly object set is read back; so are the I/O test flags, the TCP timeout and
    ' the toggle-bits mode.
    <Fact>
    Public Sub EipAssemblyIoTestTimeoutAndToggleAreReadBack()
        Connect("503", modEthernet.TABEIP_IDX)
        Main.cmdGetAsyObj.PerformClick()
        Assert.True(WaitFor(Function() Main.cmdSetAsyObj.Enabled))
        Main.cboAOins112_0.SelectedIndex = Main.cboAOins112_0.FindStringExact("TS")
        Main.cmdSetAsyObj.PerformClick()
        Assert.True(WaitFor(Function() Main.fraAssyObj.Text.EndsWith("OK")), Main.fraAssyObj.Text)
        Main.cboAOins112_0.SelectedIndex = 0
        Main.cmdGetAsyObj.PerformClick()
        Assert.True(WaitFor(Function() Main.cboAOins112_0.Text = "TS"), Main.cboAOins112_0.Text)
        Main.cboIOtest.SelectedIndex = 1
        Main.cboNoImpWR.SelectedIndex = 1
        Main.cmdSetIOtest.PerformClick()
        Assert.True(WaitFor(Function() Main.fraIOtest.ForeColor = Color.Black))
        Main.cboTCP_TMO.SelectedIndex = 30
        Main.cmdTCP_TMO_set.PerformClick()
        Assert.True(WaitFor(Function() Main.fraTCP_INAC_TMO.ForeColor = Color.Black))
        Main.cboIOtest.SelectedIndex = 0 : Main.cboNoImpWR.SelectedIndex = 0 : Main.cboTCP_TMO.SelectedIndex = 0
        Main.cmdTCP_TMO_get.PerformClick()
        Assert.True(WaitFor(Function() Main.fraTCP_INAC_TMO.ForeColor = Color.Black))
        Assert.Equal(30, Main.cboTCP_TMO.SelectedIndex)
        Assert.Equal(1, Main.cboIOtest.SelectedIndex)
        Assert.Equal(1, Main.cboNoImpWR.SelectedIndex)
        For Each mode As Integer In {1, 0}
            Main.cboEIP_tggl.SelectedIndex = mode
            Main.cmdEIPtgglSET.PerformClick()
            Main.cboEIP_tggl.SelectedIndex = 1 - mode
            Main.cmdEIPtgglGET.PerformClick()
            Assert.True(WaitFor(Function() Main.cboEIP_tggl.SelectedIndex = mode And Main.fraEIPtggl.ForeColor = Color.Black))
        Next
    End Sub

    ' E11: File > Save EIP User Defined Data Types writes the two L5X files with the parameters
    ' the assembly holds, in the folder the dialogs open in.
    <Fact>
    Public Sub SavesTheUdtFilesWithTheAssemblyRead()
        Connect("503", modEthernet.TABEIP_IDX)
        Main.cmdGetAsyObj.PerformClick()
        Assert.True(WaitFor(Function() Main.cmdSetAsyObj.Enabled))
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "i12-l5x-" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(folder)
        Dim here As String = CurDir()
        ChDir(folder)
        Try
            Answering(AddressOf Main.SaveUsrDataTypMenuItem.PerformClick, "Save")
        Finally
            ChDir(here)
        End Try
        Dim o2t As String = IO.File.ReadAllText(IO.Path.Combine(folder, "CyriRio_Outputs_O2T.L5X"))
        Assert.Contains("<Member Name=""" & Main.cboAOins112_0.Text.Trim() & """", o2t)
        Assert.Contains("<Member Name=""" & Main.cboAOins100_5.Text.Trim() & """", IO.File.ReadAllText(IO.Path.Combine(folder, "CyriRio_Inputs_T2O.L5X")))
        IO.Directory.Delete(folder, True)
    End Sub

    ' E12: a PROFINET I/O map set (a code chosen from the register's mnemonic list) is read back;
    ' so are the connection test and the reduced slot size; the address offset moves the tooltips.
    <Fact>
    Public Sub ProfinetMapTestAndSlotSizeAreReadBack()
        Connect("503", modEthernet.TABPNIO_IDX)
        Main.cmdPNIOget.PerformClick()
        Assert.True(WaitFor(Function() Main.lblO1.Text <> "" And Main.fraPNIOdata.ForeColor = Color.Black))
        Main.cboPNoutReg.SelectedIndex = 1
        Main.cboPNmnem.SelectedIndex = Main.cboPNmnem.FindStringExact("VI")
        Main.cmdAddMnem.PerformClick()
        Assert.Equal("VI", Main.lblO1.Text)
        Main.cmdPNIOset.PerformClick()
        Assert.True(WaitFor(Function() Main.fraPNIOdata.Text.EndsWith("ok")), Main.fraPNIOdata.Text)
        Main.cmdPNIOdef.PerformClick()
        Assert.Equal(" A", Main.lblO1.Text)
        Main.cmdPNIOget.PerformClick()
        Assert.True(WaitFor(Function() Main.lblO1.Text = "VI"), Main.lblO1.Text)
        Main.cboPNIOtest.SelectedIndex = 1
        Main.cmdSetPNIOtest.PerformClick()
        Assert.True(WaitFor(Function() Main.fraPNIOtest.ForeColor = Color.Black))
        Main.cboPNIOtest.SelectedIndex = 0
        Main.cmdGetPNIOtest.PerformClick()
        Assert.True(WaitFor(Function() Main.cboPNIOtest.SelectedIndex = 1))
        Main.Profinet32bitIOCustomCheckToolStripMenuItem.PerformClick()
        Main.cboRISS.SelectedIndex = 1
        Main.cmdRISSset.PerformClick()
        Assert.True(WaitFor(Function() Not Main.lblO12.Enabled))
        Main.cboRISS.SelectedIndex = 0
        Main.cmdRISSset.PerformClick()
        Assert.True(WaitFor(Function() Main.lblO12.Enabled))
        Main.txtPNaddyOffset.Text = "100"
        Dim tips = CType(GetType(frmMain).GetField("ToolTip1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main), ToolTip)
        Assert.Equal("QD104", tips.GetToolTip(Main.lblO2))
    End Sub

    ' E15: an input and an output set are read back by Get; a function another input already has
    ' is refused with the unit's error 6 and its description.
    <Fact>
    Public Sub HardwareIoSettingsAreReadBackAndATakenFunctionIsRefused()
        Connect("503", modEthernet.TABHARDW_IDX)
        Dim boxes As New List(Of String)
        For Each setting As Integer() In {New Integer() {0, 1, 1, -1}, New Integer() {-1, 1, 2, 0}, New Integer() {1, 1, 0, -1}}
            If setting(3) < 0 Then
                Main.cboHWinpNo.SelectedIndex = setting(0) : Main.cboHWinpFunc.SelectedIndex = setting(1) : Main.cboInpActv.SelectedIndex = setting(2)
            Else
                Main.cboHWoutpNo.SelectedIndex = setting(1) : Main.cboHWoutFunc.SelectedIndex = setting(2) : Main.cboHWoutActv.SelectedIndex = setting(3)
            End If
            Main.rtxtStat.Text = ""
            boxes.AddRange(Answering(Sub()
                                         If setting(3) < 0 Then Main.cmdHWinpSet.PerformClick() Else Main.cmdHWoutSet.PerformClick()
                                         WaitFor(Function() Main.rtxtStat.Text.StartsWith("Er:"))
                                     End Sub))
        Next
        Assert.Equal({"I/O set: Success", "I/O set: Success", "I/O set error: I/O Error6" & vbCrLf & vbCrLf & "Error description: An IO already set to this 'Type'"}, boxes)
        Main.cmdHWget.PerformClick()
        Assert.True(WaitFor(Function() Main.rtxtStat.Text.Contains("IS = 4")), Main.rtxtStat.Text)
        Assert.Contains("OS = 2,18,0" & vbLf, Main.rtxtStat.Text)
        Assert.Contains("IS = 1,1,1" & vbLf & "IS = 2,0,0" & vbLf, Main.rtxtStat.Text)
    End Sub

    ' E16: with the drive answering only (EM=2), the remap reads the drive's settings, turns the
    ' encoder fault tolerance off, finds the encoder counts in PR R1, reports success and writes
    ' the settings it read back (EE, and MS, which it turns to 256 for the motion).
    <Fact>
    Public Sub EncoderRemapReportsTheResultOfTheDrivesAnswers()
        Connect("503", modEthernet.TABSEM_IDX)
        TypeLine("EM=2")
        TypeLine("EE=4")
        TypeLine("MS=64")
        Dim boxes As List(Of String) = Answering(AddressOf Main.mnuLMDremap.PerformClick, "OK")
        Assert.Equal("Encoder Remap Utility: Successfully remapped!", boxes.Last())
        Main.cmdClearText.PerformClick()
        TypeLine("PR EE")
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text = "4" & vbLf), Main.rtxtComWin.Text)
        Main.cmdClearText.PerformClick()
        TypeLine("PR MS")
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text = "64" & vbLf), Main.rtxtComWin.Text)
        TypeLine("MS=256")
        TypeLine("EM=0")
    End Sub

    ' E16: an encoder that shows only some of its four states (the controller's ENCODER=9) fails the remap.
    <Fact>
    Public Sub EncoderRemapReportsAFailingEncoder()
        Connect("503", modEthernet.TABSEM_IDX)
        TypeLine("EM=2")
        TypeLine("ENCODER=9")
        Dim boxes As List(Of String) = Answering(AddressOf Main.mnuLMDremap.PerformClick, "OK")
        TypeLine("ENCODER=15")
        TypeLine("EM=0")
        Assert.Equal("Encoder Remap Utility: Failed to remap!" & vbNewLine & "Consult factory.", boxes.Last())
    End Sub
End Class
