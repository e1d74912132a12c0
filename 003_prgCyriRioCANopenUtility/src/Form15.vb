' Runs two interactive encoder synchronization tests on a CANopen drive and logs each
' expected-versus-actual check into RichTextBox1. Both tests enable the drive with the CiA 402
' controlword sequence, home it in place, switch to profile position mode, and write an auto-sync
' option to object 2031h. Each then waits in a polling loop until the operator presses Continue.
' CmdContinue.Tag is the shared state: a test sets it to "wait", the Continue click clears it, and
' either test button returns at once while it is non-empty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class Form15
	Inherits System.Windows.Forms.Form
	
	Private Sub CmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdContinue.Click
		
		' Clearing the Tag ends whichever wait loop is running; the loops notice only because they
		' call DoEvents.
		CmdContinue.Tag = ""
		
	End Sub
	
	Private Sub Cmd2EncoderAutoSyncTiming_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd2EncoderAutoSyncTiming.Click
		
        Dim OK As Object
        Dim startTime As Object

		' DoEvents in the wait loop lets this button be clicked again, so a non-empty Tag means a
		' test is already waiting and no nested run starts.
		If CmdContinue.Tag <> "" Then Exit Sub
		RichTextBox1.Text = ""
		Dim dummy0 As Object
		Dim startSyncPos As Object
		Dim syncTimeMs As Object
		
		' Val reads the text as hexadecimal, e.g. "1F" becomes "&H01F" = 31; the extra 0 makes an
		' empty box give 0.
		If glbNodeId = 0 Then glbNodeId = Val("&H0" & Form1.Text1_NodeId.Text)
		' Controlword 6040h is stepped 6, 7, 15 (shutdown, switch on, enable operation), the CiA
		' 402 order for reaching operation enabled.
		OK = Write_Index_Direct(False, glbNodeId, &H2031, 0, 311, 8, 1)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 6, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 7, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
		' Home offset 607Ch is set before homing mode (6060h = 6) and homing method 35 are
		' selected.
		OK = Write_Index_Direct(False, glbNodeId, &H607C, 0, 311, 10000, 4)
		OK = Write_Index_Direct(False, glbNodeId, &H6060, 0, 311, 6, 1)
		OK = Write_Index_Direct(False, glbNodeId, &H6098, 0, 311, 35, 1)
		
		' Controlword 31 sets bit 4 to start homing, and 15 clears that bit again.
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 31, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
		
		OK = Read_Index_Direct(False, glbNodeId, &H6064, 0, 311, True, dummy0)
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(1, -10000, dummy0, "start position units")
		
		OK = Read_Index_Direct(False, glbNodeId, &H5231, 0, 311, True, dummy0)
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(2, -400, dummy0, "encoder units")
		
		' Mode 1 is profile position, selected before the auto-sync option is armed.
		OK = Write_Index_Direct(False, glbNodeId, &H6060, 0, 311, 1, 1)
		
		RichTextBox1.Text = RichTextBox1.Text & Chr(13) & Chr(10)
		
		OK = Write_Index_Direct(False, glbNodeId, &H2031, 0, 311, &H18, 1)
		
		OK = Read_Index_Direct(False, glbNodeId, &H2031, 0, 311, True, dummy0)
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(3, &H18, dummy0, "AutoSync Options Setup")
		RichTextBox1.Text = RichTextBox1.Text & "Move encoder, press continue when ready" & Chr(13) & Chr(10)
		
		' The loop shows object 5231h live so the operator can see the encoder move until Continue
		' is pressed.
		CmdContinue.Tag = "wait"
		Do
			System.Windows.Forms.Application.DoEvents()
			OK = Read_Index_Direct(False, glbNodeId, &H5231, 0, 311, True, dummy0)
			Text1AutoSyncTiming.Text = dummy0.ToString()
		Loop While CmdContinue.Tag <> ""
		
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 7, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
		
		OK = Read_Index_Direct(False, glbNodeId, &H522D, 0, 311, True, startSyncPos)
		
		' Timer counts seconds since midnight, so start and elapsed times are milliseconds of the
		' day.
		startTime = DateAndTime.Timer * 1000
		' Polls 522Dh every 10 ms until it differs from startSyncPos or 3200 ms pass; the elapsed
		' time is then checked against 300 ms.
		Do
			
			OK = Read_Index_Direct(False, glbNodeId, &H522D, 0, 311, True, dummy0)
			syncTimeMs = DateAndTime.Timer * 1000 - startTime
			' Past midnight the difference goes negative; adding the 86,400,000 ms of a day
			' repairs it, e.g. start 86,399,900 and now 50 give -86,399,850 + 86,400,000 = 150.
			If syncTimeMs < 0 Then syncTimeMs = syncTimeMs + 86400000
			DelayMs(10)
        Loop Until (syncTimeMs >= 3200) Or (startSyncPos <> dummy0)
		
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(8, 300, syncTimeMs, "Sysnc Time in ms")
		
	End Sub
	
	Private Sub Cmd1EncoderSyncMethods_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1EncoderSyncMethods.Click
		
        Dim OK As Object
        Dim startTime As Object

		If CmdContinue.Tag <> "" Then Exit Sub
		RichTextBox1.Text = ""
		Dim i As Object
        Dim expectedEncoderPos As Object
        Dim expectedTargetPos As Object
        Dim dummy As Object
        Dim startSyncPos As Object
        Dim syncTimeMs As Object

        If glbNodeId = 0 Then glbNodeId = Val("&H0" & Form1.Text1_NodeId.Text)
		OK = Write_Index_Direct(False, glbNodeId, &H2031, 0, 311, 8, 1)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 6, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 7, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H607C, 0, 311, 10000, 4)
		OK = Write_Index_Direct(False, glbNodeId, &H6060, 0, 311, 6, 1)
		OK = Write_Index_Direct(False, glbNodeId, &H6098, 0, 311, 35, 1)
		
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 31, 2)
		OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
		
		OK = Read_Index_Direct(False, glbNodeId, &H6064, 0, 311, True, dummy)
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(1, -10000, dummy, "start position units")
		
		OK = Read_Index_Direct(False, glbNodeId, &H5231, 0, 311, True, dummy)
		RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(2, -400, dummy, "encoder units")
		
		OK = Write_Index_Direct(False, glbNodeId, &H6060, 0, 311, 1, 1)
		
		' Each pass writes 2031h as i * 10h + 8, giving options 08h, 18h, 28h and 38h in turn.
		For i = 0 To 3
			
			RichTextBox1.Text = RichTextBox1.Text & Chr(13) & Chr(10)
			
			OK = Write_Index_Direct(False, glbNodeId, &H2031, 0, 311, i * &H10 + 8, 1)
			OK = Read_Index_Direct(False, glbNodeId, &H2031, 0, 311, True, dummy)
			RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(3, i * &H10 + 8, dummy, "AutoSync Options Setup")
			RichTextBox1.Text = RichTextBox1.Text & "Move encoder to 420 counts, press continue when ready" & Chr(13) & Chr(10)
			
			CmdContinue.Tag = "wait"
			Do
				System.Windows.Forms.Application.DoEvents()
				OK = Read_Index_Direct(False, glbNodeId, &H5231, 0, 311, True, dummy)
				TextStatus.Text = dummy.ToString()
			Loop While CmdContinue.Tag <> ""
			
			OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 7, 2)
			OK = Write_Index_Direct(False, glbNodeId, &H6040, 0, 311, 15, 2)
			
			' Only the 18h pass (i = 1) times the sync, the same measurement
			' Cmd2EncoderAutoSyncTiming makes on its own.
			If i = 1 Then
                OK = Read_Index_Direct(False, glbNodeId, &H522D, 0, 311, True, startSyncPos)

                startTime = DateAndTime.Timer * 1000
                Do

                    OK = Read_Index_Direct(False, glbNodeId, &H522D, 0, 311, True, dummy)

                    syncTimeMs = DateAndTime.Timer * 1000 - startTime
                    If syncTimeMs < 0 Then syncTimeMs = syncTimeMs + 86400000
                    DelayMs(10)
                Loop Until (syncTimeMs >= 3200) Or (startSyncPos <> dummy)

                RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(8, 300, syncTimeMs, "Sysnc Time in ms")

            End If
			
			' &H136 is 310 ms of settling before the three positions are read.
			DelayMs(&H136)
			
			' Passes 1 and 2 expect 522Dh at 10500, and passes 0 and 3 expect -10000.
			If i = 0 Then expectedTargetPos = -10000
			If i = 1 Then expectedTargetPos = 10500
			If i = 2 Then expectedTargetPos = 10500
			If i = 3 Then expectedTargetPos = -10000
			
			If i = 0 Then expectedEncoderPos = 420
			If i = 1 Then expectedEncoderPos = 420
			If i = 2 Then expectedEncoderPos = 420
			If i = 3 Then expectedEncoderPos = -400
			
			OK = Read_Index_Direct(False, glbNodeId, &H522D, 0, 311, True, dummy)
			RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(5, expectedTargetPos, dummy, "522Dh position units")
			
			OK = Read_Index_Direct(False, glbNodeId, &H5231, 0, 311, True, dummy)
			RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(6, expectedEncoderPos, dummy, "5231h encoder units")
			
			OK = Read_Index_Direct(False, glbNodeId, &H6064, 0, 311, True, dummy)
			' 6064h is expected at 25 times the encoder count: 420 * 25 = 10500 and -400 * 25 =
			' -10000, matching the 522Dh targets.
			RichTextBox1.Text = RichTextBox1.Text & ExpectVsActual(7, expectedEncoderPos * 25, dummy, "6064h position units")
		Next i
		OK = Read_Index_Direct(False, glbNodeId, &H6041, 0, 311, False, dummy)
		
	End Sub
	
	Private Sub Form15_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The form opens as a child window of the main MDI form.
		Me.MdiParent = prgCyriRioCANopenUtility.frmMDImain
		
	End Sub
	
	Private Sub Form15_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' Close requests other than the MDI parent closing are cancelled and the form only hidden,
		' so it and its log remain for the next show.
		If UnloadMode <> System.Windows.Forms.CloseReason.MdiFormClosing Then
			Cancel = True
			Me.Hide()
		End If
        eventArgs.Cancel = Cancel
	End Sub
End Class
