' Runs an interactive encoder remap on a drive reached over the TCP link. It first checks the
' connection, gets the user's confirmation and checks the product type. It then captures the
' drive's current settings with "PR xx" queries. If the user allows motion, it sends temporary
' settings, queries R1 and grades the P: and M: values. Finally it sends "FT= 0" and writes each
' captured value back as "name=reply". Every exchange follows the same pattern: clear strReMapStr,
' send a carriage-return-terminated byte buffer, pause with msDelay, then read the reply from
' strReMapStr. Once blnReMapInProc is set True, it stays True for the whole sequence and is set
' False again on every exit.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu Items"
    ''' <summary>
    ''' Three early exits can happen before anything is written to the drive: no connection, a
    ''' cancel at the first warning, or an unrecognised product reply. None of them needs a restore.
    ''' </summary>
    Private Sub mnuLMDremap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLMDremap.Click
        ' --- THIS FUNCTION REMAPS LMD INTEGRATED ENCODERS TO 4 MICRO-POSITION SPACE
        '     SO THEY WILL BE A RELATIVE CONCEPT WITH A SINGLE HOME INDEX
        '
        '     WHEN NOT REPLACING THE SOFTWARE WITHIN THE LMD MDRIVES CONNECT TO
        '     THE AVSB/AIB VIA THE RS422 INTERFACE.  NEW SOFTWARE MUST BE PUT INTO
        '     THE CYRIRIO WITH THE DOWNLOAD UTILITY FROM THE DISK INCLUDED WITH
        '     THE FLASH DOWNLOADER KIT.  CONSULT USER MANUAL PART # 23381 FOR MORE
        '     INFORMATION ON THAT UTILITY.
        Dim bytTmpData(6) As Byte
        ' Holds the ASCII text of each command before its characters are copied into bytTmpData;
        ' the master Catch also reuses it for the exception text.
        Dim strTmpData As String
        Dim bytSkipN As Boolean
        ' Collects every failure of the motion test (bad R1 values, missing markers or an
        ' exception) and alone decides which final message is shown; it does not stop the restore
        ' steps.
        Dim bytEncoderFail As Boolean

        bytSkipN = False
        bytEncoderFail = False
        ' --- AN ESTABLISHED TCP/IP CONNECTION ON PORT 503 TO THE AIB IS REQUIRED
        If cmdConnect.Text = "Connect" Or Not (txtPortNo.Text = "503") Then
            MsgBox("Unit must have an established TCP connection over port 503 before remapping an encoder.", MsgBoxStyle.Critical, "Encoder Remap Utility")
            Exit Sub
        End If

        Dim Response As MsgBoxResult
        Response = MsgBox("This utility will remap LMD CyriRio products with" & vbNewLine & _
                                "encoder (LMDCxx)." & vbNewLine & vbNewLine & _
                                  "REMAPPING WITH A LOAD ON THE SHAFT MAY RESULT " & vbNewLine & _
                                  "IN UNPREDICTABLE OPERATION!" & vbNewLine & vbNewLine & _
                                  "                                                      CONTINUE?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
        ' Cancelling at this first prompt exits before any command is sent, so the drive is
        ' untouched.
        If Response = MsgBoxResult.Cancel Then
            MsgBox("Aborting remap utility.", MsgBoxStyle.Critical, "Encoder Remap Utility")
            Exit Sub
        End If

        Try
            ' Each exit path below clears the wait cursor and blnReMapInProc, so any new exit
            ' added after this point must clear both as well.
            Me.UseWaitCursor = True ' Set the wait cursor over the window
            tabMain.SelectedIndex = TABSEM_IDX ' Go to the terminal tab to show exchange.
            '
            ' ** capture start parameters for the microstep resolution, encoder
            ' ** enable off and fault tolerance off
            strTmpData = "PR PN"
            ' Each command is built byte by byte from Asc of each character, then 13 (carriage
            ' return) as terminator. "PR PN" fills indices 0-4 and index 5 gets 13; the array has
            ' seven elements (0..6), so index 6 keeps the zero it was created with.
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            Dim strRunCurrent As String, strEncoder As String, strMicrosteps As String
            Dim strFaultTolerance As String, strRegisterA As String, strRegisterD As String
            Dim strVI As String, strVM As String, strAS As String, strEE As String
            '
            blnReMapInProc = True
            ' Cleared before every send so that, after the delay, strReMapStr holds only the reply
            ' to that one command.
            strReMapStr = ""
            ' --- SEND THE FIRST MESSAGE
            send_socket(bytTmpData, 1, False)
            ' The first query waits 1000 ms, twice the 500 ms used for the later queries; if
            ' strReMapStr holds neither product text by then, the check below ends the utility.
            msDelay(1000)
            ' The reply passes if it contains "LMDC" or "LMDA" anywhere; because the checks are
            ' nested, only a reply with neither text exits.
            If InStr(strReMapStr, "LMDC") < 1 Then
                If InStr(strReMapStr, "LMDA") < 1 Then
                    MsgBox("Your CyriRio product is incompatible with the Encoder Remap Utility.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
                    strReMapStr = ""
                    blnReMapInProc = False
                    Me.UseWaitCursor = False
                    Exit Sub
                End If
            End If
            ' The settings are captured in the order AS, RC, DE, A, D, VI, VM, MS, EE. Each raw
            ' reply is stored verbatim for the restore phase.
            strTmpData = "PR AS"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' Whatever text arrived in the 500 ms window is saved unchanged. An empty reply is
            ' saved as empty and later sent back as "AS=" with nothing after it.
            strAS = strReMapStr
            '
            strTmpData = "PR RC"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' The RC reply is saved in strRunCurrent and restored below as "RC=" & strRunCurrent.
            strRunCurrent = strReMapStr
            '
            strTmpData = "PR DE"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' strEncoder is later compared with exactly "1" or "3" to decide whether to toggle DE,
            ' so only a reply of bare digits can match that test.
            strEncoder = strReMapStr
            '
            strTmpData = "PR A "
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strRegisterA = strReMapStr
            '
            strTmpData = "PR D "
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strRegisterD = strReMapStr
            '
            strTmpData = "PR VI"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strVI = strReMapStr
            '
            strTmpData = "PR VM"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strVM = strReMapStr
            '
            strTmpData = "PR MS"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strMicrosteps = strReMapStr
            '
            strTmpData = "PR EE"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            strFaultTolerance = strReMapStr ' responds like "EE= 4"
            '
            Response = MsgBox("MOTION WILL NOW  OCCUR!" & vbNewLine & _
                                 "One rev. CW and one rev CCW.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, _
                                 "Encoder Remap Utility")
            ' Only OK continues to the motion steps; any other answer takes the Else branch below.
            If Response = MsgBoxResult.Ok Then
                ' Turns any exception during the motion steps into bytEncoderFail = True instead
                ' of jumping to the master Catch, so the "FT= 0" and restore steps after it still
                ' run.
                Try
                ' set the microsteps for 256
                ReDim bytTmpData(7)
                strTmpData = "MS=256"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = CByte(Asc(Mid(strTmpData, 6, 1)))
                bytTmpData(6) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                ' ** disable the encoder
                ReDim bytTmpData(6)
                ' The text includes a space, making it five characters so it fits the same
                ' seven-byte layout as the "PR xx" queries.
                strTmpData = "EE= 0"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                '
                ' ** turn the fault tolerance up to an upper tolerance to prevent the unit
                ' from faulting during the remap process
                ReDim bytTmpData(9)
                ' Eight characters plus 13 fill indices 0-8 of the ten-byte buffer made by ReDim
                ' bytTmpData(9).
                strTmpData = "ft=51200"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = CByte(Asc(Mid(strTmpData, 6, 1)))
                bytTmpData(6) = CByte(Asc(Mid(strTmpData, 7, 1)))
                bytTmpData(7) = CByte(Asc(Mid(strTmpData, 8, 1)))
                bytTmpData(8) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                '
                ' ** turn the key faults off
                ReDim bytTmpData(6)
                strTmpData = "FT=16"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(8000) ' wait for about eight seconds.
                '
                blnReMapInProc = True
                strTmpData = "PR R1"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                ' the string contains the total number of counts in the encoder units
                Dim intTest2 As Integer, intTest1 As Integer
                ' InStr returns 0 for a missing marker. A missing "M: ", or one that is not more
                ' than four characters past "P: ", fails the test through the Else branch.
                intTest1 = InStr(strReMapStr, "P: ")
                intTest2 = InStr(strReMapStr, "M: ")
                If intTest2 > intTest1 + 4 Then
                    ' Example: for the reply "P: 7 M: 13 A:" the markers are at positions 1 and 6,
                    ' and 6 > 1 + 4 passes. Mid from position 4 gives text starting "7 ", which
                    ' Val reads as 7. Mid from position 9 up to "A:" at 12 gives "13 ", which Val
                    ' reads as 13.
                    intTest1 = CInt(Val(Mid(strReMapStr, intTest1 + 3, InStr(intTest1 + 3, strReMapStr, " "))))
                    intTest2 = CInt(Val(Mid(strReMapStr, intTest2 + 3, InStr(intTest2, strReMapStr, "A:") - (intTest2 + 3))))
                    ' Each value must be 7, 11, 13, 14 or 15. Either value outside that set marks
                    ' the remap as failed, but the code still goes on to restore the settings.
                    Select Case intTest1
                        Case 7, 11, 13, 14, 15 ' valid
                        Case Else
                            bytEncoderFail = True
                    End Select
                    Select Case intTest2
                        Case 7, 11, 13, 14, 15 ' valid
                        Case Else
                            bytEncoderFail = True
                    End Select
                Else
                    bytEncoderFail = True
                End If
                Catch exMotion As Exception
                    bytEncoderFail = True
                End Try
            Else
                ' ** disable the fault tolerance 
                ReDim bytTmpData(6)
                ' Only queries have been sent at this point, none of the temporary settings, so
                ' this cancel path sends just "FT= 0" and skips the restore sequence.
                strTmpData = "FT= 0"
                bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
                bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
                bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
                bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
                bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
                bytTmpData(5) = 13
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                Me.UseWaitCursor = False
                blnReMapInProc = False
                MsgBox("Remap canceled.", MsgBoxStyle.Information, "Abort")
                Exit Sub
            End If
            '
            ' ** disable the fault tolerance 
            ReDim bytTmpData(6)
            ' Reached after both a passing and a failing motion test, so "FT= 0" is sent on both
            ' outcomes before the restore phase.
            strTmpData = "FT= 0"
            bytTmpData(0) = CByte(Asc(Mid(strTmpData, 1, 1)))
            bytTmpData(1) = CByte(Asc(Mid(strTmpData, 2, 1)))
            bytTmpData(2) = CByte(Asc(Mid(strTmpData, 3, 1)))
            bytTmpData(3) = CByte(Asc(Mid(strTmpData, 4, 1)))
            bytTmpData(4) = CByte(Asc(Mid(strTmpData, 5, 1)))
            bytTmpData(5) = 13
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            '
            '
            ' --- RESTORE NON-VOLATILE CHANGED VALUES BACK TO THEIR VALUES
            Dim K As Integer, L As Integer
            ' ** restore the microstep resolution
            strTmpData = "MS=" & strMicrosteps
            ' Restore commands vary in length, so the buffer is sized from the text. ReDim(1 + L)
            ' gives L + 2 bytes: for example, "MS=256" has L = 6 and gives eight bytes.
            ' Array.Clear zeroes them before ByteAssemb gets the text, its length and the buffer.
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' The restores run in the order MS, RC, A, D, VI, VM, AS, DE, EE. Each one sends the
            ' name, "=" and the raw reply captured earlier, so any extra text in a reply is sent
            ' back with it.
            strTmpData = "RC=" & strRunCurrent
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            '
            ' ** reset the microsteps register A 
            strTmpData = "A=" & strRegisterA
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the microsteps register D
            strTmpData = "D=" & strRegisterD
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the microsteps VI 
            strTmpData = "VI=" & strVI
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the microsteps VM 
            strTmpData = "VM=" & strVM
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the microsteps axis select
            strTmpData = "AS=" & strAS
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the microsteps encoder enable status
            strTmpData = "DE=" & strEncoder
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            ' ** reset the fault tolerance values ' "EE=   "
            strTmpData = "EE=" & strFaultTolerance
            L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
            K = ByteAssemb(strTmpData, L, bytTmpData)
            strReMapStr = ""
            send_socket(bytTmpData, 1, False)
            msDelay(500)
            '
            If strEncoder = "3" Or strEncoder = "1" Then
                ' ** toggle the encoder to force the encoder to re-read the position
                strTmpData = "DE=0"
                ' Runs only when strEncoder is exactly "1" or "3". DE is set to 0 and then to 1,
                ' which leaves DE at 1 whichever of the two values was captured.
                L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
                K = ByteAssemb(strTmpData, L, bytTmpData)
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
                strTmpData = "DE=1"
                L = Len(strTmpData) : ReDim bytTmpData(1 + L) : Array.Clear(bytTmpData, bytTmpData.GetLowerBound(0), bytTmpData.Length)
                K = ByteAssemb(strTmpData, L, bytTmpData)
                strReMapStr = ""
                send_socket(bytTmpData, 1, False)
                msDelay(500)
            End If
            '
            Me.UseWaitCursor = False
            ' Cleared only after the last restore command, so the flag covers the full restore
            ' phase.
            blnReMapInProc = False
            '
            If Not bytEncoderFail Then
                ' The message depends only on bytEncoderFail; the restore commands above were sent
                ' in either case.
                MsgBox("Successfully remapped!", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Encoder Remap Utility")
            Else
                MsgBox("Failed to remap!" & vbNewLine & "Consult factory.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, _
                             "Encoder Remap Utility")
            End If
        Catch ex As Exception
            ' Any exception inside the Try outside the motion steps ends here. This
            ' path resets the flag and the cursor but sends nothing to the drive, so settings stay
            ' as they were when the error occurred.
            strReMapStr = ""
            blnReMapInProc = False
            Me.UseWaitCursor = False
            MsgBox("Error in communications or remap execution of LMD CyriRio unit.", MsgBoxStyle.Critical, "Error: Master Try")
            strTmpData = ex.ToString
        End Try
    End Sub
#End Region

End Class
