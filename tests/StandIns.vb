Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the stand-ins in stubs/ that the tests talk to, and waits on the forms.</summary>
Public Module StandIns
    ''' <summary>The checkout's top folder, where Motion.slnx lies.</summary>
    Public Function Top() As String
        Dim d As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(d, "Motion.slnx"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return d
    End Function

    ''' <summary>
    ''' Joins a pty linked as <paramref name="link"/> to a stand-in program's stdin and stdout
    ''' through socat, and waits for the link. The test host runs with stubs/ptyshim.so preloaded.
    ''' </summary>
    Public Function StartSerial(link As String, exe As String, Optional args As String = "") As Process
        If File.Exists(link) Then File.Delete(link)
        Dim p As Process = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,ignoreeof,link=" & link & " EXEC:'mono " & Path.Combine(Top(), exe) & " " & args & "'") With {.UseShellExecute = False})
        Dim until As Date = Now.AddSeconds(10)
        Do Until File.Exists(link) OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return p
    End Function

    Public Const ControllerExe As String = "stubs/Controller/bin/Debug/net48/Controller.exe"

    ''' <summary>Pumps the forms' messages until the condition holds or the seconds pass.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Calls a control's protected event method (OnDoubleClick, ...), as the user's action does.</summary>
    Public Sub Raise(target As Object, name As String, e As EventArgs)
        target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A 004 terminal settings dialog shown and done loading: its Load pumps messages (it closes the
    ''' port), so a timer can find it visible before Load has set the controls it reads on OK.
    ''' </summary>
    Public Function SettingsLoaded(d As MOTION_Terminal.frmCommSettings) As Boolean
        Return d.Visible AndAlso Not CBool(GetType(MOTION_Terminal.frmCommSettings).GetField("bLoading", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d))
    End Function

    ''' <summary>Opens a 004 terminal's settings from its status bar and chooses the port there (OK).</summary>
    Public Sub ChooseTerminalPort(t As MOTION_Terminal.userctlTerminal, port As String)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim d As MOTION_Terminal.frmCommSettings = MOTION_Terminal.My.MyProject.Forms.frmCommSettings
                                    If SettingsLoaded(d) Then
                                        answer.Stop()
                                        d.cboPort.SelectedItem = port
                                        d.btnOK.PerformClick()
                                    End If
                                End Sub
        answer.Start()
        Raise(t.tsslPortSettings, "OnDoubleClick", EventArgs.Empty)
        answer.Dispose()
    End Sub

    ' Runs the job and closes the message boxes it shows; returns how many there were.
    Public Function Boxes(job As Action) As Integer
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                   n += 1
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        job()
        Application.DoEvents()
        t.Dispose()
        Return n
    End Function
End Module
