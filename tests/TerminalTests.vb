Imports System.IO
Imports System.Reflection
Imports MT = MOTION_Terminal

''' <summary>
''' The controller stand-in behind a pty linked as Com9 in the folder the program works in (its
''' own, once the main window has loaded).
''' </summary>
Public Class ControllerOnCom9
    Implements IDisposable
    Public ReadOnly Socat As Process
    Public Sub New()
        TerminalTests.MainWindow()
        Socat = StartSerial(Path.Combine(Environment.CurrentDirectory, "Com9"), ControllerExe)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
    End Sub
End Class

''' <summary>004 MOTIONTerminal: the close and restart (T1, T14) and the terminal window (T2-T6).</summary>
Public Class TerminalTests
    Implements IClassFixture(Of ControllerOnCom9)

    Public Sub New(standIn As ControllerOnCom9)
    End Sub

    ' The main window as the program starts it (its default instance).
    Friend Shared Function MainWindow() As MT.frmVELLENOTerminal
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If Not f.Visible Then
            MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
            MT.bSCurves = True
            MT.bSet_EditorSettings(1)
            f.Show()
        End If
        WaitFor(Function() f.MdiChildren.Length >= 2, 20)
        Return f
    End Function

    ' Answers every message box the program shows while the job runs with its default button,
    ' and returns their texts.
    Private Shared Function Boxes(job As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each b As MT.frmMDMsgBox In Application.OpenForms.OfType(Of MT.frmMDMsgBox).Where(Function(x) x.Visible).ToList()
                                   seen.Add(b.lblMessage.Text)
                                   CType(b.AcceptButton, Button).PerformClick()
                               Next
                           End Sub
        t.Start()
        job()
        t.Stop()
        t.Dispose()
        Return seen
    End Function

    ' The open windows' names, without the function key group a terminal's title shows later.
    Private Shared Function Titles(f As Form) As String()
        Return f.MdiChildren.Select(Function(w) Split(w.Text, " ::")(0)).OrderBy(Function(s) s).ToArray()
    End Function

    ' Closes the main window the normal way (it saves the preferences), runs between, and starts
    ' it again; returns the texts of the message boxes shown.
    Private Shared Function Restart(Optional between As Action = Nothing) As List(Of String)
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        MT.GetCommandLineSettings()      ' the start's settings file, which other tests move
        Return Boxes(Sub()
                         f.Close()
                         WaitFor(Function() f.IsDisposed)
                         If between IsNot Nothing Then between()
                         MT.bDisposing = False      ' a new start begins with it lowered
                         MainWindow()
                     End Sub)
    End Function

    ' T1/T14: the main window closed the normal way saves its open windows, and the next start
    ' brings the same windows back without an error box.
    <Fact>
    Public Sub ClosedProgramComesBackWithItsWindows()
        Dim before As String() = Titles(MainWindow())
        Assert.Empty(Restart())
        Assert.Equal(before, Titles(MainWindow()))
    End Sub

    ' T1/T2: closed with its terminal's port open and started again from another folder (the
    ' README starts it from the checkout), the program opens the port beside it again.
    <Fact>
    Public Sub ClosedWithThePortOpenOpensItAgain()
        ConnectedTerminal()
        Dim strStart As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        Assert.Empty(Restart(Sub()
                                 ' The test host's arguments name the settings file in the start folder: it goes along.
                                 File.Copy(MT.strINI_FileName, Path.Combine(strStart, MT.strINI_FileName.Split("/"c, "\"c).Last()))
                                 Directory.SetCurrentDirectory(strStart)
                             End Sub))
        Assert.True(MT.ANSI_Win(1).Connected)
        Directory.Delete(strStart, True)
    End Sub

    ' Answers the terminal settings dialog that open() shows: change() sets its controls, then Set
    ' (Cancel when asked, or when change() left Set disabled, so that the dialog closes).
    Private Shared Sub Settings(change As Action(Of MT.frmCommSettings), open As Action, Optional cancel As Boolean = False)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim d As MT.frmCommSettings = MT.My.MyProject.Forms.frmCommSettings
                                    If SettingsLoaded(d) Then
                                        answer.Stop()
                                        change(d)
                                        If cancel OrElse Not d.btnOK.Enabled Then
                                            d.btnCancel.PerformClick()
                                        Else
                                            d.btnOK.PerformClick()
                                        End If
                                    End If
                                End Sub
        answer.Start()
        open()
        answer.Dispose()
    End Sub

    ' The first terminal window, its port opened on Com9 through the settings dialog (T2).
    Private Shared Function ConnectedTerminal() As MT.userctlTerminal
        MainWindow()
        Dim t As MT.userctlTerminal = MT.NT(1).CTLt
        If MT.ANSI_Win(1).Connected AndAlso MT.ANSI_Win(1).Port = 9 Then Return t
        Settings(Sub(d) d.cboPort.SelectedItem = "COM9", Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty))
        If Not MT.ANSI_Win(1).Connected Then Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        Return t
    End Function

    ' Typed keys as the terminal box gets them: Enter as a key down, the rest as characters.
    ' Keys come a little apart, as typed: a reply that arrives while the program checks its
    ' Ethernet connection before a send is taken for a closed one (ClientSocket.IsConnected).
    Private Shared Sub Type(t As MT.userctlTerminal, text As String)
        For Each c As Char In text
            Threading.Thread.Sleep(30)
            If c = vbCr Then
                Raise(t.vellenoComm.rtfTerm, "OnKeyDown", New KeyEventArgs(Keys.Return))
            Else
                Raise(t.vellenoComm.rtfTerm, "OnKeyPress", New KeyPressEventArgs(c))
            End If
        Next
    End Sub

    Private Shared Function Shown(t As MT.userctlTerminal) As String
        Return t.vellenoComm.rtfTerm.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
    End Function

    ' T2/T3: the settings dialog lists the stand-in's port, the terminal opens it, typed commands
    ' go out and the controller's replies are shown.
    <Fact>
    Public Sub TerminalOpensThePortChosenInItsSettingsAndShowsTheReplies()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Assert.Equal(9, MT.ANSI_Win(1).Port)
        Assert.Equal("Port Open", t.tsslPortConnect.Text)
        Assert.True(MainWindow().Enabled)          ' the dialog closed, not left the program disabled
        Type(t, "X=7" & vbCr & "PR X" & vbCr)
        Assert.True(WaitFor(Function() Shown(t).Contains("PR X" & vbLf & "7" & vbLf)), Shown(t))
    End Sub

    ' T3: the display options set in Edit > Preferences > Terminal Settings apply to the replies:
    ' control characters shown as hex.
    <Fact>
    Public Sub RepliesShowTheDisplayOptionsSetInThePreferences()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim menu As Action = Sub() Raise(f.tsmTerminal, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Settings(Sub(d) d.ckbCtlCharsDecode.Checked = True, menu)
        Try
            Type(t, "X=7" & vbCr & "PR X" & vbCr)
            Assert.True(WaitFor(Function() Shown(t).Contains("PR X<0D><0A>7<0D><0A>>")), Shown(t))
        Finally
            Settings(Sub(d) d.ckbCtlCharsDecode.Checked = False, menu)
        End Try
        Assert.True(MT.ANSI_Win(1).Connected)
    End Sub

    ' T2: the status bar names the device chosen in the terminal's settings, whatever device the
    ' assistant last had (here an editor's MDI).
    <Fact>
    Public Sub StatusBarNamesTheDeviceChosenInTheSettings()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim kept As MT.VELLENO_ANSI_WINDOW = MT.ANSI_Win(1)
        Dim device As Integer = kept.Device, charDelay As Long = kept.CharDelay, lineDelay As Long = kept.LineDelay
        Dim open As Action = Sub() Raise(t.tsslDevice, "OnDoubleClick", EventArgs.Empty)
        kept.Device = 0             ' "None", so that each choice below is a change the dialog applies
        MT.AssistantTypes.DrvTyp = MT.DEVICETYPE.DVC_MDI_MAI
        Try
            Settings(Sub(d) d.cboDevice.SelectedIndex = 1, open)
            Assert.Equal("LMDxM", t.tsslDevice.Text)
            Settings(Sub(d) d.cboDevice.SelectedIndex = 5, open)
            Assert.Equal("MAI", t.tsslDevice.Text)
            Settings(Sub(d) d.cboDevice.SelectedIndex = 6, open)
            Assert.Equal("MDI", t.tsslDevice.Text)
        Finally
            MT.AssistantTypes.DrvTyp = 1
            kept.Device = device : kept.CharDelay = charDelay : kept.LineDelay = lineDelay
        End Try
    End Sub

    ' T5: F1 set in its dialog (right click) to PR X^M sends PR X and CR when pressed, and the
    ' preferences keep it.
    <Fact>
    Public Sub FunctionKeySetInItsDialogSendsItsTextAndIsSaved()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        MT.ANSI_Win(1).FuncGrp = 1        ' group 1, as at a start (other tests read other settings files)
        Dim answer As New Timer With {.Interval = 200}
        Dim seen As Boolean = False
        AddHandler answer.Tick, Sub()
                                    Dim d As MT.frmFuncKeys = MT.My.MyProject.Forms.frmFuncKeys
                                    ' Its Load shows it before it ends: answer at the tick after.
                                    If seen Then
                                        answer.Stop()
                                        d.txtF0Caption.Text = "Print X"
                                        d.txtF0Contents.Text = "PR X^M"
                                        d.btnDone.PerformClick()
                                    End If
                                    seen = d.Visible
                                End Sub
        answer.Start()
        Raise(t.tsbF1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        answer.Dispose()
        Assert.Equal("Print X", t.tsbF1.Text)
        Assert.True(MainWindow().Enabled)
        Type(t, "X=8" & vbCr)
        Raise(t.tsbF1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(WaitFor(Function() Shown(t).Contains("PR X" & vbLf & "8" & vbLf)), Shown(t))

        MT.strINI_FileName = Path.Combine(Path.GetTempPath(), "fkeys_" & Guid.NewGuid.ToString("N") & ".ltm")
        MT.WriteSetupInfo()
        MT.ANSI_Win(1).FuncKey(0).Data = ""
        MT.ReadSetupInfo()
        Assert.Equal("PR X^M", MT.ANSI_Win(1).FuncKey(0).Data)
        File.Delete(MT.strINI_FileName)
    End Sub

    ' Runs the job while the file dialog it opens is answered with the file name and Save.
    Private Shared Sub SaveAs(fileName As String, job As Action)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                   Dim all As New List(Of Control)
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                         all.Add(c)
                                                                         For Each k As Control In c.Controls : walk(k) : Next
                                                                     End Sub
                                   walk(d)
                                   all.OfType(Of ComboBox)().First(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList).Text = fileName
                                   Dim b As Button = all.OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = "Save")
                                   d.BeginInvoke(New Action(AddressOf b.PerformClick))
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Dispose()
        End Try
    End Sub

    ' T6: File > Capture writes what the terminal receives to the file chosen; Pause stops the
    ' writing until Resume; Stop closes the file.
    <Fact>
    Public Sub CaptureWritesWhatTheTerminalReceivesToTheChosenFile()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim mouseUp As Action(Of ToolStripItem) = Sub(i) Raise(i, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Dim file As String = Path.Combine(Path.GetTempPath(), "capture_" & Guid.NewGuid.ToString("N") & ".txt")
        SaveAs(file, Sub() mouseUp(f.mnuCapture))
        Assert.Equal("Capture ON", t.tsslCapture.Text)
        Type(t, "X=3" & vbCr & "PR X" & vbCr)
        Assert.True(WaitFor(Function() Shown(t).EndsWith("PR X" & vbLf & "3" & vbLf & ">")), Shown(t))
        mouseUp(f.mnuPauseCapture)
        Assert.Equal("Capture Paused", t.tsslCapture.Text)
        Type(t, "PR Q" & vbCr)
        Assert.True(WaitFor(Function() Shown(t).EndsWith("PR Q" & vbLf & "?" & vbLf & ">")), Shown(t))
        mouseUp(f.mnuPauseCapture)
        Type(t, "Z=1" & vbCr)
        Assert.True(WaitFor(Function() Shown(t).EndsWith("Z=1" & vbLf & ">")), Shown(t))
        mouseUp(f.mnuStopCapture)
        Assert.Equal("Capture", t.tsslCapture.Text)
        Assert.Equal("X=3" & vbCrLf & ">PR X" & vbCrLf & "3" & vbCrLf & ">Z=1" & vbCrLf & ">", IO.File.ReadAllText(file))
        IO.File.Delete(file)
    End Sub

    ' T6: a click into the terminal (its box gets the focus) makes it the active window, which
    ' Capture, Find Comm Settings and the assistant act on.
    <Fact>
    Public Sub AClickIntoTheTerminalMakesItTheActiveWindow()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        MT.CTLe(f.MdiChildren.OfType(Of MT.frmEdit).First().iDocCt).rtbEditor.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 1 And Not f.mnuCapture.Enabled))
        MT.NT(1).CTLt.vellenoComm.rtfTerm.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 2 And f.mnuCapture.Enabled And MT.iActiveCom = 1))
    End Sub

    ' T4: View > Find Comm Settings finds a controller in party and checksum mode (the stand-in on
    ' Com10, started so) at the first baud it tries, and Accept applies it to the terminal.
    <Fact>
    Public Sub FindCommSettingsFindsThePartyAndChecksumModeAndAppliesIt()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim standIn As Process = StartSerial(Path.Combine(Environment.CurrentDirectory, "Com10"), ControllerExe, "drive PY=1 CK=1")
        Try
            Settings(Sub(d) d.cboPort.SelectedItem = "COM10", Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty))
            Dim found As String = ""
            Dim started As Boolean = False
            Dim pace As New Timer With {.Interval = 300}
            AddHandler pace.Tick, Sub()
                                      Dim d As MT.frmFindCommSetting = MT.My.MyProject.Forms.frmFindCommSetting
                                      If Not d.Visible Then Return
                                      If Not started Then
                                          started = True
                                          d.BeginInvoke(New Action(AddressOf d.btnFind.PerformClick))
                                      ElseIf d.btnFind.Text = "Stop" AndAlso d.rtfFindCommSetting.Text.Contains("BAUD RATE = 19200") Then
                                          d.btnFind.PerformClick()        ' 9600 is done: stop there
                                      ElseIf d.btnFind.Text = "Find" AndAlso Not d.UseWaitCursor Then ' the search has ended
                                          pace.Stop()
                                          found = d.txtBDRT.Text & If(d.chkPY.Checked, " party", "") & If(d.chkChkSumMode.Checked, " checksum", "")
                                          d.btnAccept.PerformClick()
                                      End If
                                  End Sub
            pace.Start()
            Dim shown As List(Of String) = Boxes(AddressOf MainWindow().mnuFindComm.PerformClick)
            Assert.Empty(shown)
            pace.Dispose()
            Assert.Equal("9600 party checksum", found)
            Assert.Equal("9600,N,8,1", MT.ANSI_Win(1).Settings)
            Assert.True(MT.ANSI_Win(1).Connected)
            Assert.True(MainWindow().Enabled)
            Assert.Equal(1, MT.iComm_Ct)         ' the terminal count Exit saves, not the bytes read
        Finally
            MT.ANSI_Win(1).Connected = False
            ConnectedTerminal()
            standIn.Kill()
        End Try
    End Sub

    ' T2 over Ethernet: in the terminal settings TCP searches the adapter 127.0.0.1 (UDP query to
    ' the broadcast address setting), lists the Ethernet unit stand-in, and the terminal connects to
    ' it on 503, where the controller behind it answers.
    <Fact>
    Public Sub TerminalConnectsOverEthernetToTheUnitItsSearchFinds()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim settingsOpen As Action = Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty)
        Dim listed As New List(Of String)
        Using unit As New EthernetUnitOnLoopback()
            Try
                Settings(Sub(d)
                             d.ckbTCP.Checked = True
                             d.cboNICIPAddress.SelectedItem = d.cboNICIPAddress.Items.Cast(Of Object).First(Function(a) a.ToString = "127.0.0.1")
                             listed.AddRange(d.cboTCPIPDevices.Items.Cast(Of Object).Select(Function(a) a.ToString))
                             d.cboTCPIPDevices.Text = "127.0.0.1"
                         End Sub, settingsOpen)
                If Not MT.ANSI_Win(1).Connected Then Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
                Assert.Contains("127.0.0.1", listed)
                Assert.True(MT.ANSI_Win(1).Connected)
                Assert.Equal("127.0.0.1", t.tsslPortSettings.Text)
                Type(t, "Y=6" & vbCr & "PR Y" & vbCr)
                Assert.True(WaitFor(Function() Shown(t).Contains("PR Y" & vbLf & "6" & vbLf)), Shown(t))
            Finally
                Settings(Sub(d)
                             d.ckbTCP.Checked = False
                             d.cboPort.SelectedItem = "COM9"
                         End Sub, settingsOpen)
            End Try
        End Using
    End Sub

    ' T2 over Ethernet: a search reply that holds two devices' records back to back (the search
    ' reads one reply): the first device, free, shows no connection and is offered without Override.
    <Fact>
    Public Sub SearchShowsAFreeDeviceFollowedByAnotherAsFree()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim listed As New List(Of String), connection As String = Nothing, free As Boolean
        Using devices As New System.Net.Sockets.UdpClient(New System.Net.IPEndPoint(System.Net.IPAddress.Parse("127.255.255.255"), 503)),
              sender As New System.Net.Sockets.UdpClient()
            Dim answers As New Threading.Thread(Sub()
                                                    Dim reply As String = Chr(6) & ":127.0.0.5:SN5:Dev5:" & Chr(6) & ":127.0.0.6:SN6:Dev6:10.0.0.9"
                                                    Try
                                                        Do
                                                            Dim from As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
                                                            devices.Receive(from)
                                                            Threading.Thread.Sleep(20)   ' as over a network: the search listens once it has sent
                                                            sender.Send(Text.Encoding.ASCII.GetBytes(reply), reply.Length, from)
                                                        Loop
                                                    Catch ex As Exception ' closed at the end
                                                    End Try
                                                End Sub) With {.IsBackground = True}
            answers.Start()
            Settings(Sub(d)
                         d.ckbTCP.Checked = True
                         d.cboNICIPAddress.SelectedItem = d.cboNICIPAddress.Items.Cast(Of Object).First(Function(a) a.ToString = "127.0.0.1")
                         listed.AddRange(d.cboTCPIPDevices.Items.Cast(Of Object).Select(Function(a) a.ToString))
                         d.cboTCPIPDevices.SelectedIndex = 1
                         connection = d.txtCurrentConn_IP.Text
                         free = d.chkOverride.Checked And Not d.chkOverride.Enabled
                     End Sub, Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty), cancel:=True)
        End Using
        Assert.Equal("127.0.0.5", listed(1))
        Assert.Equal("", connection)
        Assert.True(free)
    End Sub

    ' T3: the send box (CR sent as CR LF) is measured against the terminal's send setting: with
    ' that on and the receive one off, unticking it is a change that Set applies.
    <Fact>
    Public Sub UntickingTheSendTranslationIsAChangeSetApplies()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim w As MT.VELLENO_ANSI_WINDOW = MT.ANSI_Win(1)
        Dim xmit As Integer = w.TranslateCR, rcv As Integer = w.CRTranslate
        w.TranslateCR = 1 : w.CRTranslate = 0
        Try
            Settings(Sub(d) d.ckbXmitTranslate.Checked = False, Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty))
            Assert.Equal(0, w.TranslateCR)
        Finally
            w.TranslateCR = xmit : w.CRTranslate = rcv
        End Try
    End Sub

    ' T3: the receive box (an LF added after each CR) is measured against the terminal's receive
    ' setting: with that on and the send one off, unticking it is a change that Set applies.
    <Fact>
    Public Sub UntickingTheReceiveTranslationIsAChangeSetApplies()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim w As MT.VELLENO_ANSI_WINDOW = MT.ANSI_Win(1)
        Dim xmit As Integer = w.TranslateCR, rcv As Integer = w.CRTranslate
        w.TranslateCR = 0 : w.CRTranslate = 1
        Try
            Settings(Sub(d) d.ckbRcvTranslate.Checked = False, Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty))
            Assert.Equal(0, w.CRTranslate)
        Finally
            w.TranslateCR = xmit : w.CRTranslate = rcv
        End Try
    End Sub

    ' T3: the font size box cleared to type a new size, then the new size: the terminal takes it.
    <Fact>
    Public Sub FontSizeClearedAndRetypedIsApplied()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim open As Action = Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty)
        Dim size As Single = MT.ANSI_Win(1).Font.Size, typed As Integer = If(CInt(size) = 12, 14, 12)
        Dim failed As Exception = Nothing
        Try
            Settings(Sub(d)
                         Try
                             d.cboSize.Text = ""
                             d.cboSize.Text = typed.ToString
                         Catch ex As Exception
                             failed = ex
                         End Try
                     End Sub, open)
            Assert.Null(failed)
            Assert.Equal(typed, MT.ANSI_Win(1).Font.Size)
        Finally
            Settings(Sub(d) d.cboSize.Text = CInt(size).ToString, open)
        End Try
    End Sub

    ' Types into a combo box's edit part as the keyboard does: its text rubbed out, then the new
    ' one, a character at a time (the messages the edit part gets from the keyboard).
    Private Shared Sub TypeInto(box As ComboBox, text As String)
        Dim edit As Control = CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box), Control)
        Dim wm As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim send As Reflection.MethodInfo = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {GetType(IntPtr), wm, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        edit.Focus()
        For Each c As Char In StrDup(box.Text.Length + 1, Chr(8)) & text
            send.Invoke(Nothing, {edit.Handle, [Enum].ToObject(wm, &H102), New IntPtr(AscW(c)), IntPtr.Zero})   ' WM_CHAR
        Next
    End Sub

    ' T3: Sync Conn. ticked and set stays ticked when the settings are opened again to change
    ' something else: the init string still goes out on the next connection.
    <Fact>
    Public Sub SyncConnSetStaysSetWhenOtherSettingsChange()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim open As Action = Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty)
        Dim xmit As Integer = MT.ANSI_Win(1).TranslateCR
        Try
            Settings(Sub(d) d.chkSyncConn.Checked = True, open)
            Settings(Sub(d) d.ckbXmitTranslate.Checked = Not d.ckbXmitTranslate.Checked, open)
            Assert.True(MT.bInitConn)
        Finally
            MT.ANSI_Win(1).TranslateCR = xmit : MT.bInitConn = False
        End Try
    End Sub

    ' T2: a baud rate typed into the baud box (it takes typing) is a change that Set applies.
    <Fact>
    Public Sub BaudRateTypedIntoItsBoxIsApplied()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim open As Action = Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty)
        Dim before As String = MT.ANSI_Win(1).Settings, typed As String = If(Val(before) = 19200, "38400", "19200")
        Try
            Settings(Sub(d) TypeInto(d.cboBaud, typed), open)
            Assert.Equal(CDbl(typed), Val(MT.ANSI_Win(1).Settings))
        Finally
            Settings(Sub(d) d.cboBaud.SelectedItem = CStr(Val(before)), open)
            MT.ANSI_Win(1).Settings = before
        End Try
    End Sub

    ' T2: the port typed into the port box (it takes typing) is the one Set opens.
    <Fact>
    Public Sub PortTypedIntoItsBoxIsOpened()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        MT.ANSI_Win(1).Port = 33        ' a port not here, so that COM9 is a change
        Settings(Sub(d) TypeInto(d.cboPort, "COM9"), Sub() Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty))
        Assert.Equal(9, MT.ANSI_Win(1).Port)
        Assert.True(MT.ANSI_Win(1).Connected)
    End Sub

    ' T2: Cancel at the function key warning of a closing terminal window keeps the window open
    ' and working: the timers that put out its receive and send lights still run.
    <Fact>
    Public Sub TerminalCloseCancelledKeepsItsLightsRunning()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim bEn As Boolean = MT.ANSI_Win(1).FKey_En, iGrpCt As Integer = MT.ANSI_Win(1).FuncGrpCt
        MT.ANSI_Win(1).FKey_En = True
        If iGrpCt < 1 Then MT.ANSI_Win(1).FuncGrpCt = 1
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each b As MT.frmMDMsgBox In Application.OpenForms.OfType(Of MT.frmMDMsgBox).Where(Function(x) x.Visible).ToList()
                                        CType(b.CancelButton, Button).PerformClick()
                                    Next
                                End Sub
        answer.Start()
        Try
            MT.NT(1).Close()
        Finally
            answer.Dispose()
            MT.ANSI_Win(1).FKey_En = bEn
            MT.ANSI_Win(1).FuncGrpCt = iGrpCt
        End Try
        Assert.False(MT.NT(1).IsDisposed)
        Assert.True(t.Timer4.Enabled And t.Timer5.Enabled)
    End Sub

    ' T5: ^vi puts the key's variable in as a whole number; the i itself is not sent.
    <Fact>
    Public Sub FunctionKeyWithAWholeNumberVariableSendsOnlyTheNumber()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        MT.ANSI_Win(1).FuncGrp = 1
        Dim before As String = MT.ANSI_Win(1).FuncKey(0).Data
        Try
            MT.ANSI_Win(1).FuncKey(0).Data = "^v=5X=^vi^M"
            Raise(t.tsbF1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Type(t, "PR X" & vbCr)
            Assert.True(WaitFor(Function() Shown(t).Contains("PR X" & vbLf & "5" & vbLf)), Shown(t))
        Finally
            MT.ANSI_Win(1).FuncKey(0).Data = before
        End Try
    End Sub

    ' T6: Edit > Paste with the terminal active sends the clipboard's lines to the controller.
    <Fact>
    Public Sub PasteIntoTheActiveTerminalSendsTheClipboardsLines()
        Dim t As MT.userctlTerminal = ConnectedTerminal()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        t.vellenoComm.rtfTerm.Focus()
        Assert.True(WaitFor(Function() MT.ActiveWindow.Type = 2 And MT.iActiveCom = 1))
        Clipboard.SetText("X=6" & vbCrLf & "PR X" & vbCrLf)
        Raise(f.paste, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(WaitFor(Function() Shown(t).Contains("PR X" & vbLf & "6" & vbLf)), Shown(t))
    End Sub
End Class
