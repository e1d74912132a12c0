' Probes a connected drive to find the baud rate and message framing it answers to, then applies
' the result to the active terminal. On load the form takes over the active connection, either a
' TCP socket (WinSock) or the serial port scFindComm, and picks a response wait from the device
' type. btnFind_Click walks through five baud rates and four message variants per rate. Each
' variant is sent through Send_To_Comm, and replies collect in strComm, which both receive
' handlers append to. Waits are Timer1 and Timer2 flags polled in DoEvents loops, so the UI,
' including a Stop click, keeps running during a search. btnAccept_Click sets the link to the
' first baud that answered, stores it in the shared settings and reconnects the terminal.
Imports MOTION_Terminal.StartUpModule
Imports System.Net
Public Class frmFindCommSetting
    ''' <summary>
    ''' Set by a second click on the Find/Stop button; the search checks it between message variants
    ''' and between baud rates and ends early when it is True.
    ''' </summary>
    Dim bStop As Boolean
    ''' <summary>
    ''' Cleared by Delay_MSec and set by Timer1_Tick or on dispose; Delay_MSec spins in DoEvents
    ''' until it becomes True.
    ''' </summary>
    Dim bDelayDone As Boolean
    ''' <summary>
    ''' Same pattern for the Timer2 response windows in btnFind_Click: cleared before a wait, set by
    ''' Timer2_Tick or on dispose.
    ''' </summary>
    Dim bDone As Boolean
    ''' <summary>
    ''' Receive buffer shared by both receive handlers and the search. The search clears it before
    ''' each send and takes a copy after the wait, so bytes that arrive before the clear are
    ''' discarded.
    ''' </summary>
    Dim strComm As String = ""
    Dim iCommCt As Integer
    ''' <summary>
    ''' Rises by 5 for each message variant tried; a full sweep of 5 rates by 4 variants gives 5 * 4
    ''' * 5 = 100.
    ''' </summary>
    Dim iPercent As Integer = 0
    Dim bTimedOut As Boolean
    Friend bActive As Boolean = False
    ''' <summary>
    ''' Used only when the active window has TCPIPEnabled; otherwise all traffic goes through
    ''' scFindComm.
    ''' </summary>
    Private WithEvents WinSock As New modEthernet.ClientSocket
    Private EndPt As IPEndPoint


    ''' <summary>
    ''' Setting both flags lets any Delay_MSec or response-wait loop still spinning in DoEvents fall
    ''' through once the form is gone. The connection is then closed and the menu check mark
    ''' cleared.
    ''' </summary>
    Private Sub frmFindCommSetting_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Timer1.Enabled = False
        bDelayDone = True
        Timer2.Enabled = False
        bDone = True
        If (WinSock.IsConnected()) Then
            WinSock.Disconnect(False)
        End If
        scFindComm.PortOpen = False
        frmVELLENOTerminal.mnuFindComm.Checked = False
    End Sub

    Private Sub frmFindCommSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every step is allowed to run; any failure is reported once, through the Err.Number check
        ' at the end.
        On Error Resume Next
        With frmVELLENOTerminal
            Me.Icon = .Icon
            ' Centres this form over the main terminal window.
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        Me.Refresh()

        ' The terminal's own connection is closed before this form opens its own connection to the
        ' same device.
        If ANSI_Win(iActiveCom).Connected = True Then
            NT(iActiveCom).CTLt.Connect_Comm(False)
            NT(iActiveCom).CTLt.Refresh()
        End If

        ' The chosen index feeds lWaitTO = (index + 1) * 500 in btnFind_Click. Index 5 gives 3000
        ' ms (TCP and device 8), index 1 gives 1000 ms (devices 1 to 4), and index 2 gives 1500 ms
        ' for every other device.
        If (ANSI_Win(iActiveCom).TCPIPEnabled = True) Then
            cboCtlC_Delay.SelectedIndex = 5
        Else
            Select Case (ANSI_Win(iActiveCom).Device)
                Case 8
                    cboCtlC_Delay.SelectedIndex = 5
                Case 1, 2, 3, 4
                    cboCtlC_Delay.SelectedIndex = 1
                Case 5, 7
                    cboCtlC_Delay.SelectedIndex = 2
                Case Else
                    cboCtlC_Delay.SelectedIndex = 2
            End Select
        End If

        If (ANSI_Win(iActiveCom).TCPIPEnabled = True) Then
            ' The local end is bound to the NIC address with port 0, so the system picks the local
            ' port. The socket then connects to the device's IP address on port 503.
            WinSock.Disconnect(False)
            EndPt = New IPEndPoint(IPAddress.Parse(ANSI_Win(iActiveCom).NICIPAddress), 0)
            WinSock.Bind(EndPt)
            EndPt = New IPEndPoint(IPAddress.Parse(ANSI_Win(iActiveCom).IPAddress), 503)
            WinSock.Connect(EndPt)
            WinSock.SynchronizingObject = Me
        Else
            ' The stored settings string is used, so the first ShowSettings call shows the stored
            ' baud.
            With scFindComm
                .Settings = ANSI_Win(iActiveCom).Settings
                .CommPort = ANSI_Win(iActiveCom).Port
                .PortOpen = True
            End With
        End If


        ' If any step above failed, Find is disabled so no search runs on a link that never
        ' opened, and the error text goes to the log.
        If Err.Number > 0 Then
            btnFind.Enabled = False
            With rtfFindCommSetting
                .SelectionColor = Color.Red
                .SelectedText = "Could not establish Communications - " & Err.Description
            End With
        End If
        ShowSettings()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds a loggable copy of strMsg starting at 1-based position iStrt. Characters 32 to 127
    ''' are kept, NUL is dropped and anything else becomes "&lt;XX&gt;" in uppercase hex. For
    ''' example, "*" &amp; Chr(3) &amp; vbLf gives "*&lt;03&gt;&lt;0A&gt;". btnFind_Click uses it
    ''' for the log and for the byte-255 test.
    ''' </summary>
    Private Function strConvert2Hex(ByVal strMsg As String, ByVal iStrt As Integer) As String
        Dim iAsc As Integer
        Dim iCt As Integer
        Dim strHex As String

        strConvert2Hex = ""
        For iCt = iStrt To Len(strMsg)
            iAsc = Asc(Mid(strMsg, iCt, 1))
            Select Case iAsc
                Case 0
                Case 32 To 127
                    strConvert2Hex = strConvert2Hex & Chr(iAsc)
                Case Else
                    strHex = Hex(iAsc)
                    ' Hex of a value below 16 has one digit and is padded, so Chr(13) appears as
                    ' "<0D>".
                    Select Case Len(strHex)
                        Case 0
                            strHex = "00"
                        Case 1
                            strHex = "0" & strHex
                    End Select
                    strConvert2Hex = strConvert2Hex & "<" & strHex & ">"
            End Select
        Next iCt

    End Function

    ''' <summary>
    ''' Blocks the caller for lMSec milliseconds without freezing the window. Timer1 fires once,
    ''' because its Tick handler stops it and sets bDelayDone. DoEvents keeps serving clicks and
    ''' receive events in the meantime. Zero or negative values return at once.
    ''' </summary>
    Private Sub Delay_MSec(ByVal lMSec As Long)
        If lMSec > 0 Then
            bDelayDone = False
            Timer1.Interval = lMSec
            Timer1.Enabled = True
            While bDelayDone = False
                Application.DoEvents()
            End While
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping the timer first makes each Delay_MSec call end on a single tick.
        Timer1.Stop()
        bDelayDone = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        bDone = True
    End Sub

    ''' <summary>
    ''' Appends each TCP receive to strComm and shows the Rx dot, which Timer3 later blanks.
    ''' </summary>
    Private Sub Winsock_DataArrival1(ByVal bytComm() As System.Byte) Handles WinSock.Receive
        tsslRx.Text = "•"
        strComm = strComm & strByteArray_To_String(bytComm, 0)
        iCommCt = strComm.Length
    End Sub

    Private Sub btnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Closes the probe serial port; the serial branch below reopens it at the chosen rate.
        scFindComm.PortOpen = False

        With NT(iActiveCom).CTLt
            ' lFirstBaud stays 0 when no reply matched. In that case the stored settings are left
            ' alone and the terminal is simply reconnected.
            If (lFirstBaud <> 0) Then
                If ANSI_Win(iActiveCom).TCPIPEnabled Then
                    With WinSock
                        ' Over TCP, a "}02:" selector carrying the first two digits of the rate is
                        ' sent, then the same vbLf, "*", Chr(3), vbLf sequence the sweep sends
                        ' before each variant. DoEvents lets the sends go out before the socket is
                        ' disconnected.
                        Select Case lFirstBaud
                            Case 4800 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:48"))
                            Case 9600 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:96"))
                            Case 19200 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:19"))
                            Case 38400 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:38"))
                            Case 115200 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:11"))
                        End Select
                        .Send(System.Text.Encoding.GetEncoding(0).GetBytes(vbLf & "*" & Chr(3) & vbLf))
                        Application.DoEvents()
                        .Disconnect(False)
                    End With
                Else
                    ' Over serial, the port is reopened at the found baud, sent "*" & Chr(3) &
                    ' vbLf, then closed again so the terminal can open it.
                    scFindComm.Settings = lFirstBaud.ToString & ",N,8,1"
                    scFindComm.PortOpen = False
                    scFindComm.PortOpen = True
                    Send_To_Comm("*" & Chr(3) & vbLf, False)
                    scFindComm.PortOpen = False
                End If

                ' Format(19200, "") gives "19200", so the stored setting becomes "19200,N,8,1";
                ' the terminal's port receives the same string.
                ANSI_Win(iActiveCom).Settings = Format(lFirstBaud, "") & ",N,8,1"
                .vellenoComm.Settings = ANSI_Win(iActiveCom).Settings
            End If

            ' Runs in every case, so Accept always hands the connection back to the terminal.
            .Connect_Comm(True)
            .DisplayCommSettings()
        End With
        Close() ' the caller disposes it; disposed inside its modal loop Mono leaves the windows disabled
    End Sub

    ''' <summary>
    ''' Switches the probe link to lBaud. Over TCP it sends a "}02:" selector; a rate other than the
    ''' five listed sends nothing. Over serial the port is closed and reopened with the new settings
    ''' string. Either way the status bar is refreshed.
    ''' </summary>
    Private Sub SetBaudSettings(ByVal lBaud As Long)
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            With WinSock
                Select Case lBaud
                    Case 9600 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:96"))
                    Case 19200 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:19"))
                    Case 38400 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:38"))
                    Case 115200 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:11"))
                    Case 4800 : .Send(System.Text.Encoding.GetEncoding(0).GetBytes("}02:48"))
                End Select
            End With
        Else
            scFindComm.Settings = lBaud.ToString & ",N,8,1"
            scFindComm.PortOpen = False
            scFindComm.PortOpen = True
        End If
        ShowSettings()
    End Sub

    ''' <summary>
    ''' Serves as both Find and Stop. While a search runs, its DoEvents loops let a second click
    ''' reach the Else branch below; that branch sets bStop and restores the caption, and the
    ''' running loop exits at its next bStop check.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim strMsg(10) As String
        Dim strRsp As String
        Dim strExpRsp As String
        Dim bFound As Boolean
        Dim iPosn As Integer
        Dim lBaud As Long
        Dim iFirst As Integer
        Dim iRespCtr As Integer
        Dim lWaitTO As Long
        Dim lWaitDly As Integer
        Dim strFirst As String
        Dim iFirstRspCtr As Integer
        Dim iRspType As Integer
        Dim iPY As Integer
        Dim iCS As Integer
        Dim strRspHex As String
        Dim iBd As Integer
        Dim strActive As String
        Dim strDisplayed As String = ""
        Dim iStart As Integer

        On Error Resume Next

        ' Accept stays disabled until a reply matches or upgrade mode is seen.
        btnAccept.Enabled = False
        If btnFind.Text = "Find" Then
            Me.UseWaitCursor = True
            txtBDRT.Text = ""
            chkChkSumMode.Checked = False
            chkPY.Checked = False
            chkUpgrade.Checked = False

            btnFind.Text = "Stop"
            bStop = False
            Timer3.Start()
            Timer4.Start()

            ' Four variants are built per device family: odd variants end in vbCr, even ones in
            ' vbLf (device 8 variant 4 ends in vbCr), and even ones begin with "*". TCP variants
            ' differ from the serial ones for devices 1 to 7 by a leading vbCr and no "bd" item. A
            ' Device outside these cases leaves all four empty.
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                Select Case (ANSI_Win(iActiveCom).Device)
                    Case 1, 2, 4, 5, 6
                        strMsg(1) = vbCr & "pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & vbCr
                        strMsg(2) = vbCr & "*pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & vbLf
                        strMsg(3) = vbCr & "pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(239) & vbCr
                        strMsg(4) = vbCr & "*pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & vbLf

                    Case 8
                        strMsg(1) = "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr
                        strMsg(2) = "*" & "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbLf
                        strMsg(3) = "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr
                        strMsg(4) = "*" & "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr

                    Case 3, 7
                        strMsg(1) = "pr em,vr" & vbCr
                        strMsg(2) = "*pr em,vr" & vbLf
                        strMsg(3) = "pr em,vr" & ChrW(239) & vbCr
                        strMsg(4) = "*pr em,vr" & ChrW(252) & vbLf
                End Select
            Else
                Select Case (ANSI_Win(iActiveCom).Device)
                    Case 1, 2, 4, 5, 6
                        strMsg(1) = "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & vbCr
                        strMsg(2) = "*pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & vbLf
                        strMsg(3) = "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(239) & vbCr
                        strMsg(4) = "*pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & vbLf

                    Case 8
                        strMsg(1) = "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr
                        strMsg(2) = "*" & "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbLf
                        strMsg(3) = "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr
                        strMsg(4) = "*" & "print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & vbCr

                    Case 3, 7
                        strMsg(1) = "pr bd,em,vr" & vbCr
                        strMsg(2) = "*pr bd,em,vr" & vbLf
                        strMsg(3) = "pr bd,em,vr" & ChrW(239) & vbCr
                        strMsg(4) = "*pr bd,em,vr" & ChrW(252) & vbLf
                End Select
            End If

            ' Holds the log position of the first matching rate's block plus 1, so 0 means nothing
            ' matched.
            iFirst = 0

            lFirstBaud = 0
            iPercent = 0
            tsslProgressBar.Value = 0
            With rtfFindCommSetting
                .Text = ""
                strActive = ""
                strFirst = ""

                bFound = False
                ' Example: index 2 gives (2 + 1) * 500 = 1500 ms.
                lWaitTO = (Me.cboCtlC_Delay.SelectedIndex + 1) * 500
                lWaitDly = 50
                ' Checks upgrade mode at 19200 first. It sends Chr(3) and waits twice lWaitTO,
                ' first in Delay_MSec and then on Timer2; with 1500 ms that is 3000 ms in all.
                SetBaudSettings(19200)
                strExpRsp = Chr(3)

                strComm = ""
                Send_To_Comm(strExpRsp, True)
                Delay_MSec(lWaitTO)
                bDone = False
                Timer2.Interval = lWaitTO
                Timer2.Enabled = True
                While bDone = False
                    Application.DoEvents()
                End While
                strRsp = strComm
                ' A "$" anywhere in the reply ends the search: the drive is reported in upgrade
                ' mode at 19200, and the baud sweep is skipped.
                If InStr(strRsp, "$") > 0 Then
                    .SelectedText = "UPGRADE Mode"
                    txtBDRT.Text = "19200"
                    bFound = True
                    btnAccept.Enabled = True
                    lFirstBaud = 19200
                    chkPY.Checked = False
                    chkChkSumMode.Checked = False
                    chkUpgrade.Checked = True
                Else
                    ' Sweep order is 9600, 19200, 38400, 115200, 4800. strActive is the two-digit
                    ' token expected in a reply, followed by a comma for devices 3 and 7 and by a
                    ' space otherwise.
                    iBd = 0
                    While iBd < 5
                        Select Case iBd
                            Case 0
                                lBaud = 9600
                                lWaitDly = 60
                                Select Case (ANSI_Win(iActiveCom).Device)
                                    Case 1, 2, 4, 5, 6
                                        strActive = "96 "
                                    Case 8
                                        strActive = "96 "
                                        lWaitDly = 600
                                    Case 3, 7
                                        strActive = "96,"
                                End Select

                            Case 1
                                lBaud = 19200
                                lWaitDly = 25
                                Select Case (ANSI_Win(iActiveCom).Device)
                                    Case 1, 2, 4, 5, 6
                                        strActive = "19 "
                                    Case 8
                                        strActive = "19 "
                                        lWaitDly = 250
                                    Case 3, 7
                                        strActive = "19,"
                                End Select

                            Case 2
                                lBaud = 38400
                                lWaitDly = 20
                                Select Case (ANSI_Win(iActiveCom).Device)
                                    Case 1, 2, 4, 5, 6
                                        strActive = "38 "
                                    Case 8
                                        strActive = "38 "
                                        lWaitDly = 130
                                    Case 3, 7
                                        strActive = "38,"
                                End Select

                            Case 3
                                lBaud = 115200
                                lWaitDly = 7
                                Select Case (ANSI_Win(iActiveCom).Device)
                                    Case 1, 2, 4, 5, 6
                                        strActive = "11 "
                                    Case 8
                                        strActive = "11 "
                                        lWaitDly = 70
                                    Case 3, 7
                                        strActive = "11,"
                                End Select

                            Case 4
                                lBaud = 4800
                                lWaitDly = 150
                                Select Case (ANSI_Win(iActiveCom).Device)
                                    Case 1, 2, 4, 5, 6
                                        strActive = "48 "
                                    Case 8
                                        strActive = "48 "
                                        lWaitDly = 1500
                                    Case 3, 7
                                        strActive = "48,"
                                End Select
                        End Select
                        ' Records where this rate's log block begins, so the window can scroll
                        ' back to the first match.
                        iStart = .SelectionStart
                        .SelectionColor = Color.Black
                        .SelectedText = "BAUD RATE = "
                        .SelectionColor = Color.Blue
                        .SelectedText = Format(lBaud, "") & vbCrLf & vbCrLf

                        SetBaudSettings(lBaud)
                        ' With Resume Next in force, a failure while switching baud shows up here;
                        ' it is reported, cleared, and this rate's variants are skipped.
                        If Err.Number > 0 Then
                            MDMsgBox("Comm Error: " & Format(Err.Number, "") & " : " & Err.Description, MsgBoxStyle.Critical, "Comm Error", False, "")
                            Err.Clear()
                        Else
                            iRspType = 1

                            While iRspType <= 4
                                ' Odd variants use a CR terminator and even ones LF; Send_To_Comm
                                ' compares each character with the shared strTerminator to apply
                                ' the line delay.
                                If (iRspType And 1) = 1 Then
                                    strTerminator = vbCr
                                Else
                                    strTerminator = vbLf
                                End If

                                If bStop = True Then Exit While

                                ' With Cycle Power checked, a modal prompt replaces the wake
                                ' sequence. Whatever arrived while the prompt was open is
                                ' discarded just below.
                                If Me.ckbCyclePower.Checked = True Then
                                    MDMsgBox("Cycle Power on Drive!" & vbCrLf & "Then Press OK", MsgBoxStyle.Exclamation, "Upgrading", False, "")
                                Else
                                    ' Sends the wake sequence and waits twice lWaitTO. The reply
                                    ' is cleared before the variant is sent.
                                    strExpRsp = vbLf & "*" & Chr(3) & vbLf
                                    strComm = ""
                                    Send_To_Comm(strExpRsp, True)
                                    Delay_MSec(lWaitTO)
                                    bDone = False
                                    Timer2.Interval = lWaitTO
                                    Timer2.Enabled = True
                                    While bDone = False
                                        Application.DoEvents()
                                    End While
                                End If
                                strRsp = strComm
                                strComm = ""

                                .SelectionColor = Color.Black
                                .SelectedText = "Sent: "
                                .SelectionColor = Color.Green
                                ' Odd variants are sent as built; even ones get a leading vbLf.
                                If (iRspType And 1) > 0 Then
                                    iPY = 0
                                    iCS = 1
                                    strExpRsp = ""
                                Else
                                    strExpRsp = vbLf
                                    iPY = 1
                                    iCS = 0
                                End If

                                iRespCtr = 1
                                strExpRsp = strExpRsp & strMsg(iRspType)
                                ' The outgoing text is logged in the strConvert2Hex form.
                                .SelectedText = strConvert2Hex(strExpRsp, 1) & vbCrLf

                                strComm = ""
                                Send_To_Comm(strExpRsp, True)

                                .SelectionColor = Color.Black
                                .SelectedText = "Rcvd: "
                                ' Every variant gets a fixed 200 ms reply window, whatever lWaitTO
                                ' is.
                                bDone = False
                                Timer2.Interval = 200
                                Timer2.Enabled = True
                                While bDone = False
                                    Application.DoEvents()
                                End While
                                strRsp = strComm
                                strRspHex = strConvert2Hex(strRsp, 1)

                                ' An empty hex form means nothing but NUL bytes, or nothing at
                                ' all, came back.
                                iPY = Len(strRspHex)
                                If iPY = 0 Then
                                    .SelectionColor = Color.Red
                                    .SelectedText = "No Response" & vbCrLf & vbCrLf
                                    .SelectionColor = Color.Black
                                Else
                                    ' Any byte 255 in the reply, shown as "<FF>", rejects it.
                                    ' Otherwise the reply, with control characters stripped, must
                                    ' contain strActive, e.g. "38," for device 3 at 38400.
                                    If InStr(1, strRspHex, "<FF>") > 0 Then
                                        bFound = False
                                    Else
                                        iPosn = InStr(1, strRemoveNonPrint(strRsp), strActive)
                                        If iPosn > 0 Then
                                            bFound = True
                                            ' Only the first match in the whole sweep is recorded
                                            ' in strFirst, strDisplayed and iFirstRspCtr. Later
                                            ' matches are still coloured blue but replace nothing.
                                            If Len(strFirst) = 0 Then
                                                bFound = True
                                                strFirst = Mid(strRsp, iPosn)
                                                strDisplayed = strActive
                                                iFirstRspCtr = iRspType
                                            End If
                                        Else
                                            bFound = False
                                        End If
                                    End If
                                    ' iFirst and lFirstBaud are also fixed at the first match.
                                    ' iStart + 1 keeps 0 free to mean none.
                                    If bFound = True And iFirst = 0 Then
                                        iFirst = iStart + 1
                                        lFirstBaud = lBaud
                                    End If
                                    ' Blue marks a matching reply, dark blue a reply that did not
                                    ' match.
                                    If bFound = True Then
                                        .SelectionColor = Color.Blue
                                    Else
                                        .SelectionColor = Color.DarkBlue
                                    End If
                                    .SelectedText = strRspHex & vbCrLf & vbCrLf
                                    .SelectionColor = Color.Black
                                End If

                                .SelectionStart = Len(.Text)
                                .ScrollToCaret()
                                ' Advances the progress bar by one variant's share.
                                iPercent = iPercent + 5
                                tsslProgressBar.Value = iPercent
                                iRspType = iRspType + 1
                            End While
                        End If

                        If bStop = True Then Exit While
                        iBd += 1
                    End While
                End If

                ' Scrolls the log back to the first matching rate's block.
                If iFirst > 0 Then
                    .SelectionStart = iFirst - 1
                    .ScrollToCaret()
                    btnAccept.Enabled = True
                    If Len(strFirst) > 0 Then
                        chkUpgrade.Checked = False
                        ' The baud text comes from the first two characters of the matched token,
                        ' e.g. "38," gives "38400".
                        Select Case Mid(strDisplayed, 1, 2)
                            Case "11" : txtBDRT.Text = "115200"
                            Case "19" : txtBDRT.Text = "19200"
                            Case "38" : txtBDRT.Text = "38400"
                            Case "48" : txtBDRT.Text = "4800"
                            Case "96" : txtBDRT.Text = "9600"
                            Case Else : txtBDRT.Text = "FALSE"
                        End Select
                        ' Maps the matching variant to the checkboxes: the LF variants (2 and 4)
                        ' set chkPY, and variants 3 and 4 set chkChkSumMode.
                        Select Case iFirstRspCtr
                            Case 1 : Me.chkPY.Checked = False : Me.chkChkSumMode.Checked = False
                            Case 2 : Me.chkPY.Checked = True : Me.chkChkSumMode.Checked = False
                            Case 3 : Me.chkPY.Checked = False : Me.chkChkSumMode.Checked = True
                            Case 4 : Me.chkPY.Checked = True : Me.chkChkSumMode.Checked = True
                        End Select
                    End If
                Else
                    .SelectionStart = 0
                End If
            End With
            Me.UseWaitCursor = False
            btnFind.Text = "Find"

        Else
            ' Stop click: the search still running below this handler sees bStop and ends.
            btnFind.Text = "Find"
            bStop = True
        End If

    End Sub

    ''' <summary>
    ''' Drops characters with codes below 32, such as CR, LF and Chr(3), so a token split from the
    ''' text by a line break still matches; an empty input gives "".
    ''' </summary>
    Private Function strRemoveNonPrint(ByVal strRsp As String) As String
        Dim iCt As Integer
        Dim strTemp As String

        strRemoveNonPrint = ""
        strTemp = ""
        If strRsp.Length > 0 Then
            For iCt = 1 To strRsp.Length
                strTemp = Mid(strRsp, iCt, 1)
                If Asc(strTemp) >= 32 Then strRemoveNonPrint = strRemoveNonPrint & strTemp
            Next
        End If

    End Function

    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends strData one character at a time: over TCP as a single byte from AscW, over serial
    ''' through Output. The first error shows a message and drops the rest of the string. With
    ''' bDelay on a serial link, a character equal to strTerminator is followed by LineDelay + 10 ms
    ''' and any other character by CharDelay. Example: LineDelay 20 and CharDelay 2 give 2 + 2 + 30
    ''' ms for "pr" &amp; vbCr.
    ''' </summary>
    Friend Sub Send_To_Comm(ByVal strData As String, ByVal bDelay As Boolean)
        Dim iCt As Int16
        Dim strNow As String
        Dim bySend(0) As System.Byte

        On Error Resume Next
        For iCt = 1 To Len(strData)
            tsslTx.Text = "•"
            strNow = Mid(strData, iCt, 1)
            If (ANSI_Win(iActiveCom).TCPIPEnabled) Then
                bySend(0) = AscW(strNow)
                WinSock.Send(bySend)
            Else
                scFindComm.Output = strNow
            End If
            If Err.Number > 0 Then
                MDMsgBox(Err.Description, MsgBoxStyle.Information, "", False, "")
                On Error GoTo 0
                Exit Sub
            End If

            If bDelay Then
                If Not (ANSI_Win(iActiveCom).TCPIPEnabled) Then
                    If strNow = strTerminator Then
                        If ANSI_Win(iActiveCom).LineDelay > 0 Then Delay_MSec(ANSI_Win(iActiveCom).LineDelay + 10)
                    Else
                        If ANSI_Win(iActiveCom).CharDelay > 0 Then Delay_MSec(ANSI_Win(iActiveCom).CharDelay)
                    End If
                End If
            End If
        Next iCt
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Val reads the leading number of the settings string, so "19200,N,8,1" shows as "port :
    ''' 19200".
    ''' </summary>
    Private Sub ShowSettings()
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iActiveCom).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iActiveCom).Port.ToString & " : " & Val(scFindComm.Settings).ToString
        End If
    End Sub

    Public Delegate Sub WriteRXDelegate(ByVal strMsg As String)
    ''' <summary>
    ''' When called off the UI thread, it re-invokes itself on the form's thread through Invoke
    ''' before it touches the status strip.
    ''' </summary>
    Private Sub Write_RX(ByVal strMsg As String)
        If StatusStrip1.InvokeRequired Then
            Dim wrd As New WriteRXDelegate(AddressOf Write_RX)
            Me.Invoke(wrd, New Object() {strMsg})
        Else
            tsslRx.Text = strMsg
        End If
    End Sub

    ''' <summary>
    ''' Timer3 and Timer4 start with a search and blank the Rx and Tx dots on each tick, so the dots
    ''' flash while traffic flows.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Write_RX("")
    End Sub

    Public Delegate Sub WriteTXDelegate(ByVal strMsg As String)
    Private Sub Write_TX(ByVal strMsg As String)
        If StatusStrip1.InvokeRequired Then
            Dim wtd As New WriteTXDelegate(AddressOf Write_TX)
            Me.Invoke(wtd, New Object() {strMsg})
        Else
            tsslTx.Text = strMsg
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Write_TX("")
    End Sub

    ''' <summary>
    ''' On a receive event, reads the serial input buffer, decodes it with code page 0 (the system
    ''' default encoding) and appends it to strComm; the other events are ignored.
    ''' </summary>
    Private Sub scFindComm_OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer) Handles scFindComm.OnComm
        Dim bytComm() As System.Byte
        With scFindComm
            Select Case (iEvent)
                Case CommPort.SerComm.CommMSRconst.MSRreceive
                    tsslRx.Text = "•"
                    ReDim bytComm(.InBufferCount)
                    bytComm = .Input()
                    strComm = strComm & System.Text.Encoding.GetEncoding(0).GetString(bytComm)
                    iCommCt = strComm.Length

                Case CommPort.SerComm.CommMSRconst.MSRsent
                Case CommPort.SerComm.CommMSRconst.MSRtimeout
                Case CommPort.SerComm.CommMSRconst.MSRerror
            End Select

        End With
    End Sub
End Class
