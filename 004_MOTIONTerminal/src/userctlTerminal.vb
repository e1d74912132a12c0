' Runs one terminal window: it sends typed keys, pasted text and function-key scripts to a device,
' and shows, captures or collects what comes back. Outgoing data either goes straight to the port
' or socket (single keys) or through Send_To_Comm, which adds the per-character and per-line
' delays. Incoming bytes are routed by iInputMode to response strings for other code, or in
' terminal mode to an optional capture file and then to ProcessCharacters for display. Function
' keys are scripts parsed by Process_FKey; its ^ commands add delays, repeats, nested key presses,
' local display lines and a numeric variable for each key group. Delay_MSec pumps Windows messages
' while it waits, so received data, key presses and timers keep running during any delay, and the
' flags bProcessing, bProcessWait, bFuncAbort and lFuncOrigin coordinate those reentrant calls.
Imports System.IO
Imports System.Text
Imports modEthernet
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' One terminal window. Every setting it uses is read from ANSI_Win(iTComCt) rather than held here.
''' The same window talks either to the serial control vellenoComm or to the socket WinSock,
''' depending on TCPIPEnabled. Data from both paths goes through Process_Received_Data.
''' </summary>
Public Class userctlTerminal
    ''' <summary>
    ''' Index of this terminal in ANSI_Win and NT. Load copies it from the global iActiveCom, so
    ''' iActiveCom must already point at this window's slot when the control loads. Every later
    ''' setting read goes through this index.
    ''' </summary>
    Friend iTComCt As Integer
    Private strToolTip As String
    Private bDelayDone As Boolean
    Private bTimedOut As Boolean
    ''' <summary>
    ''' Buffer that ProcessCharacters walks. Process_Received_Data replaces it when no drawing is in
    ''' progress and appends to it while ProcessCharacters is still looping. The loop rereads its
    ''' length on every pass, so appended bytes are drawn in the same run.
    ''' </summary>
    Private bytData() As Byte = {0} 'holds characters received from comm port '
    ''' <summary>
    ''' True only while the ProcessCharacters loop is running. Process_Received_Data uses it to
    ''' choose between replacing and appending, and KeyPress resets bytData only when it is False.
    ''' </summary>
    Private bProcessing As Boolean = False 'blocks processing more received data '
    ''' <summary>
    ''' Set around the ^p, ^m and ^d waits in Process_FKey. While it is True, a Process_FKey call
    ''' that finds no key running does nothing.
    ''' </summary>
    Private bProcessWait As Boolean = False 'forces prog function wait loop to terminate on operator disconnect'
    Private bytScrollBack() As Byte '*** for future use ***'
    Private lScrollBackCt As Long
    ''' <summary>
    ''' Compared with enumAnsiInputModes in Process_Received_Data. A value that matches none of its
    ''' Cases makes received data be dropped without notice.
    ''' </summary>
    Friend iInputMode As Integer 'Tells processing routine where to route characters received'
    ''' <summary>
    ''' Each received chunk replaces this string, so it holds only the most recent chunk.
    ''' strReMap_Response below is appended to instead, and grows until other code resets it.
    ''' </summary>
    Friend strRunPgm_Response As String = "" 'response string for: RunProgram'
    Friend strReMap_Response As String = "" 'Response string for Program Remap. Variable must persist out of subroutine'
    ''' <summary>
    ''' One value per function-key group, indexed by the 1-based FuncGrp and used by ^v.
    ''' Fill_Func_Keys re-creates it with FuncGrpCt + 1 slots, which sets every value back to zero.
    ''' </summary>
    Private dVariable() As Double 'storage for variables, used in function keys '
    ''' <summary>
    ''' Opened by Set_Capture_Mode. Process_Received_Data and the ^n command write to it only while
    ''' the shared bCapture_OK flag is True.
    ''' </summary>
    Private fsCapture As FileStream 'capture file handler'
    Private bLoaded As Boolean = False
    Private BufferLines As Integer 'used to count lines in Capture File (factory use)'
    Private BufferCharacters As Integer 'used to count characters in buffer (factory use)'
    Private iRcvTmr As Integer
    Private bIgnore As Boolean = False 'if user chooses to ignore Comm Port error def. False '
    ''' <summary>
    ''' Number of the key whose script hit ^r. ^f refuses to push this number, so a repeating key
    ''' cannot push itself. It is reset to 0 when the repeat ends or is aborted.
    ''' </summary>
    Private iRptFKey As Integer 'function key that is set to repeat'
    Private iFuncKeyNum As Integer 'used for F1 thru F10 nested in a Fn Key'
    ''' <summary>
    ''' Repeat count for each ^r nesting level, taken from the digits after ^r; the level number (1
    ''' to 5) is the index. A count of 0 means repeat without end.
    ''' </summary>
    Private lRptCT(5) As Long 'holds numbr of items in count list. Defaults to 0 if not used'
    Private iSelected_Func As Integer 'current VELLENO Terminal Window'
    Friend iFunc_Index As Integer
    ''' <summary>
    ''' bFuncAbort is cleared only when lFuncOrigin falls back to zero. lFuncOrigin counts the
    ''' Process_FKey calls now running on this control, including ^f nesting, so an abort reaches
    ''' every nested level before it is cleared.
    ''' </summary>
    Private bFuncAbort As Boolean 'If true, will near immediately exit a repeating function'
    Private lFuncOrigin As Long 'Count # of rptng Func Key recursions'
    ''' <summary>
    ''' Kept across key presses and runs. The ^c escape inside a ^n string raises, lowers, zeroes or
    ''' prints it.
    ''' </summary>
    Private iNoteCtr As Integer 'counter used by ^c in displayed strings'
    ''' <summary>
    ''' Declared WithEvents so that its Receive event reaches Winsock1_DataArrival1.
    ''' </summary>
    Private WithEvents WinSock As New modEthernet.ClientSocket
    ''' <summary>
    ''' Reused by Connect_Comm: first as the local endpoint to bind, then as the remote endpoint to
    ''' connect to.
    ''' </summary>
    Private EndPt As IPEndPoint

    Private Sub userctlTerminal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    ''' <summary>
    ''' Registers this terminal as the active window in the shared globals, so main-menu commands
    ''' act on it. Nothing is registered while bDisposing is set. The menu is reconfigured only
    ''' after Load has finished.
    ''' </summary>
    Private Sub userctlTerminal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        iActiveCom = iTComCt
        If bDisposing = False Then
            With ActiveWindow
                .Name = NT(iTComCt).Text
                .Pointer = iActiveCom
                .Type = enumWindowTyp.VELLENO
            End With
            If bLoaded Then frmVELLENOTerminal.Configure_Main_Menu(2)
        End If
    End Sub 'userctlTerminal_GotFocus

    ''' <summary>
    ''' Lays out the terminal, pushes every stored setting into vellenoComm, labels the status bar,
    ''' restores the stored connection state and then fills the function keys. bLoaded becomes True
    ''' only at the end, so GotFocus and Process_FKey skip their work until the window is ready.
    ''' </summary>
    Private Sub userctlTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoaded = False 'bypasses GotFocus work while loading'
        If bFactory Then 'clear count fields user interface'
            BufferLines = 0
            BufferCharacters = 0
        End If
        iTComCt = iActiveCom
        vellenoComm.Left = 0
        vellenoComm.Top = 0

        ' With function keys disabled, the terminal reaches down to the status bar. Otherwise it
        ' stops 2 pixels above the key strip.
        If Not ANSI_Win(iTComCt).FKey_En Then
            tsFuncKeys2.Visible = False
            tsFuncKeys.Visible = False
            vellenoComm.Height = sbrTerminal.Top - 2
        Else
            tsFuncKeys.Visible = True
            tsFuncKeys2.Visible = True
            vellenoComm.Height = (tsFuncKeys2.Top) - 2
        End If

        With ANSI_Win(iTComCt)
            vellenoComm.AutoProcess = 0
            vellenoComm.CommPort = .Port
            vellenoComm.Settings = .Settings
            vellenoComm.ctlForeColor = .ForeColor
            vellenoComm.ctlBackColor = .BackColor
            vellenoComm.FontName = .Font.Font
            vellenoComm.FontSize = .Font.Size
            vellenoComm.FontBold = .Font.Bold
            vellenoComm.FontItalic = .Font.Italic
            vellenoComm.TabSize = .TabSize
            vellenoComm.RTSEnable = .RTSActive
            vellenoComm.DTREnable = .DTRActive
            ' A stored value of zero is passed as it is; any other value is raised by 16 before it
            ' reaches the control. Set_New_Comm_Settings applies the same mapping, so the two
            ' places must change together.
            If .ScrollBars = 0 Then
                vellenoComm.ScrollBars = .ScrollBars
            Else
                vellenoComm.ScrollBars = .ScrollBars + 16
            End If
            vellenoComm.ScrollRows = .ScrollRows
            vellenoComm.WordWrap = .WordWrap
            ' These labels are written again by the DisplayCommSettings call further down. For a
            ' serial port that call also adds the stop-bit field.
            If .TCPIPEnabled Then
                tsslPortConnect.ToolTipText = "EtherNet Connected/Disconnected"
                tsslPortSettings.Text = .IPAddress
                tsslPortSettings.ToolTipText = "EtherNet IP Address"
            Else
                tsslPortConnect.ToolTipText = "PC Comm Port Open/Closed"
                tsslPortSettings.Text = _
                                   .Port.ToString & " : " & CStr(Val(.Settings))
                tsslPortSettings.ToolTipText = "Comm Port and Baudrate"
            End If
            ' The connected flag kept in ANSI_Win is restored, so a window loaded with Connected
            ' set opens its port or socket at once. A TCP connect adds a 2 second wait here.
            If .Connected Then
                Connect_Comm(True)
            Else
                Connect_Comm(False)
            End If
            ' Remap, register read and register write operations switch the mode later. Received
            ' data is handled as terminal text until they do.
            iInputMode = 1 'this will always be the first state at window opening, until a REMAP, WR, RR
            DisplayCommSettings() 'update comm settings'
            ' Fill_Func_Keys sets the button captions for the current group and Fill_FG_Menu
            ' builds the group picker. Both read the key arrays held in ANSI_Win, so they run only
            ' when keys are enabled.
            If .FKey_En Then
                Fill_Func_Keys()
                Fill_FG_Menu()
            End If
        End With 'ANSI_Win(iTComCt)
        bLoaded = True
    End Sub

    ''' <summary>
    ''' Refreshes the status bar labels from ANSI_Win. It is called after every connect toggle and
    ''' every settings change, so the labels always show the stored values and not the live port.
    ''' </summary>
    Friend Sub DisplayCommSettings()
        Dim strDevice As String
        With ANSI_Win(iTComCt)

            If ANSI_Win(iTComCt).TCPIPEnabled Then
                tsslPortConnect.ToolTipText = "EtherNet Connected/Disconnected"
                tsslPortSettings.Text = ANSI_Win(iTComCt).IPAddress
                tsslPortSettings.ToolTipText = "EtherNet IP Address"
            Else
                tsslPortConnect.ToolTipText = "PC Comm Port Open/Closed"
                ' Val reads only the leading number of Settings, and Mid takes its last character.
                ' For example, port 3 with Settings "9600,n,8,1" shows "3 : 9600 : 1".
                tsslPortSettings.Text = ANSI_Win(iTComCt).Port.ToString & " : " & CStr(Val(ANSI_Win(iTComCt).Settings)) & " : " & Mid(ANSI_Win(iTComCt).Settings, ANSI_Win(iTComCt).Settings.Length, 1)
                tsslPortSettings.ToolTipText = "Comm Port, Baudrate and Stop Bits"
            End If

            ' This shows the stored flag. Connect_Comm keeps that flag in step with the port or
            ' socket.
            If (Not ANSI_Win(iTComCt).Connected) Then
                tsslPortConnect.Text = "Port Closed"
            Else
                tsslPortConnect.Text = "Port Open"
            End If
            ' Maps the stored device enum to a short label. Any value not listed shows "None".
            Select Case ANSI_Win(iTComCt).Device
                Case LMDxM
                    strDevice = "LMDxM"
                Case AssistantTypes.LMDAP
                    strDevice = "LMDAM"
                Case AssistantTypes.LMDxP
                    strDevice = "LMDxP"
                Case AssistantTypes.LMMxM
                    strDevice = "LMMxM"
                Case AssistantTypes.MAI
                    strDevice = "MAI"
                Case AssistantTypes.MDI
                    strDevice = "MDI"
                Case AssistantTypes.MAMs
                    strDevice = "MAMs"
                Case AssistantTypes.LYNX
                    strDevice = "LYNX"
                Case Else
                    strDevice = "None"
            End Select
            tsslDevice.Text = strDevice
        End With
    End Sub

    ''' <summary>
    ''' Keeps the terminal filling the width of the status bar and resizes the function key buttons
    ''' to match.
    ''' </summary>
    Private Sub userctlTerminal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        vellenoComm.Left = 0
        vellenoComm.Top = 0
        vellenoComm.Width = sbrTerminal.Width
        If Not ANSI_Win(iTComCt).FKey_En Then
            vellenoComm.Height = sbrTerminal.Top
        Else
            ' Both key strips are put at the same Top, one strip height above the status bar, and
            ' the terminal takes all the height above them.
            tsFuncKeys2.Top = (sbrTerminal.Top - tsFuncKeys.Height)
            tsFuncKeys.Top = tsFuncKeys2.Top
            vellenoComm.Height = tsFuncKeys.Top
            ' Integer division splits the strip width, less a 10 pixel margin, into five equal
            ' buttons. For example, a 510 pixel strip gives 100 pixel buttons, and that width is
            ' given to all ten.
            Dim iBWidth As Integer = (tsFuncKeys.Width - 10) \ 5
            tsbF1.Width = iBWidth
            tsbF2.Width = iBWidth
            tsbF3.Width = iBWidth
            tsbF4.Width = iBWidth
            tsbF5.Width = iBWidth
            tsbF6.Width = iBWidth
            tsbF7.Width = iBWidth
            tsbF8.Width = iBWidth
            tsbF9.Width = iBWidth
            tsbF10.Width = iBWidth
        End If
    End Sub

#Region "Statusbar"

    ''' <summary>
    ''' Flips the stored flag first and hands the new value to Connect_Comm. Connect_Comm puts it
    ''' back to False if the port or socket fails to open, so DisplayCommSettings then shows the
    ''' real result.
    ''' </summary>
    Private Sub tsslPortConnect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslPortConnect.DoubleClick
        With ANSI_Win(iTComCt)
            If .Connected Then
                .Connected = False
            Else
                .Connected = True
            End If
            Connect_Comm(.Connected)
            DisplayCommSettings()
        End With
    End Sub

    ''' <summary>
    ''' Shared by two status labels and the Settings menu item. The active globals are pointed at
    ''' this terminal before the dialog opens, because the Connect_Comm call at the end of
    ''' Get_Set_Terminal_Settings reads ANSI_Win(iActiveCom).
    ''' </summary>
    Private Sub tsslPortSettings_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslPortSettings.DoubleClick, tsslDevice.DoubleClick, settings.Click
        iActiveCom = iTComCt
        ActiveWindow = frmVELLENOTerminal.FindWindow(ANSI_Win(iTComCt).Window.Name) ' Mono may leave another window active
        Get_Set_Terminal_Settings(sender)
    End Sub
    ''' <summary>
    ''' Copies this window's settings into the shared CommSettings, shows the settings dialog
    ''' modally, and applies the result only if the dialog set Changed. sender is read late-bound
    ''' through its text property; the text "Settings" opens tab 1, and anything else opens tab 0.
    ''' </summary>
    Friend Sub Get_Set_Terminal_Settings(ByVal sender As Object)
        Dim strCap As String = ""
        Dim lCapStart As Integer
        With ANSI_Win(iTComCt)
            If sender.text = "Settings" Then
                CommSettings.Tab = 1
            Else
                CommSettings.Tab = 0
            End If
            CommSettings.Port = .Port
            CommSettings.Settings = .Settings
            CommSettings.TranslateCR = .TranslateCR
            CommSettings.CRTranslate = .CRTranslate
            CommSettings.ControlHEX = .ControlHEX
            CommSettings.NotCRLF = .NotCRLF
            CommSettings.DisplayHEX = .DisplayHEX
            CommSettings.CharDelay = .CharDelay
            CommSettings.LineDelay = .LineDelay
            CommSettings.TCP_LineDelay = .TCP_LineDelay
            CommSettings.RTSActive = .RTSActive
            CommSettings.DTRActive = .DTRActive
            CommSettings.FKey_En = .FKey_En
            CommSettings.FuncGrpCt = .FuncGrpCt
            CommSettings.Device = .Device
            CommSettings.NICIPAddress = .NICIPAddress
            CommSettings.IPAddress = .IPAddress
            CommSettings.TCPIPEnabled = .TCPIPEnabled
            CommSettings.Name = .Window.Name
            CommSettings.AutoName = .AutoName
            CommSettings.Font = New Font(.Font.Font, .Font.Size)
            CommSettings.Bold = .Font.Bold
            CommSettings.Italic = .Font.Italic
            CommSettings.TabSize = .TabSize
            ' Forces the alpha channel to 255 whatever the stored integer holds. For example, a
            ' stored 0x00FF0000 becomes opaque red in the dialog.
            CommSettings.ForeColor = Color.FromArgb(255, Color.FromArgb(.ForeColor))
            CommSettings.BackColor = Color.FromArgb(255, Color.FromArgb(.BackColor))
            CommSettings.ScrollBars = .ScrollBars
            CommSettings.ScrollRows = .ScrollRows
            CommSettings.WordWrap = .WordWrap
            ' Cleared before the dialog opens, so only edits made in this session cause settings
            ' to be applied.
            CommSettings.Changed = False
        End With
        frmCommSettings.ShowDialog(NT(iTComCt))
        frmCommSettings.Dispose() ' the dialog closes itself; a disposed one is made new at the next show
        If CommSettings.Changed = True Then
            strCap = ANSI_Win(iTComCt).Window.Name
            ANSI_Win(iTComCt).Window.Name = CommSettings.Name
            If ANSI_Win(iTComCt).FKey_En Then
                ' Fill_Func_Keys adds " :: groupname" to the caption, and a rename keeps that
                ' suffix. For example, "Axis1 :: Jog" renamed to "Axis2" becomes "Axis2 :: Jog".
                lCapStart = InStr(NT(iTComCt).Text, " :: ")
                If lCapStart > 0 Then
                    NT(iTComCt).Text = CommSettings.Name & Mid(NT(iTComCt).Text, lCapStart)
                Else
                    NT(iTComCt).Text = CommSettings.Name
                End If
            Else
                NT(iTComCt).Text = CommSettings.Name
            End If
            ' This terminal's entry, found by its old name: under Mono a double click on its status
            ' bar does not make it the active window.
            Windows(frmVELLENOTerminal.FindWindow(strCap).WinPtr).Name = ANSI_Win(iTComCt).Window.Name
            ActiveWindow.Name = ANSI_Win(iTComCt).Window.Name
            ' iApplyTo is a bit set. Bit 4 applies the settings to the group through the main form
            ' and then skips bit 2; bit 2 applies them to this window only; bit 1 also copies them
            ' into default slot 0. For example, 3 updates this window and the default, and 5
            ' updates the group and the default.
            If (iApplyTo And 4) = 4 Then
                frmVELLENOTerminal.ApplyNewCommSettings(False) 'apply to the group'
            ElseIf (iApplyTo And 2) = 2 Then
                Set_New_Comm_Settings(iTComCt)
            End If
            If (iApplyTo And 1) > 0 Then
                Set_New_Comm_Settings(0)
            End If
            DisplayCommSettings()

            ' The assistant panels and their menu check stay only when the device is DrvTyp.
            If Not (ANSI_Win(iTComCt).Device = AssistantTypes.DrvTyp) Then
                With frmVELLENOTerminal
                    .pnlPgmmgAssistant.Visible = False
                    .pnlConfigAssistant.Visible = False
                    .mnuAssistant.Checked = False
                End With
            End If
        End If
        ' Set_New_Comm_Settings closes the serial port when it reloads vellenoComm. This call
        ' reopens it, or reconnects the socket, to match the active window's stored flag.
        Connect_Comm(ANSI_Win(iActiveCom).Connected)
        frmVELLENOTerminal.Configure_Main_Menu(2)
    End Sub

    'iComm is the window whose settings are replaced by the ones held in CommSettings'
    Friend Sub Set_New_Comm_Settings(ByVal iComm As Integer)
        Dim iFgLen As Integer
        Dim iGrpCt As Integer
        Dim iFnkeyCt As Integer 'Function key index between 0 and 9'
        Dim response As MsgBoxResult = MsgBoxResult.Ok

        With ANSI_Win(iComm)
            ' Only this window and default slot 0 take the port, serial settings and IP addresses.
            ' Any other index keeps its own connection values and takes only the display, timing
            ' and key options below.
            If iTComCt = iComm Then 'if window is the user window, assign all values'
                .Port = CommSettings.Port
                .Settings = CommSettings.Settings
                .NICIPAddress = CommSettings.NICIPAddress
                .IPAddress = CommSettings.IPAddress
                .TCPIPEnabled = CommSettings.TCPIPEnabled
            ElseIf iComm = 0 Then 'if default window, clear its name and assign the port values'
                .Window.Name = ""
                .Port = CommSettings.Port
                .Settings = CommSettings.Settings
                .NICIPAddress = CommSettings.NICIPAddress
                .IPAddress = CommSettings.IPAddress
                .TCPIPEnabled = CommSettings.TCPIPEnabled
            End If
            .TranslateCR = CommSettings.TranslateCR
            .CRTranslate = CommSettings.CRTranslate
            .ControlHEX = CommSettings.ControlHEX
            .NotCRLF = CommSettings.NotCRLF
            .DisplayHEX = CommSettings.DisplayHEX
            .CharDelay = CommSettings.CharDelay
            .LineDelay = CommSettings.LineDelay
            .TCP_LineDelay = CommSettings.TCP_LineDelay
            .RTSActive = CommSettings.RTSActive
            .DTRActive = CommSettings.DTRActive
            ' Handles a change in the number of key groups. iFgLen marks the first group index
            ' that needs empty names and keys.
            If CommSettings.FuncGrpCt <> .FuncGrpCt Then
                ' Growing the count, or any change to slot 0, starts the new empty groups at the
                ' old count. Slot 0 never asks for confirmation, even when it shrinks.
                If CommSettings.FuncGrpCt > .FuncGrpCt Or iComm = 0 Then 'adds groups
                    iFgLen = .FuncGrpCt
                ElseIf CommSettings.FuncGrpCt < .FuncGrpCt Then 'window deletes groups
                    response = MDMsgBox("You are about to lose Function Keys Data." & vbNewLine &
                        "Continue?", MsgBoxStyle.OkCancel, "Function Keys", False, "")
                    ' After a confirmed shrink iFgLen is the new count, so the remaining groups
                    ' keep their keys. On Cancel the count stays, but the other settings
                    ' still apply.
                    iFgLen = CommSettings.FuncGrpCt
                End If
                ' On Cancel nothing in this block runs, so the count and the key arrays stay as
                ' they were. Upper bounds of count and count*10 leave each array one slot longer
                ' than the groups use.
                If response = MsgBoxResult.Ok Then
                    .FuncGrpCt = CommSettings.FuncGrpCt
                    ReDim Preserve .FuncGrpName(.FuncGrpCt)
                    ReDim Preserve .FuncKey(.FuncGrpCt * 10)
                    ' Only growth runs this loop. For example, going from 2 to 4 groups clears
                    ' names 2 and 3 and creates 20 new keys at indices 20 to 39. A shrink leaves
                    ' iFgLen equal to the new count, so the loop is skipped.
                    If iFgLen < .FuncGrpCt Then
                        For iGrpCt = iFgLen To .FuncGrpCt - 1
                            .FuncGrpName(iGrpCt) = ""
                            For iFnkeyCt = 0 To 9
                                .FuncKey(iGrpCt * 10 + iFnkeyCt) = New VELLENO_FUNC_KEY
                            Next
                        Next
                    End If
                End If
            End If
            .Device = CommSettings.Device
            .AutoName = CommSettings.AutoName
            .Font.Font = CommSettings.Font.Name
            .Font.Size = CommSettings.Font.Size
            .Font.Bold = CommSettings.Bold
            .Font.Italic = CommSettings.Italic
            .TabSize = CommSettings.TabSize
            .ForeColor = CommSettings.ForeColor.ToArgb
            .BackColor = CommSettings.BackColor.ToArgb
            .ScrollBars = CommSettings.ScrollBars
            .ScrollRows = CommSettings.ScrollRows
            .WordWrap = CommSettings.WordWrap
            'If the user is displaying this window, update it '
            If iComm > 0 Then
                vellenoComm.PortOpen = False
                vellenoComm.CommPort = .Port
                vellenoComm.Settings = .Settings
                vellenoComm.DTREnable = .DTRActive
                vellenoComm.RTSEnable = .RTSActive
                ' FKey_En is copied only inside this branch, so slot 0 never takes it from the
                ' dialog. DoEvents lets the strip finish its layout before its Top is read for the
                ' terminal height.
                If Not (CommSettings.FKey_En = .FKey_En) Then
                    .FKey_En = CommSettings.FKey_En
                    mnuFuncGrps.Items.Clear() 'holds the function key groups of this window'
                    If Not .FKey_En Then
                        tsFuncKeys.Visible = False
                        Application.DoEvents()
                        vellenoComm.Height = sbrTerminal.Top - 2
                        sbrTerminal.Items(1).Text = ""

                    Else
                        tsFuncKeys.Visible = True
                        Application.DoEvents()
                        vellenoComm.Height = tsFuncKeys.Top - 2
                        sbrTerminal.Items(1).Text = "1"

                    End If
                End If
                vellenoComm.WordWrap = .WordWrap
                vellenoComm.FontName = .Font.Font
                vellenoComm.FontSize = .Font.Size
                vellenoComm.FontBold = .Font.Bold
                vellenoComm.FontItalic = .Font.Italic
                vellenoComm.ctlForeColor = .ForeColor
                vellenoComm.ctlBackColor = .BackColor
                If .ScrollBars = 0 Then
                    vellenoComm.ScrollBars = .ScrollBars
                Else
                    vellenoComm.ScrollBars = .ScrollBars + 16
                End If
                vellenoComm.ScrollRows = .ScrollRows
                Fill_FG_Menu()
                DisplayCommSettings()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the group picker with entries of the form "Group n - name" for groups 0 to
    ''' FuncGrpCt - 1. mnuFuncGrps_ItemClicked reads the number back out of this text, so the two
    ''' must stay in step.
    ''' </summary>
    Private Sub Fill_FG_Menu()
        Dim iGrp As Integer
        With ANSI_Win(iTComCt)
            mnuFuncGrps.Items.Clear()

            For iGrp = 0 To .FuncGrpCt - 1
                mnuFuncGrps.Items.Add("Group " & (iGrp + 1).ToString & " - " & .FuncGrpName(iGrp))
            Next
        End With 'ANSI_Win
    End Sub

    ''' <summary>
    ''' Chooses an action by the label's current text. Set_Capture_Mode and Pause_Resume_Capture
    ''' write these exact strings, so renaming them in one place breaks this dispatch.
    ''' </summary>
    Private Sub tsslCapture_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslCapture.DoubleClick
        With tsslCapture
            Select Case .Text
                Case "Capture ON"
                    Pause_Resume_Capture(True)
                Case "Capture Paused"
                    Pause_Resume_Capture(False)
                Case "Capture"
                    Set_Capture_Mode(True)
            End Select
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Handles the keys that KeyPress does not send itself: Enter, LineFeed and Backspace go to the
    ''' device here, and unshifted F1 to F10 run their scripts. Nothing is sent while the window is
    ''' disconnected.
    ''' </summary>
    Private Sub vellenoComm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vellenoComm.KeyDown
        'enter, line feed and backspace detection'
        Dim iByte() As Byte = {0}
        On Error Resume Next 'if on menu Connect, a select link can/will fail'
        If ANSI_Win(iTComCt).Connected Then
            ' Marking these keys handled and suppressed below stops KeyPress from sending them a
            ' second time.
            If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.LineFeed) Or (e.KeyCode = Keys.Back) Then
                Write_TX("•")
                If ANSI_Win(iTComCt).TCPIPEnabled Then 'if Ethernet port'
                    ' The key code is sent as one byte: Enter is 13, LineFeed is 10 and Back is 8.
                    iByte(0) = CInt(e.KeyCode)
                    If Not (WinSock.Send(iByte)) Then
                        Connect_Comm(False)
                        MDMsgBox("Ethernet Error", MsgBoxStyle.Critical, "", False, "")
                    End If
                Else 'if not TCP/IP'
                    vellenoComm.Output = Chr(CInt(e.KeyCode))
                    ' On Error Resume Next above leaves a failed port write in Err. The window is
                    ' then disconnected and the error reported.
                    If Err.Number > 0 Then

                        Connect_Comm(False)
                        MDMsgBox("Comm Port Error", MsgBoxStyle.Critical, "", False, "")
                    Else
                        If e.KeyCode = Keys.Enter Then
                            ' TranslateCR adds a line feed after Enter only on a serial port. Over
                            ' TCP, Enter is sent as a carriage return alone.
                            If ANSI_Win(iTComCt).TranslateCR <> 0 Then
                                vellenoComm.Output = Chr(10)
                            End If
                        End If
                    End If

                End If
                e.SuppressKeyPress = True
                e.Handled = True
            Else
                If e.Shift = False Then
                    ' Maps the key codes to key numbers; for example, F4 becomes 4. Shifted
                    ' function keys are ignored here.
                    If (e.KeyCode >= Keys.F1) And (e.KeyCode <= Keys.F10) Then
                        Process_FKey(CInt(e.KeyCode) - CInt(Keys.F1) + 1)
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sends each typed character to the device. The only exception is Ctrl+C with text selected,
    ''' which copies the selection instead.
    ''' </summary>
    Private Sub vellenoComm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles vellenoComm.KeyPress
        Dim iByte() As Byte = {0}
        On Error Resume Next 'if on menu Connect, a select link can/will fail'
        'Ctrl+C copies the selection'
        If e.KeyChar = Chr(3) And vellenoComm.SelLength > 0 Then
            If vellenoComm.SelLength > 0 Then
                Clipboard.Clear() 'clear clipboard'
                Clipboard.SetText(strParseCopy(vellenoComm.SelText), TextDataFormat.Text)
                vellenoComm.SelLength = 0
            End If
        Else 'send other keys to comm port'
            If ANSI_Win(iTComCt).Connected Then
                Write_TX("•")
                If ANSI_Win(iTComCt).TCPIPEnabled Then 'if Ethernet port'
                    ' Starting a new exchange clears the display buffer, unless ProcessCharacters
                    ' is still drawing it.
                    If Not bProcessing Then ReDim bytData(0)
                    iByte(0) = Asc(e.KeyChar)
                    If Not (WinSock.Send(iByte)) Then
                        Connect_Comm(False)
                        MDMsgBox("Ethernet Error", MsgBoxStyle.Critical, "", False, "")
                    End If
                Else
                    vellenoComm.Output = e.KeyChar
                    If Err.Number > 0 Then
                        Connect_Comm(False)
                        MDMsgBox("Comm Port Error", MsgBoxStyle.Critical, "", False, "")
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

#Region "Comm Routines"
    ''' <summary>
    ''' Event 0 passes received bytes on to Process_Received_Data; event 2 reports line errors;
    ''' event 3 clears the connected flag after showing an error. Event 1 is accepted and ignored.
    ''' </summary>
    Private Sub vellenoComm_OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer) Handles vellenoComm.OnComm
        Dim bytComm() As Byte
        Dim strMsg As String = ""
        If iEvent = 0 Then 'Received Buffer is not Empty'
            ReDim bytComm(vellenoComm.InBufferCount)
            bytComm = vellenoComm.Input
            Process_Received_Data(bytComm)
        ElseIf iEvent = 2 Then  'Comm Port Error'
            If iEvent > 0 Then
                ' Known error types are turned into readable text. Any other type shows only its
                ' number.
                Select Case iEventType
                    Case 1
                        strMsg = "Input Buffer Overflow"
                    Case 8
                        strMsg = "Framing Error"
                    Case 2
                        strMsg = "Character Overrun"
                    Case 4
                        strMsg = "Parity Error"
                    Case 256
                        strMsg = "Output Buffer Full"
                End Select
                ' Only in factory mode; other users see no dialog for these errors. Answering Yes
                ' sets bIgnore, and the next disconnect in Connect_Comm clears it.
                If bFactory And Not bIgnore Then 'gives option to bypass subsequent error'
                    Dim response As System.Windows.Forms.DialogResult = _
                        CType(MDMsgBox("Error: " & iEventType.ToString & vbCrLf & strMsg, MsgBoxStyle.Information, "",
                        True, "Ignore Subsequent Errors"), System.Windows.Forms.DialogResult)
                    If response = System.Windows.Forms.DialogResult.Yes Then
                        bIgnore = True
                    End If
                End If
            End If
        ElseIf iEvent = 3 Then 'Modem Error
            If Err.Number > 0 Then MDMsgBox(Err.Description,
                    MsgBoxStyle.Information, "", False, "") : ANSI_Win(iTComCt).Connected = False : Exit Sub
        ElseIf iEvent = 1 Then  'Send Buffer is Empty'
        End If
    End Sub 'vellenoComm OnComm
#End Region
#Region "Delay and Send_To_Comm"

    ''' <summary>
    ''' Waits by restarting Timer1 and pumping messages until Timer1_Tick sets bDelayDone. Event
    ''' handlers, received data and key presses all run during the wait. The Process_FKey epilogue
    ''' also sets bDelayDone, which ends a wait still pending in an outer call. Values of zero or
    ''' less return at once, because a timer interval must be positive.
    ''' </summary>
    Friend Sub Delay_MSec(ByVal lMSec As Integer)
        'delay routine'
        If lMSec > 0 Then
            bDelayDone = False
            Timer1.Stop()
            Timer1.Interval = lMSec
            Timer1.Start()
            Do Until bDelayDone
                Application.DoEvents()
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Transmits a string over the active transport. With bDelay set, it paces output using the
    ''' window's delay settings. The "•" marks transmit activity until Timer5 clears it.
    ''' </summary>
    Friend Sub Send_To_Comm(ByVal strData As String, ByVal bDelay As Boolean)
        Dim iByte() As Byte = {0}
        Dim iLine As Integer 'line delay in ms'
        Dim iChar As Short
        Dim lResend As Integer
        Dim strChar As String
        Dim lCharDelay As Short
        On Error Resume Next
        If strData.Length > 0 Then
            Write_TX("•")
            ' Each transport has its own line delay setting.
            If ANSI_Win(iTComCt).TCPIPEnabled Then
                iLine = ANSI_Win(iTComCt).TCP_LineDelay
            Else
                iLine = ANSI_Win(iTComCt).LineDelay
            End If
            'sends to comm, till completion of template is complete if bAddDelay is set to true'
            'in frmVELLENOTerminal.CreateAllTemplates()'
            If bAddDelay Then
                If ANSI_Win(iTComCt).TCPIPEnabled Then
                    iLine += (500 - ANSI_Win(iTComCt).TCP_LineDelay)
                Else
                    iLine += (500 - ANSI_Win(iTComCt).LineDelay)
                End If
                bAddDelay = False
            End If
            If ANSI_Win(iTComCt).TCPIPEnabled Then
                ' Converts the string with the encoding GetEncoding(0) returns, one byte per
                ' character for single-byte code pages.
                iByte = Encoding.GetEncoding(0).GetBytes(strData)
                ' The condition calls Send again on every check. The first two failures only count
                ' up; a third failure disconnects and reports an error.
                Do Until Not (WinSock.Send(iByte) = False And lResend < 3) 'retry up to 3 times'
                    lResend += 1
                    If lResend = 3 Then
                        Connect_Comm(False)
                        MDMsgBox("Ethernet Error", MsgBoxStyle.Critical, "", False, "")
                        Exit Sub
                    End If
                Loop
                ' Over TCP the whole string goes in one send, followed by a single TCP_LineDelay
                ' wait when bDelay is set.
                If bDelay Then
                    Delay_MSec(ANSI_Win(iTComCt).TCP_LineDelay)
                End If
            Else 'if comm port'
                ' On a serial port, characters are written one at a time so that delays can go
                ' between them. A failed write reports the error and drops the rest of the string,
                ' but leaves the port open.
                For iChar = 1 To strData.Length 'transmit each character'
                    lResend = 0
                    strChar = Mid(strData, iChar, 1)
                    vellenoComm.Output = strChar
                    If Err.Number > 0 Then
                        MDMsgBox(Err.Description, MsgBoxStyle.Information, "", False, "")
                        On Error GoTo 0
                        Exit Sub
                    End If
                    If bDelay Then
                        If Not (ANSI_Win(iTComCt).TCPIPEnabled) Then
                            ' After each strTerminator character the wait is the line delay plus
                            ' 10 ms; after every other character it is CharDelay. For example,
                            ' with CharDelay 5 and LineDelay 40, "AB" followed by the terminator
                            ' waits 5, 5 and then 50 ms.
                            If strChar = strTerminator Then 'use line delay after the terminator'
                                If iLine > 0 Then Delay_MSec(iLine + 10)
                            Else
                                If ANSI_Win(iTComCt).CharDelay > 0 Then
                                    Delay_MSec(ANSI_Win(iTComCt).CharDelay)
                                End If
                            End If
                        End If
                    End If
                Next iChar
            End If
        End If
        On Error GoTo 0
    End Sub

#End Region
    ''' <summary>
    ''' Clears the message that Write_Msg set. Process_FKey disables and re-enables this timer to
    ''' restart the countdown for each repeat message.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        'Timer3 clears the message set in Write_Msg'
        Timer3.Stop()

        Write_Msg("")
        tsslMsg.ToolTipText = "Messages"
    End Sub

    ''' <summary>
    ''' Opens or closes the transport chosen by TCPIPEnabled, and always ends with the stored
    ''' Connected flag matching the result. On Error Resume Next lets a failed step fall through to
    ''' those flag and label updates.
    ''' </summary>
    Public Sub Connect_Comm(ByVal bConnect As Boolean)
        On Error Resume Next
        If bConnect Then 'connect'

            If ANSI_Win(iTComCt).TCPIPEnabled Then
                ' Before a TCP connect, the serial port is closed and any existing socket is
                ' dropped, so only one transport is open at a time.
                If vellenoComm.PortOpen Then vellenoComm.PortOpen = False
                If WinSock.IsConnected Then WinSock.Disconnect(False)
                ' Port 0 on the local endpoint lets the system pick the local port on the chosen
                ' network card's address.
                EndPt = New IPEndPoint(IPAddress.Parse(ANSI_Win(iTComCt).NICIPAddress), 0)
                WinSock.Bind(EndPt)
                ' The remote side is always reached on port 503 at the stored IP address.
                EndPt = New IPEndPoint(IPAddress.Parse(ANSI_Win(iTComCt).IPAddress), 503)
                If WinSock.Connect(EndPt) Then
                    WinSock.SynchronizingObject = Me
                    ' Waits 2 seconds while pumping messages, then uses IsConnected to decide
                    ' whether the connection took hold.
                    Delay_MSec(2000)
                    If Not WinSock.IsConnected Then
                        MDMsgBox("""" & ANSI_Win(iTComCt).Window.Name & """" & " did not connect", MsgBoxStyle.Exclamation, "", False, "")
                        ANSI_Win(iTComCt).Connected = False
                    Else
                        ANSI_Win(iTComCt).Connected = True
                        Write_Msg("")
                        ' bInitConn is a one-shot. After the first successful connect, this fixed
                        ' string is sent 500 ms later without any pacing delays.
                        If bInitConn Then
                            bInitConn = False
                            Delay_MSec(500)
                            Send_To_Comm(Chr(132) & ":INI", False)
                        End If
                    End If
                Else
                    MDMsgBox("""" & ANSI_Win(iTComCt).Window.Name & """" & " did not connect", MsgBoxStyle.Exclamation, "", False, "")
                    ANSI_Win(iTComCt).Connected = False
                End If
            Else
                ' An already open port is left alone, and the flag is then left as it was.
                ' Otherwise the flag copies whatever PortOpen reports after the open attempt.
                If Not vellenoComm.PortOpen Then
                    vellenoComm.PortOpen = True
                    ANSI_Win(iTComCt).Connected = vellenoComm.PortOpen
                End If
            End If

            ' Timers 4 and 5 clear the receive and transmit activity marks. They run only while
            ' connected.
            If Not (ANSI_Win(iTComCt).Connected) Then
                tsslPortConnect.Text = "Port Closed"
                Timer4.Stop()
                Timer5.Stop()
            Else
                tsslPortConnect.Text = "Port Open"
                Timer4.Start()
                Timer5.Start()
            End If
        Else 'disconnect'
            ' Disconnecting brings back the factory error dialogs that bIgnore suppressed, and
            ' blanks both activity marks.
            bIgnore = False 'no skip errors
            If ANSI_Win(iTComCt).TCPIPEnabled Then
                WinSock.Disconnect(False)
            Else
                vellenoComm.PortOpen = False
            End If

            ANSI_Win(iTComCt).Connected = False
            tsslPortConnect.Text = "Port Closed"
            Timer4.Stop()
            Timer5.Stop()
            Application.DoEvents()
            Write_RX("")
            Write_TX("")

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Ends the current Delay_MSec wait.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        bDelayDone = True
    End Sub

    Public Delegate Sub WriteRXDelegate(ByVal strMsg As String)
    ''' <summary>
    ''' Handlers that may run on a thread other than the UI thread call this. It marshals itself
    ''' onto the UI thread with Invoke before touching the label. Write_TX and Write_Msg below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub Write_RX(ByVal strMsg As String)
        If Me.sbrTerminal.InvokeRequired Then
            Dim d As New WriteRXDelegate(AddressOf Write_RX)
            Me.Invoke(d, New Object() {strMsg})
        Else
            tsslRx.Text = strMsg
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        Write_RX("")

    End Sub


    Public Delegate Sub WriteTXDelegate(ByVal strMsg As String)
    Private Sub Write_TX(ByVal strMsg As String)
        If Me.sbrTerminal.InvokeRequired Then
            Dim d As New WriteTXDelegate(AddressOf Write_TX)
            Me.Invoke(d, New Object() {strMsg})
        Else
            tsslTx.Text = strMsg
        End If
    End Sub

    Public Delegate Sub WriteMsgDelegate(ByVal strMsg As String)
    Private Sub Write_Msg(ByVal strMsg As String)
        If Me.sbrTerminal.InvokeRequired Then
            Dim d As New WriteMsgDelegate(AddressOf Write_Msg)
            Me.Invoke(d, New Object() {strMsg})
        Else
            tsslMsg.Text = strMsg
        End If
    End Sub

    Private Sub Timer5_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer5.Tick
        Write_TX("")
    End Sub
    'used for all inputmodes'
    Private Function strByteArray_To_String(ByVal bytArray() As Byte) As String
        Dim lCt As Integer
        Dim strLine As String = ""
        For lCt = 0 To bytArray.Length - 1  'copy the message text, null characters skipped'
            If bytArray(lCt) > 0 Then strLine = strLine + Chr(bytArray(lCt))
        Next
        Return strLine
    End Function
    ''' <summary>
    ''' Draws bytData on the terminal one byte at a time. Control codes and chosen byte ranges can
    ''' be shown as hex tokens, and a carriage return can be followed by a line feed.
    ''' </summary>
    Private Sub ProcessCharacters()
        'Process each character for control codes and CR/LF issues on screen'
        Dim iBreakdownLine(1) As Byte 'divides the bytArray into characters to be tested'
        Dim lCt As Long
        Try
            lCt = 0
            Write_RX("•")
            If bFactory Then BufferCharacters += bytData.Length ' this is used only for debugging'

            bProcessing = True 'Flag on during execution of this loop'

            ' The bound is read again on every pass, so bytes that Process_Received_Data appends
            ' during DoEvents are drawn in this same run.
            Do Until lCt > bytData.Length - 1
                ' A fresh two-byte array is made for each byte. The second byte stays zero unless
                ' CR translation adds a line feed.
                ReDim iBreakdownLine(1)
                iBreakdownLine(0) = bytData(lCt)
                lCt += 1
                Select Case iBreakdownLine(0)
                    Case Asc(Chr(0)) 'omit null chars'
                    Case Asc(Chr(10)) 'line feed'
                        ' With ControlHEX on and NotCRLF zero, a line feed is shown as a token;
                        ' for example, byte 10 shows as "<0A>". With NotCRLF set, line feeds still
                        ' act as line breaks.
                        If ANSI_Win(iTComCt).ControlHEX <> 0 Then
                            If ANSI_Win(iTComCt).NotCRLF = 0 Then
                                vellenoComm.Disp = Encoding.GetEncoding(0).GetBytes("<" & Hex(iBreakdownLine(0)).PadLeft(2, "0"c) & ">")
                            Else
                                vellenoComm.Disp = iBreakdownLine
                            End If
                        Else
                            vellenoComm.Disp = iBreakdownLine
                        End If
                        ' In factory mode with line counting on, each line feed updates the line
                        ' and character counts in the message label.
                        If bFactory And bLineCharCT Then 'if constrained count lines, update the counter'
                            BufferLines += 1
                            Write_Msg(BufferLines.ToString & " : " & BufferCharacters.ToString)
                        End If
                    Case Asc(Chr(13)) 'carriage return'
                        If ANSI_Win(iTComCt).ControlHEX <> 0 Then
                            If ANSI_Win(iTComCt).NotCRLF = 0 Then
                                vellenoComm.Disp = Encoding.GetEncoding(0).GetBytes("<" & Hex(iBreakdownLine(0)).PadLeft(2, "0"c) & ">")

                            Else
                                ' ReDim Preserve grows the array to three bytes, so the carriage
                                ' return is drawn followed by a line feed.
                                If iBreakdownLine(0) = 13 And ANSI_Win(iTComCt).CRTranslate <> 0 Then
                                    ReDim Preserve iBreakdownLine(2)
                                    iBreakdownLine(1) = 10
                                End If
                                vellenoComm.Disp = iBreakdownLine
                            End If
                        Else
                            If iBreakdownLine(0) = 13 And ANSI_Win(iTComCt).CRTranslate <> 0 Then
                                ReDim Preserve iBreakdownLine(2)
                                iBreakdownLine(1) = 10
                            End If
                            vellenoComm.Disp = iBreakdownLine
                        End If
                    ' Select Case takes the first Case that matches, so 0, 10 and 13 never reach
                    ' this range.
                    Case 0 To 31 'other control codes (not 0, 10 nor 13)'
                        If ANSI_Win(iTComCt).ControlHEX <> 0 Then
                            vellenoComm.Disp = Encoding.GetEncoding(0).GetBytes("<" & Hex(iBreakdownLine(0)).PadLeft(2, "0"c) & ">")
                        Else
                            vellenoComm.Disp = iBreakdownLine
                        End If
                    Case 32 To 255 'displayable Characters'
                        ' DisplayHEX bit 1 turns bytes 32 to 127 into hex tokens, and bit 2 does
                        ' the same for 128 to 255. For example, with DisplayHEX 2, byte 200 shows
                        ' as "<C8>" and byte 65 shows as "A".
                        If (iBreakdownLine(0) < 128 And (ANSI_Win(iTComCt).DisplayHEX And 1) = 1) Or
                           (iBreakdownLine(0) >= 128 And (ANSI_Win(iTComCt).DisplayHEX And 2) = 2) Then
                            vellenoComm.Disp = Encoding.GetEncoding(0).GetBytes("<" & Hex(iBreakdownLine(0)).PadLeft(2, "0"c) & ">")
                        Else
                            vellenoComm.Disp = iBreakdownLine
                        End If
                End Select
                ' Pumping messages after each byte keeps the window responsive and lets new data
                ' be appended while the loop runs.
                Application.DoEvents()
            Loop
            bProcessing = False 'lock off until operation completes'
        Catch eX As Exception
            MDMsgBox(eX.Message, MsgBoxStyle.OkOnly, "", False, "")
        End Try
    End Sub
    '****             Process_Received_Data()	         ****
    Private Sub Process_Received_Data(ByRef bytComm() As Byte)
        Dim iCt As Integer
        Dim lCount As Long
        Dim lIBufferCt As Long
        Try
            Select Case iInputMode
                Case enumAnsiInputModes.ReMap
                    Write_RX("•")
                    strReMap_Response &= strByteArray_To_String(bytComm) 'method defined above

                Case enumAnsiInputModes.RunPgm
                    Write_RX("•")
                    strRunPgm_Response = strByteArray_To_String(bytComm)

                Case enumAnsiInputModes.Terminal
                    iCt = 0
                    If bytComm.Length > 0 Then 'received some characters'
                        ' A first byte of 146 is handled as a prompt. The packet is never
                        ' displayed or captured. The inner Try absorbs index errors when the
                        ' packet is shorter than five bytes.
                        If bytComm(0) = 146 Then 'Ethernet password prompt'
                            Try
                                If bytComm(2) = 79 And bytComm(3) = 79 And bytComm(4) = 66 Then
                                    MsgBox("Ethernet unit is Cyber Security enabled and a password must be established before operation. See Ethernet Interface utility for details.",
                                           MsgBoxStyle.Critical, "Password not set")
                                End If
                            Catch ex As Exception
                            End Try
                            Exit Sub
                        End If
                        'beginning of capture'
                        If bCapture_OK Then
                            fsCapture.Write(bytComm, 0, bytComm.Length)
                            If Err.Number <> 0 Then MDMsgBox(Err.Description, MsgBoxStyle.Exclamation, "File Error", False, "")
                        End If

                        ' When idle, the chunk becomes the whole buffer and is drawn now.
                        ' Otherwise it is appended for the running ProcessCharacters loop to pick
                        ' up.
                        If Not bProcessing Then
                            bytData = bytComm.Clone
                            ProcessCharacters()
                        Else
                            lIBufferCt = bytData.Length
                            lCount = 0

                            ' The new upper bound leaves one extra element at the end. For
                            ' example, 3 buffered and 2 received bytes give 6 elements, with the
                            ' two new bytes at indices 3 and 4 and a zero at index 5, which
                            ' ProcessCharacters skips as a null.
                            ReDim Preserve bytData(bytData.Length + bytComm.Length)
                            Do While lIBufferCt < bytData.Length - 1
                                bytData(lIBufferCt) = bytComm(lCount)
                                lIBufferCt += 1
                                lCount += 1
                            Loop

                        End If
                        If Err.Number <> 0 Then bUpDnLd_Cancel = True
                        Application.DoEvents()
                    End If

                Case enumAnsiInputModes.WriteReg 'no responses for now'

            End Select
        Catch ex As Exception
            MsgBox(ex.ToString) 'used for debugging only'
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Mouse down on any of the ten key buttons makes this terminal the active window, as GotFocus
    ''' does, and stores the button's Tag for the key editor. A right click opens the editor modally
    ''' and then rebuilds the group menu.
    ''' </summary>
    Private Sub tsbFK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbF1.MouseDown, tsbF2.MouseDown, tsbF3.MouseDown, tsbF4.MouseDown,
                tsbF5.MouseDown, tsbF6.MouseDown, tsbF7.MouseDown, tsbF8.MouseDown, tsbF9.MouseDown, tsbF10.MouseDown

        iActiveCom = iTComCt
        With ActiveWindow
            .Name = Me.Text
            .Pointer = iActiveCom
            .Type = enumWindowTyp.VELLENO
        End With
        If bLoaded Then frmVELLENOTerminal.Configure_Main_Menu(2)
        'Key index value, used by the Function Keys form
        iFunc_Index = CInt(sender.tag)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then 'right click edits the keys'
            frmFuncKeys.ShowDialog(Me)
            Fill_FG_Menu()
        End If

    End Sub

    ''' <summary>
    ''' Only a left click runs a key. The button's Tag must hold its key number, 1 to 10.
    ''' </summary>
    Private Sub tsbF1_10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbF1.MouseUp, tsbF2.MouseUp, tsbF3.MouseUp, tsbF4.MouseUp,
         tsbF5.MouseUp, tsbF6.MouseUp, tsbF7.MouseUp, tsbF8.MouseUp, tsbF9.MouseUp, tsbF10.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Process_FKey(CInt(sender.tag)) 'the button tag holds the key number'
        End If
    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard with line endings converted by strParseCopy, then
    ''' clears the selection.
    ''' </summary>
    Private Sub copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copy.Click

        If vellenoComm.SelLength > 0 Then
            Clipboard.Clear() 'clear clipboard'
            Clipboard.SetText(strParseCopy(vellenoComm.SelText), TextDataFormat.Text)
            vellenoComm.SelLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Pasted text goes through strParsePaste and then through Send_To_Comm with bDelay set, so the
    ''' character and line delays apply to it.
    ''' </summary>
    Private Sub paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles paste.Click
        If Clipboard.ContainsText Then
            Send_To_Comm(strParsePaste(Clipboard.GetText), True)
        End If
    End Sub

    ''' <summary>
    ''' Puts a carriage return before every line feed. For example, "a" LF "b" becomes "a" CR LF
    ''' "b".
    ''' </summary>
    Private Function strParseCopy(ByVal strTerm As String) As String
        Dim iC As Integer
        Dim STR_Parsed As String = ""
        'insert a CR before every LF'
        If strTerm.Length > 0 Then
            For iC = 1 To strTerm.Length
                If Mid(strTerm, iC, 1) = Chr(10) Then STR_Parsed &= Chr(13)
                STR_Parsed &= Mid(strTerm, iC, 1)
            Next
        End If
        Return STR_Parsed
    End Function

    ''' <summary>
    ''' For example, "A 'note" CR LF "B" becomes "A " CR "B". The comment is removed, the line break
    ''' becomes one CR, and no CR is added at the end unless the text ends with a line break.
    ''' </summary>
    Private Function strParsePaste(ByVal strTerm As String) As String
        'called from paste_Click above'
        'CRLF, CR and LF become CR; text after a comment symbol is dropped up to the line end'

        Dim iC As Integer
        Dim bRem As Boolean
        Dim strBuildLine As String = ""
        Dim STR_Parsed As String = ""
        Dim strChar As String = ""
        bRem = False

        If strTerm.Length > 0 Then
            For iC = 1 To strTerm.Length
                ' Changing the For counter here skips the LF of the pair, so CRLF counts as one
                ' break. Breaks given as CRLF or as a lone LF are dropped while nothing has been
                ' kept yet.
                If Mid(strTerm, iC, 2) = vbCrLf Then
                    If STR_Parsed.Length > 0 Then STR_Parsed &= Chr(13)
                    strBuildLine = "" : bRem = False : iC += 1
                ElseIf Mid(strTerm, iC, 1) = Chr(13) Then
                    STR_Parsed &= Chr(13)
                    strBuildLine = "" : bRem = False
                ElseIf Mid(strTerm, iC, 1) = Chr(10) Then
                    If STR_Parsed.Length > 0 Then STR_Parsed &= Chr(13)
                    strBuildLine = "" : bRem = False
                Else 'if comment symbol is found, the rest of the line is discarded'
                    strChar = Mid(strTerm, iC, 1)
                    ' Every apostrophe counts as a comment marker, even one inside quotes. bRem
                    ' stays set until the next line break.
                    If strChar = "'" Or bRem Then
                        bRem = True 'use to throw characters out of the parsed string'
                    Else
                        STR_Parsed &= strChar 'place character into string to be pasted'
                    End If
                    strChar = ""
                End If
            Next
        End If
        Return STR_Parsed
    End Function

    ''' <summary>
    ''' Empties the terminal display only; nothing is sent to the device.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clear.Click
        vellenoComm.ctlText = ""
    End Sub

    Private Sub selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectall.Click
        vellenoComm.SelStart = 0
        vellenoComm.SelLength = vellenoComm.ctlText.Length
    End Sub

    ''' <summary>
    ''' Shows the current group's ten key captions and tooltips, marks the group number in the
    ''' status bar, and adds the group name to the window caption.
    ''' </summary>
    Friend Sub Fill_Func_Keys()
        On Error Resume Next
        Dim iKeyNum As Integer
        Dim iGrp As Integer
        Dim oWin As VELLENO_ANSI_WINDOW = ANSI_Win(iTComCt)
        ' ReDim without Preserve sets every group variable back to zero each time this runs,
        ' including every group switch from the menu.
        ReDim dVariable(oWin.FuncGrpCt)
        iGrp = oWin.FuncGrp - 1
        tsslFGrp.Text = oWin.FuncGrp.ToString
        If oWin.FuncGrpName(iGrp).Length > 0 Then
            tsslFGrp.ToolTipText = oWin.FuncGrpName(iGrp)
        Else
            tsslFGrp.ToolTipText = "Function Key Group Number " & oWin.FuncGrp.ToString
        End If
        If oWin.FKey_En Then
            ' Keeps the first Window.Name.Length characters of the caption and replaces any old "
            ' :: " suffix with the current group name.
            NT(iTComCt).Text = Mid(NT(iTComCt).Text, 1, ANSI_Win(iTComCt).Window.Name.Length) & " :: " & oWin.FuncGrpName(iGrp)
        End If
        ' Keys are stored ten per group, starting at (FuncGrp - 1) * 10. For example, group 2 uses
        ' indices 10 to 19.
        iKeyNum = iGrp * 10

        ' A key with no caption shows its default F name in gray; a key with a caption shows it in
        ' black. The tooltip always shows the key's script.
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF1.Text = "F1"
            tsbF1.ForeColor = Color.Gray
        Else
            tsbF1.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF1.ForeColor = Color.Black
        End If
        tsbF1.ToolTipText = "(F1) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF2.Text = "F2"
            tsbF2.ForeColor = Color.Gray
        Else
            tsbF2.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF2.ForeColor = Color.Black
        End If
        tsbF2.ToolTipText = "(F2) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF3.Text = "F3"
            tsbF3.ForeColor = Color.Gray
        Else
            tsbF3.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF3.ForeColor = Color.Black
        End If
        tsbF3.ToolTipText = "(F3) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF4.Text = "F4"
            tsbF4.ForeColor = Color.Gray
        Else
            tsbF4.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF4.ForeColor = Color.Black
        End If
        tsbF4.ToolTipText = "(F4) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF5.Text = "F5"
            tsbF5.ForeColor = Color.Gray
        Else
            tsbF5.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF5.ForeColor = Color.Black
        End If
        tsbF5.ToolTipText = "(F5) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF6.Text = "F6"
            tsbF6.ForeColor = Color.Gray
        Else
            tsbF6.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF6.ForeColor = Color.Black
        End If
        tsbF6.ToolTipText = "(F6) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF7.Text = "F7"
            tsbF7.ForeColor = Color.Gray
        Else
            tsbF7.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF7.ForeColor = Color.Black
        End If
        tsbF7.ToolTipText = "(F7) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF8.Text = "F8"
            tsbF8.ForeColor = Color.Gray
        Else
            tsbF8.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF8.ForeColor = Color.Black
        End If
        tsbF8.ToolTipText = "(F8) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF9.Text = "F9"
            tsbF9.ForeColor = Color.Gray
        Else
            tsbF9.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF9.ForeColor = Color.Black
        End If
        tsbF9.ToolTipText = "(F9) " & oWin.FuncKey(iKeyNum).Data

        iKeyNum += 1
        If oWin.FuncKey(iKeyNum).Caption = "" Then
            tsbF10.Text = "F10"
            tsbF10.ForeColor = Color.Gray
        Else
            tsbF10.Text = oWin.FuncKey(iKeyNum).Caption
            tsbF10.ForeColor = Color.Black
        End If
        tsbF10.ToolTipText = "(F10) " & oWin.FuncKey(iKeyNum).Data
        oWin = Nothing

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Focusing the window first lets the menu open on the first click. The menu is placed a third
    ''' of the way across and halfway down the active window, offset by the main form's position.
    ''' </summary>
    Private Sub tsslFGrp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsslFGrp.MouseDown
        NT(iTComCt).Focus() 'gets focus so the menu opens on the first click'
        Application.DoEvents()
        mnuFuncGrps.Show(CInt(frmVELLENOTerminal.Left + NT(iActiveCom).Left + (NT(iActiveCom).Width / 3)),
            CInt(frmVELLENOTerminal.Top + NT(iActiveCom).Top + (NT(iActiveCom).Height / 2)))
    End Sub

    ''' <summary>
    ''' Reads the group number back from text built by Fill_FG_Menu. For example, "Group 3 - Axis"
    ''' gives Mid from the first space, "3 - Axis", and Val reads 3.
    ''' </summary>
    Private Sub mnuFuncGrps_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuFuncGrps.ItemClicked
        Dim strFG As String = e.ClickedItem.Text
        ANSI_Win(iTComCt).FuncGrp = CInt(Val(Mid(strFG, InStr(strFG, " ") + 1)))
        Fill_Func_Keys()
    End Sub
    ''' <summary>
    ''' Runs key iFKey of the current group as a script. Plain characters are gathered and sent when
    ''' a control character appears or the script ends. ^ starts a command, and characters inside
    ''' double quotes are taken literally. A press while any key script is running on this window
    ''' only asks that script to stop.
    ''' </summary>
    Private Sub Process_FKey(ByVal iFKey As Integer)
        'process the data string of a function key'
        'To repeat 3 times use ^r3, a delay of 2.5 s use ^d2500'
        '^n"text" displays text in the terminal, ^f n pushes key n, ^v works on the group variable'

        Dim bQ As Boolean 'ascii Quote character state'
        Dim bNewLn As Boolean
        Dim bSemiQuote As Boolean 'set when ;" ends a displayed string without a new line'
        Dim iParChar As Integer 'character following the ^ command character'
        Dim iOp As Integer 'operator character of a ^v command'
        Dim iKeyLoc As Integer
        Dim iKey As Integer
        Dim strDelay As String
        Dim bytParse() As Byte 'a byte array for chars to be displayed'
        Dim fgKey As VELLENO_FUNC_KEY = New VELLENO_FUNC_KEY 'stores the key while a nested key is pushed'
        Dim fgRepeat As New VELLENO_FUNC_REPEAT 'stores repeat values while a nested key is pushed'
        Dim lRepeat(5) As Long 'array to hold original counts for restore'
        Dim iVar As Integer 'current character of the key data'
        Dim iLvl As Integer 'repeat level index'
        Dim lMin As Integer
        Dim dPrecision As Double
        Dim random As System.Random = New System.Random()
        Dim sign As Double = 1.0
        Dim strAddKey As String
        Dim strLine As String = ""
        Dim bInt As Boolean = False
        Dim iSel_Func_Key As Integer
        Dim iLoop As Integer
        fgRepeat.Repeat = False : fgRepeat.RepeatNum = 0 : fgRepeat.RepeatCt = {0, 0, 0, 0, 0, 0}
        bSemiQuote = False
        On Error Resume Next
        ' A script that is running has FuncRepeat.Repeat set. Setting bFuncAbort makes its loop
        ' leave at its next character.
        If ANSI_Win(iTComCt).FuncRepeat.Repeat Then
            bFuncAbort = True 'a press while a key runs stops the running key'
        Else
            With ANSI_Win(iTComCt).FuncRepeat
                ' Runs only while connected and outside a ^p, ^m or ^d wait. lFuncOrigin counts
                ' this call until the epilogue below.
                If ANSI_Win(iTComCt).Connected And Not bProcessWait Then
                    iSel_Func_Key = ANSI_Win(iTComCt).FuncGrp
                    lFuncOrigin += 1
                    bNewLn = False
                    If Not (.Repeat) Then
                        lMin = 0

                        ' The pressed button shows in bold while its script runs, and is set back
                        ' to regular in the epilogue.
                        Select Case iFKey
                            Case 1
                                tsbF1.Font = New Font(tsbF1.Font, FontStyle.Bold)
                            Case 2
                                tsbF2.Font = New Font(tsbF2.Font, FontStyle.Bold)
                            Case 3
                                tsbF3.Font = New Font(tsbF3.Font, FontStyle.Bold)
                            Case 4
                                tsbF4.Font = New Font(tsbF4.Font, FontStyle.Bold)
                            Case 5
                                tsbF5.Font = New Font(tsbF5.Font, FontStyle.Bold)
                            Case 6
                                tsbF6.Font = New Font(tsbF6.Font, FontStyle.Bold)
                            Case 7
                                tsbF7.Font = New Font(tsbF7.Font, FontStyle.Bold)
                            Case 8
                                tsbF8.Font = New Font(tsbF8.Font, FontStyle.Bold)
                            Case 9
                                tsbF9.Font = New Font(tsbF9.Font, FontStyle.Bold)
                            Case 10
                                tsbF10.Font = New Font(tsbF10.Font, FontStyle.Bold)
                        End Select

                        ' Marks the script as running. This is also what turns later presses into
                        ' abort requests.
                        .Repeat = True
                        For iLoop = 0 To 4 : lRptCT(iLoop) = 0 : Next iLoop
                        ' For example, group 2 and F3 give index 12.
                        iKeyLoc = ((ANSI_Win(iTComCt).FuncGrp - 1) * 10) + (iFKey - 1) 'ANSI window and function key index'
                        iKey = ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data.Length 'number of key data characters'

                        If iKey > 0 Then
                            For iLoop = 1 To iKey

                                ' Pumping messages before each character lets an abort press or
                                ' closing the window take effect. Closing the window stops the
                                ' script at once, without the epilogue.
                                Application.DoEvents()
                                If Not bLoaded Then Exit Sub 'if function executing as window is closing, quick exit'

                                If Not .Repeat Or bFuncAbort Then
                                    Write_Msg("")
                                    tsslMsg.ToolTipText = ""
                                    iRptFKey = 0
                                    Exit For
                                Else
                                    iVar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)))
                                End If

                                If iVar = 94 And Not bQ Then '^ starts a command'
                                    If iLoop + 1 <= iKey Then 'decide if ^ is the last in the sequence'
                                        iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                            iLoop + 1, 1)))
                                        ' "^^" is not a command. With bNewLn set and iVar still
                                        ' 94, one "^" is kept and the second is skipped.
                                        If Not (iParChar = 94) Then
                                            Select Case iParChar
                                                ' ^c starts capturing to Capture.txt under
                                                ' strUser_Dir when no file name is set yet. ^o stops
                                                ' capturing.
                                                Case 99    'c = Start Capture'
                                                    If Not bCapture_OK Then
                                                        If Len(strCAPT_FileName) = 0 Then
                                                            'strUser_Dir is user name data directory'
                                                            strCAPT_FileName = strUser_Dir & "\Capture.txt"
                                                        End If
                                                        Set_Capture_Mode(True)
                                                    End If
                                                Case 111   'o = End Capture'
                                                    Set_Capture_Mode(False)
                                                ' ^e1 stores the time since midnight in seconds, and
                                                ' ^e0 turns it into elapsed time and shows it. Any
                                                ' other character after ^e shows the stored value,
                                                ' and that character is then processed normally
                                                ' because iLoop steps back one.
                                                Case 101 'e = timer'
                                                    iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                            iLoop + 2, 1)))
                                                    iLoop += 1
                                                    If iParChar = 48 Then 'finished timing'
                                                        ANSI_Win(iTComCt).Time = DateAndTime.Timer - ANSI_Win(iTComCt).Time
                                                        Write_Msg(Format(ANSI_Win(iTComCt).Time, "0.000 Sec"))
                                                    ElseIf iParChar = 49 Then 'start timing'
                                                        ANSI_Win(iTComCt).Time = DateAndTime.Timer
                                                    Else
                                                        Write_Msg(Format(ANSI_Win(iTComCt).Time, "0.000 Sec"))
                                                        iLoop -= 1
                                                    End If
                                                ' ^t pushes key k of terminal w, written ^tw,k. The
                                                ' nested call runs to completion before this script
                                                ' continues. For example, with "^t2,3X", iLoop ends
                                                ' on X, which is then processed as normal.
                                                Case 116 't = push a function key of another window'
                                                    iLoop += 2 : strDelay = "0"
                                                    If iLoop <= iKey Then
                                                        iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                iLoop, 1)))
                                                        Do While (iParChar >= 48 And iParChar <= 57)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(
                                                                    Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    iSelected_Func = Math.Abs(CInt(strDelay))
                                                    strDelay = "0"
                                                    If iParChar = Asc(",") Then
                                                        iLoop += 1 'move past the comma to the function key #'
                                                        iParChar =
                                                            CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                            iLoop, 1)))
                                                        Do While (iParChar >= 48 And iParChar <= 57)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(
                                                                    Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    iFuncKeyNum = Math.Abs(CInt(strDelay))
                                                    If iSelected_Func > 0 And iFuncKeyNum > 0 Then
                                                        NT(iSelected_Func).CTLt.Process_FKey(iFuncKeyNum)
                                                    End If
                                                    iLoop -= 2
                                                ' ^n shows text locally without sending it. For
                                                ' example, ^n"Hi" draws "Hi" and a new line. Inside
                                                ' the quotes, ^c, ^d, ^t and ^A to ^Z are expanded,
                                                ' and ;" ends the text without a new line.
                                                Case 110 'n = display a string in the terminal'
                                                    bSemiQuote = False
                                                    iLoop += 2
                                                    If iLoop <= iKey Then
                                                        iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)))
                                                        If iParChar = 34 Then 'opening quote'
                                                            iLoop += 1
                                                            Do While iLoop < iKey
                                                                iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)))
                                                                If iParChar = 94 Then '^'
                                                                    iLoop += 1
                                                                    iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)))
                                                                    Select Case iParChar
                                                                        Case 99  ' c = note counter'
                                                                            ' The character after ^c picks the action: + adds
                                                                            ' one and prints, - subtracts one and prints, z
                                                                            ' zeroes without printing, and anything else prints
                                                                            ' the current value.
                                                                            Select Case Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop + 1, 1)
                                                                                Case "+"
                                                                                    iNoteCtr += 1
                                                                                    iLoop += 1
                                                                                    strLine = strLine & iNoteCtr.ToString
                                                                                Case "-"
                                                                                    iNoteCtr -= 1
                                                                                    iLoop += 1
                                                                                    strLine = strLine & iNoteCtr.ToString
                                                                                Case "z"
                                                                                    iNoteCtr = 0
                                                                                    iLoop += 1
                                                                                Case Else
                                                                                    strLine = strLine & iNoteCtr.ToString
                                                                            End Select
                                                                        Case 100
                                                                            strLine = strLine & DateString
                                                                        Case 116
                                                                            strLine = strLine & TimeString
                                                                        ' Letters A to Z become control codes 1 to 26; for
                                                                        ' example, ^M gives a carriage return.
                                                                        Case 65 To 90 'A to Z = control characters'
                                                                            strLine = strLine & Chr(iParChar - 64)
                                                                    End Select
                                                                Else
                                                                    If iParChar = 59 And Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop + 1, 1)) = 34 Then ';" ends the string without a new line'
                                                                        bSemiQuote = True
                                                                    Else
                                                                        strLine = strLine & Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)
                                                                    End If
                                                                End If
                                                                iLoop += 1
                                                                If Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data, iLoop, 1)) = 34 Then
                                                                    If Not (bSemiQuote) Then
                                                                        strLine &= vbNewLine
                                                                    End If
                                                                    Exit Do
                                                                End If
                                                            Loop
                                                        End If
                                                        iLoop -= 1

                                                        ' Any text already gathered in strLine for sending
                                                        ' is drawn together with this text and then dropped,
                                                        ' so it is never sent.
                                                        bytParse = Encoding.GetEncoding(0).GetBytes(strLine)
                                                        vellenoComm.Disp = bytParse
                                                        If bCapture_OK Then
                                                            fsCapture.Write(bytParse, 0, bytParse.Length)
                                                            If Err.Number <> 0 Then MDMsgBox(Err.Description, MsgBoxStyle.Exclamation, "File Error", False, "")
                                                        End If
                                                        strLine = ""
                                                        bNewLn = False
                                                    End If

                                                ' While bProcessWait is set during these waits, new
                                                ' Process_FKey calls that find no script running do
                                                ' nothing.
                                                Case 112 'p = pause 1 s'
                                                    bProcessWait = True
                                                    Delay_MSec(1000)
                                                    bProcessWait = False
                                                Case 109 'm = pause 50 ms'
                                                    bProcessWait = True
                                                    Delay_MSec(50)
                                                    bProcessWait = False
                                                ' ^d waits for the given number of milliseconds, up
                                                ' to 32767. For example, ^d2500 waits 2.5 seconds.
                                                ' Without digits, no wait happens.
                                                Case 100 '^d = delay'
                                                    iLoop += 2 : strDelay = "0"
                                                    If iLoop <= iKey Then
                                                        iParChar = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                iLoop, 1)))
                                                        Do While (iParChar >= 48 And iParChar <= 57)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(
                                                                    Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    If Val(strDelay) > 32767 Then strDelay = "32767"
                                                    bProcessWait = True
                                                    Delay_MSec(CInt(Math.Abs(Val(strDelay))))
                                                    bProcessWait = False
                                                    iLoop -= 2

                                                ' Each ^r met in a pass takes the next nesting
                                                ' level, up to five; a sixth ends the script. lMin
                                                ' records the deepest level reached for the status
                                                ' message.
                                                Case 114 '^r = repeat'
                                                    iRptFKey = iFKey
                                                    .Repeat = True
                                                    .RepeatNum += 1
                                                    If lMin < .RepeatNum Then
                                                        lMin = .RepeatNum
                                                    End If
                                                    If .RepeatNum > 5 Then Exit For
                                                    iLoop += 2 : strDelay = "0"

                                                    If iLoop <= iKey Then
                                                        iParChar = CInt(Asc(
                                                                Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                iLoop, 1)))
                                                        Do While (iParChar >= 48 And iParChar <= 57)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(Mid(
                                                                    ANSI_Win(iTComCt).FuncKey(
                                                                    iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    lRptCT(.RepeatNum) = CLng(Math.Abs(Val(strDelay)))

                                                    ' A count of 0 repeats without end. Setting iLoop to
                                                    ' -1 makes the step below and the For step restart
                                                    ' at the first character.
                                                    If lRptCT(.RepeatNum) = 0 Then 'continuous repeat'
                                                        iLoop = -1 'restart from the first character'
                                                        .RepeatNum = 0
                                                        If lMin = 1 Then
                                                            .RepeatCt(.RepeatNum) += 1
                                                            Write_Msg("F" & iFKey & " - " & .RepeatCt(iLvl) & " - Continuous")
                                                            tsslMsg.ToolTipText = tsslMsg.Text
                                                            Timer3.Enabled = False
                                                            Timer3.Enabled = True
                                                        End If
                                                    ' A counted level restarts until it has run count
                                                    ' times. For example, with "X^M^r3", X is sent three
                                                    ' times. With "A^M^r2B^M^r3", the inner level
                                                    ' finishes and resets on each outer pass, so A is
                                                    ' sent six times and B three times.
                                                    ElseIf .RepeatCt(.RepeatNum) < lRptCT(.RepeatNum) - 1 Then
                                                        strAddKey = "F" & iFKey & " - "
                                                        ' Shows the runs left at each level, and C for a
                                                        ' level without end. For example, F1 at its first
                                                        ' ^r3 shows "F1 -  2".
                                                        For iLvl = 1 To lMin
                                                            If lRptCT(iLvl) = 0 Then
                                                                strAddKey &= " C"
                                                            Else
                                                                strAddKey = strAddKey & " " &
                                                                        Format(lRptCT(iLvl) - (.RepeatCt(
                                                                        iLvl) + 1), "")
                                                            End If
                                                        Next iLvl
                                                        Write_Msg(strAddKey)
                                                        tsslMsg.ToolTipText = tsslMsg.Text
                                                        .RepeatCt(.RepeatNum) += 1
                                                        iLoop = -1
                                                        .RepeatNum = 0
                                                    Else
                                                        ' A finished level resets its counter, so an outer
                                                        ' repeat runs it in full again. iLoop moves past the
                                                        ' digits and the script carries on.
                                                        .RepeatCt(.RepeatNum) = 0
                                                        iRptFKey = 0
                                                        iLoop -= 2
                                                        Write_Msg("") : tsslMsg.ToolTipText = ""
                                                    End If
                                                ' ^v works on the current group's variable. An
                                                ' operator (* + - / =), r (random 0 to 1) or s
                                                ' (random with a random sign) changes it. With no
                                                ' operator, its value is added to the text being
                                                ' sent.
                                                Case 118 '^v = group variable'
                                                    iLoop += 2 : iOp = CInt(Asc(Mid(ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                    iLoop, 1)))
                                                    Select Case iOp
                                                        Case Asc("*"c), Asc("+"c), Asc("-"c), Asc("/"c), Asc("="c), Asc("r"c), Asc("s"c)
                                                            iLoop += 1
                                                        Case Asc("i"c)
                                                            ' i means print without decimals. bInt stays set for
                                                            ' the rest of this run.
                                                            bInt = True : iOp = 0 : iLoop += 1
                                                        Case Else
                                                            iOp = 0

                                                    End Select
                                                    strDelay = "0"
                                                    If iLoop <= iKey Then
                                                        iParChar = CInt(Asc(Mid(
                                                            ANSI_Win(iTComCt).FuncKey(
                                                                iKeyLoc).Data,
                                                            iLoop, 1)))
                                                        ' Digits and points make up the operand. For
                                                        ' example, ^v+1.5 adds 1.5.
                                                        Do While ((iParChar >= 48 And iParChar <= 57) Or iParChar = 46)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(Mid(
                                                                    ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    dPrecision = Val(strDelay)
                                                    ' The floating format always shows at least one
                                                    ' decimal; for example, 3 prints as "3.0". The
                                                    ' integer format prints 7 as "7".
                                                    If bLoaded And iOp = 0 Then 'no operator: output the variable'
                                                        bNewLn = False
                                                        If Not bInt Then
                                                            strLine = strLine &
                                                                dVariable(iSel_Func_Key).ToString(
                                                                "#########0.0#######")
                                                        Else
                                                            strLine = strLine &
                                                            dVariable(iSel_Func_Key).ToString("#########0")
                                                        End If
                                                    End If
                                                    Select Case iOp
                                                        Case 61 '='
                                                            If .RepeatCt(iLvl) = 0 Then
                                                                dVariable(iSel_Func_Key) = dPrecision
                                                            End If
                                                        Case 114 'r = random'
                                                            dVariable(iSel_Func_Key) = random.NextDouble
                                                        Case 115 's = signed random'
                                                            If random.NextDouble >= 0.5 Then
                                                                sign = 1.0
                                                            Else
                                                                sign = -1.0
                                                            End If
                                                            dVariable(iSel_Func_Key) =
                                                                random.NextDouble * sign
                                                        Case 42    'times
                                                            dVariable(iSel_Func_Key) =
                                                                dVariable(iSel_Func_Key) *
                                                                dPrecision
                                                        Case 43    'plus
                                                            dVariable(iSel_Func_Key) =
                                                                dVariable(iSel_Func_Key) +
                                                                dPrecision
                                                        Case 45    'minus
                                                            dVariable(iSel_Func_Key) =
                                                                dVariable(iSel_Func_Key) -
                                                                dPrecision

                                                        ' Dividing by zero leaves the variable unchanged.
                                                        Case 47    'divide
                                                            If dPrecision <> 0 Then
                                                                dVariable(iSel_Func_Key) =
                                                                    dVariable(iSel_Func_Key) / dPrecision
                                                            End If
                                                    End Select
                                                    iLoop -= 2 : bNewLn = False

                                                ' ^f pushes key n, from 1 to 10, of this same group.
                                                ' It is skipped when n is the key now repeating.
                                                Case 102 '^f push button n'
                                                    iLoop += 2
                                                    If iLoop <= iKey Then
                                                        strDelay = "0"
                                                        iParChar = CInt(Asc(Mid(
                                                            ANSI_Win(iTComCt).FuncKey(iKeyLoc).Data,
                                                            iLoop, 1)))
                                                        Do While (iParChar >= 48 And _
                                                            iParChar <= 57)
                                                            iLoop += 1
                                                            strDelay &= Chr(iParChar)
                                                            If iLoop <= iKey Then
                                                                iParChar = CInt(Asc(Mid(
                                                                    ANSI_Win(iTComCt).FuncKey(
                                                                        iKeyLoc).Data,
                                                                    iLoop, 1)))
                                                            Else
                                                                iParChar = 0
                                                            End If
                                                        Loop
                                                    End If
                                                    iFuncKeyNum = Math.Abs(CInt(strDelay))
                                                    If iFuncKeyNum >= 1 And iFuncKeyNum <= 10 And iFuncKeyNum <> iRptFKey Then
                                                        ' The nested call's epilogue clears the repeat
                                                        ' counts, the level counts and the Repeat flag. They
                                                        ' are saved here and put back afterwards, and the
                                                        ' key entry is written back as well.
                                                        fgKey = ANSI_Win(iTComCt).FuncKey(iKeyLoc)
                                                        fgRepeat.Repeat = .Repeat
                                                        fgRepeat.RepeatCt =
                                                            CType(.RepeatCt.Clone, Long())
                                                        fgRepeat.RepeatNum = .RepeatNum
                                                        lRepeat = CType(lRptCT.Clone, Long())
                                                        .RepeatCt = {0, 0, 0, 0, 0, 0}
                                                        ' Clearing Repeat lets the nested call run instead
                                                        ' of treating itself as an abort press.
                                                        .Repeat = False
                                                        Process_FKey(iFuncKeyNum) 'keep push button here'
                                                        iLoop -= 2
                                                        lRptCT = CType(lRepeat.Clone, Long())
                                                        ANSI_Win(iTComCt).FuncKey(iKeyLoc) = fgKey
                                                        'Restore repeat properties back to original settings
                                                        .Repeat = fgRepeat.Repeat
                                                        .RepeatCt = CType(fgRepeat.RepeatCt.Clone, Long())
                                                        .RepeatNum = fgRepeat.RepeatNum
                                                    End If

                                                ' ^ followed by a character from 64 to 95 becomes
                                                ' control code 0 to 31; for example, ^[ gives 27.
                                                ' After any other character, the ^ itself is kept
                                                ' and the character is skipped.
                                                Case Else
                                                    bNewLn = True
                                                    If iParChar >= 64 And iParChar <= 95 Then
                                                        iParChar -= 64 : iVar = iParChar
                                                    End If
                                            End Select
                                        Else
                                            bNewLn = True
                                        End If
                                        ' Steps past the command letter. The For step then moves
                                        ' to the next unread character.
                                        iLoop += 1
                                    Else
                                        bNewLn = True
                                    End If
                                Else
                                    ' Double quotes switch literal mode on and off. The quote
                                    ' character itself is still sent.
                                    If iVar = 34 Then
                                        If bQ Then
                                            bQ = False
                                        Else
                                            bQ = True
                                        End If
                                    End If
                                    bNewLn = True
                                End If
                                ' CR, LF, Esc, 3 and 5 flush the gathered text with that
                                ' character, and so does the last character of the script. For
                                ' example, "AB^M" sends "AB" followed by CR.
                                If (bNewLn And bLoaded) And
                                (iVar = 13 Or iVar = 10 Or iVar = 27 Or iVar =
                                3 Or iVar = 5 Or iLoop = iKey) Then
                                    bNewLn = False
                                    'send it, clear strLine'

                                    Send_To_Comm(strLine & Chr(iVar), True)
                                    strLine = ""
                                    ' A send that dropped the connection ends any repeat.
                                    If Not ANSI_Win(iTComCt).Connected Then
                                        .Repeat = False
                                    End If
                                ElseIf bNewLn And bLoaded Then
                                    strLine &= Chr(iVar)
                                End If

                            Next
                        End If
                    End If
                End If
                Select Case iFKey
                    Case 1
                        tsbF1.Font = New Font(tsbF1.Font, FontStyle.Regular)
                    Case 2
                        tsbF2.Font = New Font(tsbF2.Font, FontStyle.Regular)
                    Case 3
                        tsbF3.Font = New Font(tsbF3.Font, FontStyle.Regular)
                    Case 4
                        tsbF4.Font = New Font(tsbF4.Font, FontStyle.Regular)
                    Case 5
                        tsbF5.Font = New Font(tsbF5.Font, FontStyle.Regular)
                    Case 6
                        tsbF6.Font = New Font(tsbF6.Font, FontStyle.Regular)
                    Case 7
                        tsbF7.Font = New Font(tsbF7.Font, FontStyle.Regular)
                    Case 8
                        tsbF8.Font = New Font(tsbF8.Font, FontStyle.Regular)
                    Case 9
                        tsbF9.Font = New Font(tsbF9.Font, FontStyle.Regular)
                    Case 10
                        tsbF10.Font = New Font(tsbF10.Font, FontStyle.Regular)
                End Select
                ' The epilogue runs for every press that gets past the abort check. It clears all
                ' repeat state, ends any pending Delay_MSec wait, and lowers the nesting count;
                ' bFuncAbort is cleared when the outermost call finishes.
                For iLoop = 0 To UBound(.RepeatCt)
                    .RepeatCt(iLoop) = 0
                    lRptCT(iLoop) = 0
                Next
                .RepeatNum = 0 : .Repeat = False : bDelayDone = True
                If lFuncOrigin > 0 Then lFuncOrigin -= 1
                If lFuncOrigin = 0 Then bFuncAbort = False
                If Not bLoaded Then Exit Sub
            End With 'closes FuncRepeat'
        End If
        ' Gives focus back to the terminal so typing keeps going to the device.
        vellenoComm.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Starting deletes any existing capture file and opens a new one. If that fails, it calls
    ''' itself to stop, which resets the menus and label. Stopping clears bCapture_OK first, so no
    ''' more writes happen, then flushes and closes the file.
    ''' </summary>
    Friend Sub Set_Capture_Mode(ByVal bStart As Boolean)
        'turn capture on or off and update the status label and menus'
        On Error Resume Next
        If bStart Then
            tsslCapture.Text = "Capture ON"
            tsslCapture.Enabled = True
            frmVELLENOTerminal.mnuCapture.Enabled = False
            frmVELLENOTerminal.mnuPauseCapture.Visible = True
            frmVELLENOTerminal.mnuStopCapture.Visible = True
            'delete the old file if it exists, create a new capture file'

            If File.Exists(strCAPT_FileName) Then File.Delete(strCAPT_FileName)
            fsCapture = File.OpenWrite(strCAPT_FileName)
            If Err.Number <> 0 Then
                MDMsgBox(Err.Description, MsgBoxStyle.Exclamation, "File Error", False, "")
                Set_Capture_Mode(False)
            Else
                bCapture_OK = True
            End If
        Else
            ' On Error Resume Next lets this path finish even when no capture file was opened.
            bCapture_OK = False
            frmVELLENOTerminal.mnuCapture.Enabled = True
            frmVELLENOTerminal.mnuPauseCapture.Visible = False
            frmVELLENOTerminal.mnuStopCapture.Visible = False
            fsCapture.Flush()
            FileClose(iCapt_FileNum)
            fsCapture.Close()
            tsslCapture.Text = "Capture"
            tsslCapture.Enabled = False
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Pausing only clears bCapture_OK, and the file stays open. Resuming also clears the display
    ''' buffer before capture starts again.
    ''' </summary>
    Friend Sub Pause_Resume_Capture(ByVal bPause As Boolean)
        With tsslCapture
            If bPause Then
                'go to pause'
                bCapture_OK = False
                .Text = "Capture Paused"
                frmVELLENOTerminal.mnuPauseCapture.Text = "Resume Capture"
            Else 'resume'
                ReDim bytData(0) 'restart'
                .Text = "Capture ON"
                frmVELLENOTerminal.mnuPauseCapture.Text = "Pause Capture"
                bCapture_OK = True
            End If
        End With
    End Sub

    Private Sub savesettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettings.Click
        WriteSetupInfo()
    End Sub

    ''' <summary>
    ''' WriteSetupInfo writes to whatever strINI_FileName names. The name is switched to
    ''' strPref_FileName for the write when the file dialog returns Yes, then set back.
    ''' </summary>
    Private Sub savesettingsas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettingsas.Click
        Dim strINI As String = ""
        strINI = strINI_FileName ' save the current file name'
        If drGet_File(1, 3, strINI_FileName) = System.Windows.Forms.DialogResult.Yes Then
            strINI_FileName = strPref_FileName ' replace the name with the saved Pref file name'
            WriteSetupInfo() ' write the setup info to strINI_FileName file'
            strINI_FileName = strINI 'restore strINI_FileName back to the previous name'
        End If
    End Sub

    ''' <summary>
    ''' Bytes from the socket take the same route as serial data from OnComm.
    ''' </summary>
    Private Sub Winsock1_DataArrival1(ByVal bytComm() As Byte) Handles WinSock.Receive
        'Receive Messages from Ethernet'
        Process_Received_Data(bytComm)
    End Sub

    ''' <summary>
    ''' Menu items for opening and closing the connection; Connect_Comm does the work and keeps the
    ''' stored flag and labels in step.
    ''' </summary>
    Private Sub connect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles connect.Click
        Connect_Comm(True)
    End Sub

    Private Sub close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles close.Click
        Connect_Comm(False)
    End Sub

End Class
