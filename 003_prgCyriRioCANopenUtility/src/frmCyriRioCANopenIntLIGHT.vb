' Drives a compact CANopen control window that shares its connection, node ID and baud selection
' with Form1. Most buttons copy values into Form1 and call its handlers, and on close the node ID
' and baud index are copied back before Form1 is closed. Node discovery works in one of two ways:
' it either scans every baud index and node ID for a matching identity vendor ID, or it broadcasts
' a reset and collects node IDs from the frames that come back. Motion, halt and operation-enable
' controls set shared global flags, mode numbers or button tags. Other handlers read the firmware
' version object, restore Form3's position from an ini file and launch sibling tools found next to
' this program's build folder.
Imports prgCyriRioCANopenUtility.Module1

Public Class frmCyriRioCANopenIntLIGHT

    ''' <summary>
    ''' Set True at the end of Load and False on close; the node ID TextChanged handler checks it
    ''' before doing anything.
    ''' </summary>
    Dim blnIsLoaded As Boolean = False
    Dim blnUGfileSelected As Boolean = False
    ''' <summary>
    ''' Launch settings for the three sibling tools. Their FileName is filled by the Utilities menu
    ''' handler only when the matching executable exists, and the three launch handlers start them
    ''' as they are.
    ''' </summary>
    Dim procLMDxP As New ProcessStartInfo()
    Dim procLMDxM As New ProcessStartInfo()
    Dim procLMDxE As New ProcessStartInfo()

    ''' <summary>
    ''' Hands control back to Form1. It stops the delay timer and sets the shared timeout flag to 1,
    ''' where tDelay_Tick uses -1. It then copies the baud index and node ID back and closes Form1.
    ''' An empty node ID box is filled with "41" first, so Form1 never receives a blank ID.
    ''' </summary>
    Private Sub frmCyriRioCANopenIntLIGHT_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tDelay.Enabled = False
        iTimed_Out = 1
        Form1.Visible = True
        Form1.ListBox1_BaudSelect.SelectedIndex = ComboBox1_BaudSelect.SelectedIndex
        If Text1_NodeId.Text = "" Then
            Text1_NodeId.Text = "41"
        End If
        Form1.Text1_NodeId.Text = Me.Text1_NodeId.Text
        Form1.Close()
        blnIsLoaded = False
    End Sub

    Private Sub frmCyriRioCANopenIntLIGHT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmCyriRioCANopenIntLIGHT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The ini file is read first, so Form3's position is restored whether or not copying
        ' Form1's controls below succeeds.
        Call LoadInfoFromIniFile()
        ' Subscribes to Form1's baud list changes; the handler in this form has an empty body.
        AddHandler Form1.ListBox1_BaudSelect.SelectedIndexChanged, AddressOf ListBox1_BaudSelect_SelectedIndexChanged
        ' Copies Form1's labels, node ID and baud index into this form. Any failure is shown as a
        ' critical message box, and Load still sets blnIsLoaded afterwards.
        Try
            lblLabel4.Text = Form1.Label4.Text
            lblLabel2.Text = Form1.Label2.Text
            lblLabelCanStatus.Text = Form1.LabelCanStatus.Text
            Text1_NodeId.Text = Form1.Text1_NodeId.Text
            ComboBox1_BaudSelect.SelectedIndex = Form1.ListBox1_BaudSelect.SelectedIndex 'Preset this combo box to this value from application start-up
            lblFirmAppVer.Text = glbAppSoftVer
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Error")
        End Try
        blnIsLoaded = True
    End Sub

    ''' <summary>
    ''' Reads CANopen object 100Ah sub-index 0 as an ASCII string into the shared glbAppSoftVer and
    ''' shows it, or "00" when the read returns an empty string.
    ''' </summary>
    Public Sub ReadAppVer()
        Dim AddressToRead As Object
        Dim indexToRead As Object
        Dim bl_isAscii As Boolean

        AddressToRead = &H100A
        indexToRead = 0
        bl_isAscii = True
        glbAppSoftVer = Read_Index_Vstring(AddressToRead, indexToRead, bl_isAscii)

        If glbAppSoftVer = "" Then
            Me.lblFirmAppVer.Text = "00"
        Else
            Me.lblFirmAppVer.Text = glbAppSoftVer
        End If

    End Sub

    ''' <summary>
    ''' Brute-force search over baud indices 0 to 8. At each baud it initialises the bus through
    ''' Form1, then writes node IDs 1 to 127 as hex into Text1_NodeId and reads object 1018h
    ''' sub-index 1 for each. The first reply worth 539 (21Bh) or 134217818 (800005Ah) stops both
    ''' loops, so sHex and the baud combo still hold the match when the result is written. The bus
    ''' is closed after every baud pass, the successful one included.
    ''' </summary>
    Public Sub Find_ID()
        Dim iCounter As Short
        Dim sHex As String = "01"
        Dim iBaudCntr As Short = 0
        Dim sReadString As String = ""
        Dim blnUnitFound As Boolean = False
        Dim ex As New System.EventArgs

        iBaudCntr = 0
        Do
            ComboBox1_BaudSelect.SelectedIndex = iBaudCntr
            txtInfo.Text = txtInfo.Text + "Baud rate: " + Me.ComboBox1_BaudSelect.Text + " ..." + vbCrLf
            Form1.CAN_InitKey_Click(0, ex)
            For iCounter = 1 To 127
                ' Hex adds no leading zero, e.g. 10 becomes "A" and 65 becomes "41".
                sHex = Hex(iCounter)
                Text1_NodeId.Text = sHex

                sReadString = Read_Index(&H1018, 1, False)

                If iCounter = 65 Then
                    Application.DoEvents()
                End If
                If (Val(sReadString) = 539) Or (Val(sReadString) = 134217818) Then
                    blnUnitFound = True
                    Exit For
                End If

                ' Keeps the window responsive across up to 1143 reads (9 bauds × 127 IDs).
                Application.DoEvents()
            Next iCounter
            Me.cmdCAN_CloseKey_Click(0, ex)
            If blnUnitFound = True Then Exit Do
            iBaudCntr = iBaudCntr + 1
        Loop While iBaudCntr <= 8
        If blnUnitFound = True Then
            Me.txtInfo.Text = txtInfo.Text + "Unit found at Node_ID: 0x" & sHex & " @ " & Me.ComboBox1_BaudSelect.Text + vbCrLf
        Else
            Me.txtInfo.Text = txtInfo.Text + "Could not find unit with Vender_ID: 0x800005A or 0x21B" + vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Finds the baud by listening rather than by polling each node. For each baud index it opens
    ''' the adapter, broadcasts a reset, and waits up to about 700 ms for any received frame. The
    ''' first frame fixes the baud; the frames still queued are then read and listed as node IDs.
    ''' The baud table is walked at most twice, and the outcome chooses between success, "no bus
    ''' activity" and "bus error" reports.
    ''' </summary>
    Public Sub FindIDnew()
        Dim intBaudIndex As Object
        Dim intBaudIndex2 As Object
        Dim intBaudIndexreset As Object
        Dim intBaudIndexTimer As Object
        Dim blnBaudIndexChange As Boolean
        Dim blnCanStatus As Boolean
        Dim blnBusActivityDetected As Boolean
        Dim arrkeys As Object
        Dim intIntervalTime As Object
        Dim lngReadTime As Double
        Dim ikeys As UShort
        Dim vardata As Object

        Dim lngNodeID As Object
        Dim lngCanStatus As CANResult
        Dim lngCanRead As CANResult
        Dim lngCanWrite As CANResult
        Dim CanMessage As New TCLightMsg

        lngNodeID = 1
        ikeys = 0
        Dim lngReadStarTime As Object
        Dim lngReadstopTime As Object
        Dim lngCANreadtime As Double
        Dim CanMessage2 As UShort
        Dim lngTestTime As String
        Dim strNodeIds As String
        txtInfo.Text = "Searching for NodeID and Baud." & vbCrLf & "Please wait..........." & vbCrLf
        'Check CAN Init status and close if necessary
        lngCanRead = CANLight.Read(CanMessage)
        glbRetCanStatus = PCAN_USB.Status()

        ' Any read result other than OK or an empty queue, or a nonzero adapter status, closes the
        ' channel before the search initialises it at each baud.
        If Not (lngCanRead = CANResult.ERR_OK Or lngCanRead = CANResult.ERR_QRCVEMPTY) Or Not glbRetCanStatus = 0 Then
            lngCanStatus = PCAN_USB.Close()
        End If

        'sStart the Init process, we want to change the BAUD rate as well
        blnBaudIndexChange = False
        ' Stays True unless the adapter reports a nonzero status after a try; it decides between
        ' the two failure reports at the end.
        blnBusActivityDetected = True
        intBaudIndexreset = 0
        lngReadTime = DateAndTime.Timer
        ' Two passes over the baud table; intBaudIndexreset goes back to 0 after a pass that found
        ' nothing.
        For ikeys = 0 To 1

            Do

                intBaudIndex = BaudCodes(intBaudIndexreset)
                ComboBox1_BaudSelect.SelectedIndex = intBaudIndexreset
                txtInfo.Text = "Searching for NodeID and Baud." & vbCrLf & "Please wait..........." + vbCrLf + "Baud: " + ComboBox1_BaudSelect.Text

                Application.DoEvents()
                'Init bus
                lngCanStatus = PCAN_USB.Init(intBaudIndex, 0)

                ' Settle time grows with the baud index: index 0 waits 235 ms, index 3 waits 535
                ' ms and index 8 waits 1035 ms.
                DelayMs(235 + 100 * intBaudIndexreset)

                'Send an command
                CanMessage.DATA(0) = &H82
                ' In CANopen, an NMT frame on ID 0 with command 82h and node 00h asks every node
                ' to reset communication, after which each node sends a boot-up frame.
                CanMessage.DATA(1) = &H0
                CanMessage.ID = 0
                CanMessage.Len = 2
                CanMessage.MsgType = PCAN_USB.MsgTypes.MSGTYPE_STANDARD
                lngCanWrite = CANLight.Write(CanMessage)

                'ime to wait for traffic
                vardata = 0


                ' Polls every 10 ms until a frame arrives, a bus warning or bus-off result comes
                ' back, or 700 ms pass. DateAndTime.Timer counts seconds since midnight, so a
                ' negative elapsed time means midnight passed and 86,400,000 ms is added back.
                lngReadStarTime = DateAndTime.Timer * 1000
                lngReadstopTime = (DateAndTime.Timer * 1000) - lngReadStarTime
                Do
                    vardata = vardata + 1
                    Application.DoEvents()
                    lngCanRead = CANLight.Read(CanMessage)
                    DelayMs(10)
                    lngReadstopTime = (DateAndTime.Timer * 1000) - lngReadStarTime
                    If lngReadstopTime < 0 Then lngReadstopTime = lngReadstopTime + 86400000
                Loop While (lngReadstopTime <= 700) And lngCanRead <> CANResult.ERR_OK And lngCanRead <> CANResult.ERR_BUSLIGHT And lngCanRead <> CANResult.ERR_BUSHEAVY And lngCanRead <> CANResult.ERR_BUSOFF

                'Check the outcome
                If lngCanRead = CANResult.ERR_OK Then
                    'We found our device
                    'Remember the baud rate we identified
                    blnBaudIndexChange = True
                    ' A received frame leaves the channel open at this baud, so the queued frames
                    ' can be read after the loop.
                    glbRetCanStatus = PCAN_USB.Status()
                Else
                    'Wrong baud --> increment baud rate and try again
                    intBaudIndexreset = intBaudIndexreset + 1
                    ' Any other outcome, bus warnings and bus-off included, closes the channel and
                    ' advances to the next baud index.
                    glbRetCanStatus = PCAN_USB.Status()
                    lngCanStatus = PCAN_USB.Close()
                End If

                ' A nonzero status after any try, even an early one, leaves blnBusActivityDetected
                ' False for the rest of the search.
                If glbRetCanStatus <> 0 Then
                    'OK, frakk, hack around a strange bug here...
                    blnBusActivityDetected = False
                End If

                'Check timer so we don't loop forever
                lngCANreadtime = DateAndTime.Timer - lngReadTime
                If lngCANreadtime >= 0.311 Then
                    Application.DoEvents()
                End If
            Loop While Not (blnBaudIndexChange Or intBaudIndexreset > 8 Or lngCANreadtime >= 30.311)
            ' The inner loop ends on a found baud, after index 8, or once 30.311 s have passed
            ' since lngReadTime. That start time is taken once before the first pass, so after a
            ' timeout the second pass gets a single try.
            If blnBaudIndexChange Then Exit For
            intBaudIndexreset = 0
        Next ikeys
        txtInfo.Text = ""

        'Output a result
        If blnBaudIndexChange And lngCanRead = CANResult.ERR_OK Then
            txtInfo.Text = "Bus Activity Detected and Message Received." & vbCrLf
            ' intBaudIndexreset still holds the index that answered, since it only advances on
            ' failure.
            intBaudIndex = BaudCodes(intBaudIndexreset)
            Dim strAXISMessage As String
            strAXISMessage = "Baud of " & BaudDecode(intBaudIndex) + " Detected!"
            txtInfo.Text = strAXISMessage + vbCrLf + txtInfo.Text

            ' The heading is 22 characters long, so the length test below is True only when at
            ' least one node ID has been appended.
            strNodeIds = "NodeId(s) detected are"
            Do While (lngCanRead = CANResult.ERR_OK)
                ' The low seven bits of a frame ID give the node ID, e.g. a boot-up frame on 741h
                ' yields 41h.
                lngNodeID = CanMessage.ID And &H7F
                If lngNodeID >= 0 And lngNodeID <= 127 Then
                    strNodeIds = strNodeIds + " " + fHex(lngNodeID, 1) + "h"
                End If
                lngCanRead = CANLight.Read(CanMessage)

                Application.DoEvents()
            Loop

            If Len(strNodeIds) > 22 Then
                txtInfo.Text = strNodeIds + vbCrLf + txtInfo.Text
                ComboBox1_BaudSelect.SelectedIndex = intBaudIndexreset
                ' Only the last listed node ID goes into the node ID box before connecting.
                Text1_NodeId.Text = Hex(lngNodeID).ToString
                ' cmdCAN_InitKey_Click appends received frames to txtInfo, so the detection text
                ' is saved and restored around the call.
                lngTestTime = txtInfo.Text
                cmdCAN_InitKey_Click(0, New EventArgs)
                txtInfo.Text = lngTestTime
            Else
                txtInfo.Text = "No NodeIds Identified" + vbCrLf + txtInfo.Text
            End If

        ElseIf (blnBaudIndexChange = False) And (blnBusActivityDetected = True) Then
            ' Reached when every try timed out while the adapter status stayed 0.
            frmMsgBoxZenlaza.MsgBoxMG("    No Bus activity detected." & vbCrLf & "Cycle power to the unit to induce a " & vbCrLf & "'BootUp Msg'then 'Find node ID' again.", 0, "Error", "error.png", False, 0)
            cmdCAN_CloseKey_Click(0, New EventArgs)
            txtInfo.Text = "No Bus activity detected." & vbCrLf + txtInfo.Text
        Else
            ' Reached when no baud answered and the adapter reported a nonzero status during the
            ' search.
            MsgBox("Bus Error. Unable to detect baud." & vbCrLf & "Probably CAN bus hardware issue.", MsgBoxStyle.Critical, "Error")
            MsgBox("Check Bus Power and Connections.", MsgBoxStyle.Critical, "Error")
            txtInfo.Text = "Bus Error. Unable to detect baud." & vbCrLf + txtInfo.Text
            cmdCAN_CloseKey_Click(0, New EventArgs)
        End If

    End Sub

    Private Sub cmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click
        Form1.CAN_VersionInfoKey_Click(0, New EventArgs)
    End Sub

    ''' <summary>
    ''' Connects at this form's node ID through Form1 and waits 500 ms. It then drains the receive
    ''' queue into txtInfo, one line per frame, e.g. "ID = 741h, Data = 0", for as long as Read
    ''' returns 0. Afterwards it reads the firmware version and switches on Form1's SDO monitoring.
    ''' </summary>
    Private Sub cmdCAN_InitKey_Click(sender As Object, e As EventArgs) Handles cmdCAN_InitKey.Click
        Form1.Text1_NodeId.Text = Me.Text1_NodeId.Text
        Form1.CAN_InitKey_Click(0, New EventArgs)
        Cmd1SetNodeId.Enabled = True
        msDelay(500)
        Dim CanMessage As PCAN_USB.TPCANMsg
        Dim tpcan_result As Object
        tpcan_result = PCAN_USB.Read(CanMessage)
        While tpcan_result = 0
            Dim strMessage As String
            strMessage = "ID = " + Hex(CanMessage.ID) + "h"
            If Not (CanMessage.LEN = 0) Then
                strMessage = strMessage + ", Data ="
            End If
            For iCounter As Integer = 0 To (CInt(CanMessage.LEN) - 1) Step 1
                strMessage = strMessage + " " + Hex(CanMessage.DATA(iCounter))
            Next
            txtInfo.AppendText(strMessage + vbCrLf)
            tpcan_result = PCAN_USB.Read(CanMessage)
        End While
        ReadAppVer()
        Form1.CheckMonitorSdo.Checked = True
    End Sub

    Private Sub cmdCAN_CloseKey_Click(sender As Object, e As EventArgs) Handles cmdCAN_CloseKey.Click
        Form1.CAN_CloseKey_Click(0, New EventArgs)
        ' Disables the set-node button again, undoing its enabling in cmdCAN_InitKey_Click.
        Cmd1SetNodeId.Enabled = False
    End Sub

    Private Sub cmdCAN_Status_Click(sender As Object, e As EventArgs) Handles cmdCAN_Status.Click
        Form1.CAN_StatusKey_Click(0, New EventArgs)
    End Sub

    Private Sub Text1_NodeId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text1_NodeId.KeyPress
        ' Key filtering is delegated to Form1 with the same event args object, so any change Form1
        ' makes to it applies to this key press too.
        Form1.Text1_NodeId_KeyPress(0, e)
    End Sub

    Private Sub Text1_NodeId_TextChanged(sender As Object, e As EventArgs) Handles Text1_NodeId.TextChanged
        If blnIsLoaded = False Then
            Exit Sub
        End If
    End Sub

    Private Sub Cmd1SetNodeId_Click(sender As Object, e As EventArgs) Handles Cmd1SetNodeId.Click
        ' Only raises the shared glbSetNodeIdAndBaud flag; nothing in this form reads it.
        glbSetNodeIdAndBaud = True
    End Sub

    Private Sub Cmd1SetNodeId_MouseHover(sender As Object, e As EventArgs) Handles Cmd1SetNodeId.MouseHover
        ' Disables the button on hover unless the CAN status label reads exactly "0h = ok"; in
        ' this form only a new init enables it again.
        If lblLabelCanStatus.Text = "0h = ok" Then
            'nothing
        Else
            Me.Cmd1SetNodeId.Enabled = False
        End If
    End Sub

    Public Sub tDelay_Tick(sender As Object, e As EventArgs) Handles tDelay.Tick
        ' Sets the shared timeout flag to -1 and stops the timer, so each enabling gives a single
        ' tick.
        iTimed_Out = -1
        tDelay.Enabled = False
    End Sub

    Private Sub cmdFindID_Click(sender As Object, e As EventArgs) Handles cmdFindID.Click
        FindIDnew()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmMDImain.AboutToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads CANupgrader.ini from the user data folder and skips lines until the "[Start]Form3"
    ''' marker. Keys are parsed until a blank line: Form3's place and file.
    ''' </summary>
    Public Sub LoadInfoFromIniFile()

        Dim sLine As String = "" ' One line from the ini file
        Dim sKeyWord As String 'Keyword parsed from the line
        Dim sAssignment As String 'Content of the key word parsed from the line
        Dim sParameter As String

        Dim sContent As String 'Instructions and directives from the ini file
        Dim sRightStr As String
        Dim iTempNr As Object
        Dim iEqualPos As Object

        ' The ini file lives in the per-user data folder returned here, which is also kept in the
        ' shared glbExecuteDir.
        glbExecuteDir = strGetAndOrEstablish_AppUserDataLocation()

        If Strings.Left(glbExecuteDir, 1) = "C" _
        Or Strings.Left(glbExecuteDir, 1) = "D" Then
        Else
        End If

        sParameter = glbExecuteDir + "\" + "CANupgrader.ini"

        ' Any file error, such as a missing file or reaching the end before the marker, jumps to
        ' the handler at the end of the method.
        On Error GoTo err_LoadInfoFromIniFile

        iTempNr = FreeFile()

        FileOpen(iTempNr, sParameter, OpenMode.Input, OpenAccess.Read)

        Do
            sLine = LineInput(iTempNr)
        Loop While sLine <> "[Start]Form3"

        Do
            sLine = LineInput(iTempNr)
            iEqualPos = InStr(1, sLine, "=")

            ' For example, "Left=120" puts '=' at position 5, which gives the keyword "Left" and
            ' the right part "120". Keys not listed below are ignored, and PgmList is matched but
            ' not applied.
            sKeyWord = Mid(sLine, 1, iEqualPos - 1) 'pick apart the line from the ini file
            sRightStr = Strings.Right(sLine, Len(sLine) - iEqualPos) 'KeyWord = Assignment

            Select Case sKeyWord
                Case "Left" 'Left side of window
                    Form3.Left = Val(sRightStr)
                Case "Top" 'Top side of window
                    Form3.Top = Val(sRightStr)
                Case "PgmList" 'List of programs on screen of this form
                Case "PgmText" 'Content of programs on screen of this form
                    Form3.txtFile.Text = sRightStr

            End Select
        Loop Until sLine = ""  '  'Repeat until the last text line
        FileClose(iTempNr)

        'if in here, then something happen that messed up loading Form3's location
        'Therefore, just leave everything the way Windoz wants it to be 
        Exit Sub

' Closes the file on any error; values already applied to Form3 before the error stay in effect.
err_LoadInfoFromIniFile:
        FileClose(iTempNr)

    End Sub

    Private Sub Button_Go_Click(sender As Object, e As EventArgs) Handles Button_Go.Click
        ' InStr returns the match position, and any nonzero position counts as True. "Position" is
        ' tested first, so it wins if both words appear.
        If InStr(ComboBox_Profile.Text, "Position") Then
            glbEngageTgtPosition = True
        ElseIf InStr(ComboBox_Profile.Text, "Velocity") Then
            glbEngageTgtVelocity = True
        End If
    End Sub

    Private Sub Button_HaltVsMotion_Click(sender As Object, e As EventArgs) Handles Button_HaltVsMotion.Click
        ' Flips the caption between the two modes, tags the button with "W" and mirrors the state
        ' to Form1's halt button as "Motion" or "Halt".
        If Button_HaltVsMotion.Text = "In Motion Mode" Then
            Button_HaltVsMotion.Text = "In Halt Mode"
        Else
            Button_HaltVsMotion.Text = "In Motion Mode"
        End If
        Button_HaltVsMotion.Tag = "W"
        Form1.cmdHalt.Text = If(Button_HaltVsMotion.Text = "In Motion Mode", "Motion", "Halt")
    End Sub

    Private Sub ComboBox_Profile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Profile.SelectedIndexChanged
        ' Flagged even when the text matches neither word, in which case glbDesiredMode keeps its
        ' old value.
        glbCycleModeOfOperations = True
        If InStr(ComboBox_Profile.Text, "Position") > 0 Then
            ' Modes 1 and 3 are the CANopen drive-profile modes of operation for profile position
            ' and profile velocity.
            glbDesiredMode = 1
            Label_ToPosOrVel.Text = "Move Relative:"
        ElseIf InStr(ComboBox_Profile.Text, "Velocity") > 0 Then
            glbDesiredMode = 3
            Label_ToPosOrVel.Text = "Set Velocity To:"
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Form1's SDO monitoring is switched off and given 100 ms before Form3 opens; the remap
        ' menu item does the same before showing Form2_Remap.
        Form1.CheckMonitorSdo.Checked = False
        msDelay(100)
        Form3.Show()
    End Sub

    Private Sub Button_OperationEnable_Click(sender As Object, e As EventArgs) Handles Button_OperationEnable.Click
        ' While Form1's SDO monitor is on, the request is left as a "W" tag on Form1's toggle
        ' button instead of calling Device_Control_Operation_Enable directly.
        If Form1.CheckMonitorSdo.Checked = True Then
            Form1.cmdOperToggle.Tag = "W"
        Else
            Device_Control_Operation_Enable()
        End If
    End Sub

    Private Sub ComboBox1_BaudSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1_BaudSelect.SelectedIndexChanged
        ' Form1's list box SelectedIndex carries the baud index between the two forms on load and on
        ' close.
        Form1.ListBox1_BaudSelect.SelectedIndex = Me.ComboBox1_BaudSelect.SelectedIndex
        ' Scrolls Form1's list so the selected baud is its top visible row.
        Form1.ListBox1_BaudSelect.TopIndex = Me.ComboBox1_BaudSelect.SelectedIndex
    End Sub

    Private Sub ListBox1_BaudSelect_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub EdsFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EdsFilesToolStripMenuItem.Click
        ' Process.Start hands the web address to the shell's default handler; any failure is shown
        ' with its full exception text.
        Dim sFileLoc As String = "https://vendor.example/downloads/firmware.html"
        Try
            System.Diagnostics.Process.Start(sFileLoc)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub TextBox_Set_Pos_Vel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Set_Pos_Vel.KeyPress
        ' Enter (character 13) in the set-point box has the same effect as the Go button.
        If e.KeyChar = Chr(13) Then 'means enter key
            If InStr(ComboBox_Profile.Text, "Position") Then
                glbEngageTgtPosition = True
            ElseIf InStr(ComboBox_Profile.Text, "Velocity") Then
                glbEngageTgtVelocity = True
            End If
        End If
    End Sub

    Private Sub RemapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemapToolStripMenuItem.Click
        Form1.CheckMonitorSdo.Checked = False
        msDelay(100)
        Form2_Remap.Show()
    End Sub

    ''' <summary>
    ''' Locates the sibling tools from this program's build output. The parent of the startup folder
    ''' replaces the hard-coded install path, each relative path is appended to it, and the current
    ''' directory is set back to the startup folder. Each menu item is disabled first and enabled
    ''' only if its executable exists, with the found path stored in the matching launch settings.
    ''' </summary>
    Private Sub UtilitiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtilitiesToolStripMenuItem.Click
        Dim sInstallPath As String
        Dim LMDxPstring As String
        Dim LMDxMstring As String
        Dim LMDxEstring As String

        sInstallPath = "C:\Program Files (x86)\Calraro VELLENO\Liberty CyriRio"
        ' Here the programs are built beside this one: <top>/<part>/src/bin/Debug/net48, four folders
        ' above the startup folder's parent.
        LMDxPstring = "/../../../../005_prjPulseDirection/src/bin/Debug/net48/Pulse Direction Interface.exe"
        LMDxMstring = "/../../../../004_MOTIONTerminal/src/bin/Debug/net48/MOTIONTerminal.exe"
        LMDxEstring = "/../../../../002_EthernetInterface/src/bin/Debug/net48/EthernetInterface.exe"

        Dim CyriRioLibertyLabInstaller As String = System.Windows.Forms.Application.StartupPath()
        System.IO.Directory.SetCurrentDirectory(CyriRioLibertyLabInstaller)
        System.IO.Directory.SetCurrentDirectory("..")
        sInstallPath = System.IO.Directory.GetCurrentDirectory
        System.IO.Directory.SetCurrentDirectory(CyriRioLibertyLabInstaller)

        Try
            'Pulse and Direction Interface
            mnuPulseDir.Enabled = False
            If System.IO.File.Exists(sInstallPath + LMDxPstring) = True Then
                procLMDxP.FileName = sInstallPath + LMDxPstring

                mnuPulseDir.Enabled = True
            End If
            'Motion COntrol Interface
            mnuMotionControl.Enabled = False
            If System.IO.File.Exists(sInstallPath + LMDxMstring) = True Then
                procLMDxM.FileName = sInstallPath + LMDxMstring

                mnuMotionControl.Enabled = True
            End If
            'Ethernet Interface
            mnuEthernet.Enabled = False
            If System.IO.File.Exists(sInstallPath + LMDxEstring) = True Then
                procLMDxE.FileName = sInstallPath + LMDxEstring

                mnuEthernet.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Starts the tool with the settings filled by the Utilities menu handler, which enables this
    ''' item only when the file exists.
    ''' </summary>
    Private Sub PulseAndDirectionInterfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuPulseDir.Click
        Try
            Process.Start(procLMDxP)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub mnuMotionControl_Click(sender As Object, e As EventArgs) Handles mnuMotionControl.Click
        Try
            Process.Start(procLMDxM)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub mnuEthernet_Click(sender As Object, e As EventArgs) Handles mnuEthernet.Click
        Try
            Process.Start(procLMDxE)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class
