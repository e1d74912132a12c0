Imports System.IO
Imports Ethernet_Interface

''' <summary>002's menus and tool windows (E17-E23) through frmMain's default instance, against the Ethernet unit stand-in.</summary>
Public Class EthernetToolsTests
    Implements IClassFixture(Of EthernetUnitOnLoopback), IDisposable

    Private ReadOnly Main As frmMain = Ethernet_Interface.My.MyProject.Forms.frmMain
    ''' <summary>The captions of the dialogs that Answering closed.</summary>
    Private ReadOnly Dialogs As New List(Of String)
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "EthernetTools" & Process.GetCurrentProcess().Id)

    Public Sub New(unit As EthernetUnitOnLoopback)
        Directory.CreateDirectory(Folder)
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ethernet_Interface.My.MyProject.Forms.frmTFTP.Close() ' its server's receive thread ends with it
        Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Runs a job while a timer answers its modal dialogs: it types the text where one is asked
    ''' (text in a file name box, typed in an input box) and clicks the first of the named buttons
    ''' it finds.
    ''' </summary>
    Private Sub Answering(buttons As String(), job As Action, Optional text As String = Nothing, Optional typed As String = Nothing)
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
                                   Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList)
                                   If box IsNot Nothing And text IsNot Nothing Then box.Text = text
                                   Dim line = all.OfType(Of TextBox)().FirstOrDefault()
                                   If box Is Nothing And line IsNot Nothing And typed IsNot Nothing Then line.Text = typed
                                   Dim b = buttons.Select(Function(n) all.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = n)).FirstOrDefault(Function(x) x IsNot Nothing)
                                   Dialogs.Add(f.Text & If(b Is Nothing, " (unanswered)", ""))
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

    ''' <summary>Connects to port 503 from the Config tab, where connecting lands.</summary>
    Private Sub Connect()
        Main.txtPortNo.Text = "503"
        Main.tabMain.SelectedIndex = modEthernet.TABCFG_IDX
        Main.cboIPAddy.Text = "127.0.0.1"
        Main.cmdConnect.PerformClick()
        Assert.Equal("Disconnect", Main.cmdConnect.Text)
        Assert.True(WaitFor(Function() Main.txtAppVer.Text <> ""))
    End Sub

    ''' <summary>Connects, or reads the version again, and waits for the replies that follow the version reply,
    ''' which are read on the Config tab; the SPI mode's, the last, shows the legacy mode menu.</summary>
    Private Sub ReadVersion(read As Action)
        Main.mnuEIPPNIOLegacyMode.Available = False
        read()
        Assert.True(WaitFor(Function() Main.mnuEIPPNIOLegacyMode.Available))
    End Sub

    ''' <summary>Disconnects and waits for the closed socket's report (it clears btnRstDrive).</summary>
    Private Sub Disconnect()
        Main.cmdConnect.PerformClick()
        Main.btnRstDrive.Enabled = True
        Assert.True(WaitFor(Function() Not Main.btnRstDrive.Enabled, 15)) ' behind any echoes still being shown
    End Sub

    ''' <summary>The id of a running process whose command line names the file, or 0.</summary>
    Private Function Running(exe As String) As Integer
        For Each d As String In Directory.GetDirectories("/proc")
            Try
                If File.ReadAllText(Path.Combine(d, "cmdline")).Contains(exe) Then Return CInt(Path.GetFileName(d))
            Catch
            End Try
        Next
        Return 0
    End Function

    ' E21: the user settings saved and opened give back the addresses, port, broadcast and font unit.
    <Fact>
    Public Sub SavedSettingsOpenToTheSameFormState()
        Dim file As String = Path.Combine(Folder, "unit.ini")
        Main.cboIPAddy.Items.Clear()
        Main.cboIPAddy.Items.Add("127.0.0.1")
        Main.cboIPAddy.Text = "127.0.0.1"
        Main.txtPortNo.Text = "502"
        If Not Main.mnuEnableBroadcast.Checked Then Main.mnuEnableBroadcast.PerformClick()
        Main.mnuFontUPixel.PerformClick()
        Assert.Equal(GraphicsUnit.Pixel, Main.txtPortNo.Font.Unit)
        Answering({"Save", "OK"}, AddressOf Main.mnuSettingsSave.PerformClick, file) ' OK creates the file
        Assert.Contains("Port=502", IO.File.ReadAllText(file))

        Main.cboIPAddy.Items.Clear()
        Main.cboIPAddy.Text = ""
        Main.txtPortNo.Text = "503"
        Main.mnuEnableBroadcast.PerformClick()
        Main.mnuFont_UPoint.PerformClick()
        Assert.Equal(GraphicsUnit.Point, Main.txtPortNo.Font.Unit)
        Answering({"Open"}, AddressOf Main.mnuSettingsOpen.PerformClick, file)
        Assert.Equal({"127.0.0.1"}, Main.cboIPAddy.Items.Cast(Of String))
        Assert.Equal("127.0.0.1", Main.cboIPAddy.Text)
        Assert.Equal("502", Main.txtPortNo.Text)
        Assert.True(Main.mnuEnableBroadcast.Checked And Main.cmdUDP_Brdcst.Enabled)
        Assert.True(Main.mnuFontUPixel.Checked And Not Main.mnuFont_UPoint.Checked)
        Assert.Equal(GraphicsUnit.Pixel, Main.txtPortNo.Font.Unit)
        Assert.DoesNotContain(Dialogs, Function(d) d.EndsWith("(unanswered)"))
    End Sub

    ' E21: the legacy-mode menu sets the unit's EIP_PNIO mode; the unit's reply checks it.
    <Fact>
    Public Sub LegacyModeMenuSetsTheUnitsMode()
        Connect()
        Assert.True(WaitFor(Function() Main.mnuEIPPNIOLegacyMode.Available))
        Dim blnWas As Boolean = Main.mnuEIPPNIOLegacyMode.Checked
        Main.mnuEIPPNIOLegacyMode.PerformClick()
        Assert.True(WaitFor(Function() Main.mnuEIPPNIOLegacyMode.Checked <> blnWas))
        Main.mnuEIPPNIOLegacyMode.PerformClick()
        Assert.True(WaitFor(Function() Main.mnuEIPPNIOLegacyMode.Checked = blnWas))
        Disconnect()
    End Sub

    ''' <summary>Waits for the unit's password request to show the log-in window, then types the password (and its confirmation) and sends.</summary>
    Private Sub LogIn(password As String, Optional confirm As String = Nothing)
        Assert.True(WaitFor(Function() Ethernet_Interface.My.MyProject.Forms.frmCrypto.Visible, 10))
        Dim frmCrypto As frmCrypto = Ethernet_Interface.My.MyProject.Forms.frmCrypto
        frmCrypto.txtAuthPW.Text = password
        If confirm Is Nothing Then
            frmCrypto.cmdSendAES.PerformClick()
        Else
            frmCrypto.txtConfPW.Text = confirm
            frmCrypto.cmdSETpw.PerformClick()
        End If
    End Sub

    ''' <summary>Connects again once the closed socket's pending receive has reported.</summary>
    Private Sub Reconnect()
        Assert.True(WaitFor(Function() Main.cmdConnect.Text = "Connect"))
        WaitFor(Function() False, 1)
        Connect()
    End Sub

    ' E20: cyber security switched on; out of the box a password is set; a wrong one is refused;
    ' a factory reset with another serial number is refused, with the unit's it clears the
    ' password; the password set then logs in and switches the cyber security off.
    <Fact>
    Public Sub CyberSecuritySetsLogsInResetsAndDisables()
        Dim Forms = Ethernet_Interface.My.MyProject.Forms
        Connect()
        Assert.True(WaitFor(Function() Main.mnuCryptoDisable.Enabled))
        Answering({"Yes"}, AddressOf Main.mnuCryptoDisable.PerformClick) ' switched off until now
        Reconnect()
        LogIn("gate42", "gate42") ' out of the box; the unit resets once it holds the password
        Reconnect()
        Answering({"OK"}, Sub()
                             LogIn("gate43")
                             Assert.True(WaitFor(Function() Dialogs.Count > 1))
                         End Sub)
        Assert.Equal(0, g_CryptoAuthIsGood)
        For Each serial As String In {"S/N:SN0000000", "S/N:SN0421100"}
            Assert.True(WaitFor(Function() Forms.frmCrypto.Visible, 10))
            Main.txtSNreq.Text = serial
            Forms.frmMsg.chkAgree.Checked = True
            Answering({"Return", "OK"}, AddressOf Forms.frmCrypto.mnuFactoryReset.PerformClick)
            WaitFor(Function() False, 1)
            If Main.cmdConnect.Text = "Connect" Then Connect() ' the program disconnected rather than connected again
        Next
        Assert.Equal({"Caution", "EthernetInterface", "Message", "EthernetInterface", "Message"}, Dialogs)
        LogIn("gate44", "gate44") ' out of the box again
        Reconnect()
        LogIn("gate44")
        Assert.True(WaitFor(Function() g_CryptoAuthIsGood = 1))
        Assert.False(Main.mnuCryptoDisable.Checked)

        Forms.frmMsg.chkAgree.Checked = True
        Answering({"Return"}, AddressOf Main.mnuCryptoDisable.PerformClick)
        Reconnect()
        Assert.False(WaitFor(Function() Forms.frmCrypto.Visible, 2)) ' no longer asked
        Disconnect()
    End Sub

    ' E19: packet watch counts what a connect sends and receives and dumps the received packets.
    <Fact>
    Public Sub PacketWatchCountsAndDumpsAConnect()
        Main.PacketWatchToolStripMenuItem.PerformClick()
        Dim frmTraffic As frmTraffic = Ethernet_Interface.My.MyProject.Forms.frmTraffic
        Assert.True(frmTraffic.Visible)
        Dim lngRx As Long = CLng(frmTraffic.lblRxCnt.Text), lngTx As Long = CLng(frmTraffic.lblTxCnt.Text)
        Main.txtAppVer.Text = ""
        Connect()
        Assert.True(CLng(frmTraffic.lblRxCnt.Text) > lngRx)
        Assert.True(CLng(frmTraffic.lblTxCnt.Text) > lngTx)
        Assert.Contains(")- 40:56:45:52:", frmTraffic.txtRx.Text) ' the @VER reply
        Disconnect()
        frmTraffic.Close()
    End Sub

    ' E22: File > Download user pgm. (factory item), from the Config tab where Connect lands, sends
    ' the chosen program to the unit's MCode port with no error box; L then lists just its lines.
    <Fact>
    Public Sub DownloadsAUserProgram()
        Dim file As String = Path.Combine(Folder, "move.mxt")
        IO.File.WriteAllLines(file, {"PG 100", "MOVR 2000", "E", "PG"})
        Connect()
        Main.rtxtComWin.Text = ""
        Main.DownloadUserPgmToolStripMenuItem.Visible = True ' as -f shows it
        Answering({"Open"}, AddressOf Main.DownloadUserPgmToolStripMenuItem.PerformClick, file)
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.Contains("MOVR 2000")), Main.rtxtComWin.Text)
        Assert.Equal({"Select Application to Download"}, Dialogs)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In "L" & vbCr : onKeyPress.Invoke(Main.txtLineCmd, {New KeyPressEventArgs(key)}) : Next
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.EndsWith("L" & vbLf & ">" & vbLf & "100 MOVR 2000" & vbLf & "101 E" & vbLf & ">")), Main.rtxtComWin.Text)
        Disconnect()
    End Sub

    ' E23: each Utilities item starts the program built beside this one; Help > About shows.
    <Fact>
    Public Sub UtilitiesStartTheOtherProgramsAndAboutShows()
        For Each item In {Tuple.Create(Main.mnuCANopenInterfaceMenuItem, "003_prgCyriRioCANopenUtility"),
                          Tuple.Create(Main.mnuMotionControlInterfaceMenuItem, "004_MOTIONTerminal"),
                          Tuple.Create(Main.mnuPulseAndDirectionInterfaceMenuItem, "005_prjPulseDirection")}
            Dim strDir As String = Path.Combine(Top(), item.Item2)
            Assert.True(item.Item1.Enabled, item.Item2)
            item.Item1.PerformClick()
            Assert.True(WaitFor(Function() Running(strDir) <> 0), item.Item2)
            Process.GetProcessById(Running(strDir)).Kill()
        Next
        Answering({"Close"}, AddressOf Main.AboutToolStripMenuItem.PerformClick)
        Assert.Equal({"About Ethernet Interface"}, Dialogs)
    End Sub
    ''' <summary>An S-record line of the type from its address and data hex, with count and checksum.</summary>
    Private Function SRecord(type As String, hex As String) As String
        Dim sum As Integer = hex.Length \ 2 + 1
        For i As Integer = 0 To hex.Length - 2 Step 2
            sum += Convert.ToByte(hex.Substring(i, 2), 16)
        Next
        Return "S" & type & (hex.Length \ 2 + 1).ToString("X2") & hex & (Not sum And 255).ToString("X2")
    End Function

    ''' <summary>A firmware file for the unit's hardware (S0 header as the program checks it) whose image, in three records, holds "@VER" across them.</summary>
    Private Function Firmware(name As String, version As String) As String
        Dim file As String = Path.Combine(Folder, name)
        Dim data As String = String.Concat(Text.Encoding.ASCII.GetBytes("@VER" & version & " image").Select(Function(b) b.ToString("X2")))
        IO.File.WriteAllText(file, SRecord("0", "0000" & "4B36342E73726563") & vbCrLf & SRecord("1", "1000" & data.Substring(0, 2)) & vbCrLf & SRecord("1", "1001" & data.Substring(2, 4)) & vbCrLf & SRecord("1", "1003" & data.Substring(6)) & vbCrLf & SRecord("9", "0000") & vbCrLf)
        Return file
    End Function

    ' E17/E18: an upgrade file goes into the unit over the connection (K64 version), then, from
    ' the version that image holds, through the TFTP server the unit reads it from after a reset.
    <Fact>
    Public Sub UpgradesInBandThenByTftp()
        Connect()
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "2.4.0.4"))
        Answering({"OK", "Open"}, AddressOf Main.mnuUpgrade.PerformClick, Firmware("fw.srec", "1.5.0.0"), "3653900")
        Dim frmTFTP As frmTFTP = Ethernet_Interface.My.MyProject.Forms.frmTFTP
        Assert.StartsWith("Transfer complete.", frmTFTP.txtMessage.Text)
        Assert.Equal("Connect", Main.cmdConnect.Text)
        frmTFTP.Close()

        Main.txtAppVer.Text = ""
        Connect()
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "1.5.0.0"))
        Main.txtTFaddy3.Text = "192" : Main.txtTFaddy2.Text = "168" : Main.txtTFaddy1.Text = "33" : Main.txtTFaddy0.Text = "10"
        Main.cmdTFaddywrite.PerformClick()
        Assert.True(WaitFor(Function() Main.fraTftpd.Text.EndsWith("`OK"))) ' the unit reads one command at a time
        Main.txtTfFileName.Text = "unit.elf.S19"
        Main.cmdTfFileNMwrite.PerformClick()
        Assert.True(WaitFor(Function() Main.fraTftpdFile.Text.EndsWith("~OK")))
        Dim file As String = Firmware("unit.elf.S19", "2.4.0.4")
        Dialogs.Clear()
        Answering({"Yes", "OK", "Open"}, AddressOf Main.mnuUpgrade.PerformClick, file, "2956102")
        frmTFTP = Ethernet_Interface.My.MyProject.Forms.frmTFTP
        Assert.True(WaitFor(Function() frmTFTP.txtMessage.Text.StartsWith("Transfer complete"), 10), frmTFTP.txtMessage.Text)
        Assert.Equal(100, frmTFTP.sspbFlood.Value)
        Assert.Equal({"IP Mismatch!", "Verify correct file name", "CAUTION: Entering upgrade mode is not reversible!", "Firmware file", "Open", "Reset Drive"}, Dialogs)
        frmTFTP.Close()

        Main.txtAppVer.Text = ""
        Connect()
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "2.4.0.4"))
        Disconnect()
    End Sub

    ''' <summary>
    ''' Sends a TFTP request (opcode, file name, "octet") from the unit's stand-in socket to the TFTP
    ''' server's port 69 and returns the opcode of the server's answer, or -1 when none comes.
    ''' </summary>
    Private Function TftpRequest(unit As Net.Sockets.UdpClient, opcode As Byte, name As String) As Integer
        Dim packet As Byte() = New Byte() {0, opcode}.Concat(Text.Encoding.ASCII.GetBytes(name & Chr(0) & "octet" & Chr(0))).ToArray()
        unit.Send(packet, packet.Length, New Net.IPEndPoint(Net.IPAddress.Loopback, modEthernet.TFTP_PORT))
        If Not WaitFor(Function() unit.Available > 0, 3) Then Return -1
        Dim from As Net.IPEndPoint = Nothing
        Dim reply As Byte() = unit.Receive(from)
        Return reply(0) * 256 + reply(1)
    End Function

    ' E18: the TFTP server answers a read request for a file it does not hold with an error, takes
    ' a write request (which it does not serve) without answering, and then answers the next read
    ' request again.
    <Fact>
    Public Sub TftpServerAnswersARequestAfterOneItDoesNotServe()
        Main.mnuTFTPserver.PerformClick()
        Using unit As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
            Assert.Equal(modEthernet.TFTP_ERR, TftpRequest(unit, modEthernet.TFTP_RRQ, "none.S19"))
            WaitFor(Function() False, 0.5) ' the server listens on port 69 again
            Assert.Equal(-1, TftpRequest(unit, modEthernet.TFTP_WRQ, "none.S19"))
            Assert.Equal(modEthernet.TFTP_ERR, TftpRequest(unit, modEthernet.TFTP_RRQ, "none.S19"))
        End Using
    End Sub

    ' E18: while the server's client also listens for discovery (ListenUDP_Disc), a request it does
    ' not serve ends that listening without an error box, and the next read request is answered.
    <Fact>
    Public Sub TftpServerWithDiscoveryOnAnswersTheNextRequest()
        Main.mnuTFTPserver.PerformClick()
        Ethernet_Interface.My.MyProject.Forms.frmTFTP.csTFTP.ListenUDP_Disc()
        Using unit As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
            Assert.Equal(-1, TftpRequest(unit, modEthernet.TFTP_WRQ, "none.S19"))
            Assert.Equal(modEthernet.TFTP_ERR, TftpRequest(unit, modEthernet.TFTP_RRQ, "none.S19"))
        End Using
    End Sub

    ' E17: an upgrade file with a damaged line (a data byte changed, its checksum not) is refused
    ' at that line, and the unit keeps its version.
    <Fact>
    Public Sub UpgradeRefusesAFileWithADamagedLine()
        Connect()
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = "2.4.0.4"))
        Dim file As String = Firmware("bad.srec", "1.5.0.0")
        Dim lines As String() = IO.File.ReadAllLines(file)
        lines(3) = lines(3).Substring(0, 10) & "39" & lines(3).Substring(12) ' "R1.5.0.0" becomes "R9.5.0.0"
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
        Answering({"OK", "Open"}, AddressOf Main.mnuUpgrade.PerformClick, file, "3653900")
        Dim frmTFTP As frmTFTP = Ethernet_Interface.My.MyProject.Forms.frmTFTP
        Assert.StartsWith("Transfer NOT complete.", frmTFTP.txtMessage.Text)
        Assert.Contains("Error", Dialogs)
        frmTFTP.Close()

        WaitFor(Function() False, 1) ' the closed socket's pending receive reports first
        Main.txtAppVer.Text = ""
        ReadVersion(AddressOf Connect)
        Assert.Equal("2.4.0.4", Main.txtAppVer.Text)
        Disconnect()
    End Sub

    ' E17: Dev testing > Rx Upgrade unlocks the unit and sends the file as S-record blocks; to a
    ' unit whose version reply marks block firmware (as that image's does), as the file's own bytes.
    <Fact>
    Public Sub RxUpgradeSendsRecordsThenRawBlocks()
        ReadVersion(AddressOf Connect)
        For Each strVer As String In {"2.5.0.1", "2.4.0.4"}
            Main.tabMain.SelectedIndex = modEthernet.TABTEST_IDX
            Answering({"OK", "Open"}, AddressOf Main.cmdRxUpgrade.PerformClick, Firmware("rx.srec", strVer & If(strVer = "2.5.0.1", ChrW(7), "")), "3653900")
            WaitFor(Function() False, 0.5) ' the last block's acknowledgement, which nothing waits for, comes alone
            ReadVersion(AddressOf Main.cmdReadAppVer.PerformClick)
            Assert.Equal(strVer, Main.txtAppVer.Text)
        Next
        Assert.Equal({"File transfer enable.", "Select Firmware File to Download", "File transfer enable.", "Select Firmware File to Download"}, Dialogs)
        Disconnect()
    End Sub

    ' E17: Rx Upgrade with a code the program does not name is refused with the program's
    ' message, and the unit keeps its version.
    <Fact>
    Public Sub RxUpgradeWithAWrongCodeIsRefused()
        ReadVersion(AddressOf Connect)
        Dim strVer As String = Main.txtAppVer.Text
        Main.tabMain.SelectedIndex = modEthernet.TABTEST_IDX
        Answering({"OK", "Open"}, AddressOf Main.cmdRxUpgrade.PerformClick, Firmware("rx.srec", "1.6.0.0"), "1234567")
        Assert.Contains("Verify version/file name", Dialogs) ' the "Incorrect unlock code error!" box
        Main.txtAppVer.Text = ""
        Main.cmdReadAppVer.PerformClick()
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = strVer))
        Disconnect()
    End Sub
End Class
