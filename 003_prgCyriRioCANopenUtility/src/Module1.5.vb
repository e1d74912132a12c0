' Drives a CANopen DSP402 device through its controlword and modes, and turns CAN identifiers,
' statuswords and mode numbers into readable text. Test402StateHandler reads the statusword at
' 6041h and picks a controlword change from a test step held as a character in a form control's
' tag together with the masked status. It then writes 6040h, rereads 6041h and hands the expected
' and actual values to Verify_Value and Display_Results. The Describe functions are lookups over
' masked bits or mode numbers and touch no device. Cycle_Modes_of_Operations writes 6060h either
' from glbDesiredMode or by stepping the current mode.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Module1
   'TCLightMsg class for CanLight Communications

   'Variable used for changing modes of operation

   Private Sub Test402StateHandler()
      ' The test step is the character code of the first character of the tag, so a tag starting
      ' with "2" gives 50 and takes the "start_sent" branch; "4", "6" and "8" give 52, 54 and 56.
      Dim state As Object = Asc(Form1.Text402State(0).Tag), Idx6040ControlWord, Idx6041StatusWord

      ' The status is read once for dispatch; each branch rereads it after writing so the check
      ' sees the drive's answer rather than this stale value.
      Idx6041StatusWord = Read_Index(&H6041, 0, True)
      Select Case state
         Case 50 '"start_sent"  
            ' The mask &H6F drops bit 4 (Voltage Enabled) and bit 7 (Warning), as labelled in
            ' DSP402_State_Bit_Describe, so one state matches whatever those bits are.
            Select Case (Idx6041StatusWord And &H6F)
               ' &H40 is Switch On Disabled in DSP402_State_Description; for example controlword
               ' &H000F becomes &H0000 Or &H6 = &H0006, and the reread status is then expected to
               ' be &H21, Ready to Switch On.
               Case &H40 '"start_sent" case rotate left off, or rotate right off
                  ' And binds tighter than Or, so this is (control And &HFFF0) Or &H6, which
                  ' clears bits 0-3 and then sets bits 1 and 2.
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF0 Or &H6 'Read control index, change state transistion bits (0-6) to '0'b0000110 to do init_request
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  ' Sends the expected state, the reread status and the same &H6F mask to
                  ' Verify_Value, whose result Display_Results shows together with glbMyActualMsg.
                  Display_Results(Verify_Value(&H21, Idx6041StatusWord, &H6F), glbMyActualMsg)
               ' Here &HFFF8 clears only bits 0-2 and keeps bit 3, so &H000F becomes &H000E, not
               ' &H0006 as in the &H40 case.
               Case &H60 '"start_sent" case quick stop
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF8 Or &H6
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H21, Idx6041StatusWord, &H6F), glbMyActualMsg)
               ' Clearing bits 0-3 and setting 0-2 gives a low nibble of 7; for example &H0006
               ' becomes &H0007, and &H23 Switched On is expected.
               Case &H21 ''start_sent" IDX&H6041=0110001b, init_request ReadyToSwitchOn
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF0 Or &H7
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H23, Idx6041StatusWord, &H6F), glbMyActualMsg)
               ' Low nibble &HF also sets bit 3; for example &H0007 becomes &H000F, and &H27
               ' Operation Enabled is expected.
               Case &H23 ''start_sent" IDX&H6041=0010011b, enable_switch on
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF0 Or &HF
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H27, Idx6041StatusWord, &H6F), glbMyActualMsg)
               ' And &HFFFD clears only bit 1, and Or &H0 adds nothing, so &H000F becomes &H000D;
               ' the expected state stays &H27.
               Case &H27 ''start_sent" IDX&H6041=0100111b, start_send state and IDX&H6041= operation enabled state
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFFD Or &H0
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H27, Idx6041StatusWord, &H6F), glbMyActualMsg)
            End Select
         Case 56 '"restart_reqd" 
            Select Case (Idx6041StatusWord And &H6F)
               ' Both the Ready to Switch On and Quick Stop Active values take the same bit-1
               ' clear, for example &H0007 becomes &H0005.
               Case &H21, &H7 ''restart_reqd" IDX&H6041='b0100001, status=entry, or b00000111,status=quick_stop_active
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFFD Or &H0
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H21, Idx6041StatusWord, &H6F), glbMyActualMsg)
               Case &H23 ''restart_reqd" IDX&H6041=0010011b, enable_switch on
                  ' For example &H000F becomes &H000E, and &H21 is expected.
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF8 Or &H6
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H21, Idx6041StatusWord, &H6F), glbMyActualMsg)
               Case &H27 ''restart_reqd" IDX&H6041 = operation enabled state
                  ' For example &H000F becomes &H0007, yet &H27 is still the expected value.
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF0 Or &H7
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H27, Idx6041StatusWord, &H6F), glbMyActualMsg)
            End Select
         Case 52 '"init_sent" 
            Select Case (Idx6041StatusWord And &H6F) 'init_sent
               Case &H23 ''reset_reqd" IDX&H6041=0010011b, ReadyToSwitchOn
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFFD Or &H0
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H23, Idx6041StatusWord, &H6F), glbMyActualMsg)
               Case &H27, &H21 ''init_sent" IDX&H6041 = operation enabled state, or ready to switch on
                  ' &HFFF9 clears bits 1 and 2 and then bit 1 is set again, so &H000F becomes
                  ' &H000B.
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF9 Or &H2
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H27, Idx6041StatusWord, &H6F), glbMyActualMsg)
            End Select
         Case 54 '"fault_reset_req"
            Select Case (Idx6041StatusWord And &H6F) 'fault_reset_req
               Case &H27 ''fault_reset_req" IDX&H6041 = operation enabled state
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF8 Or &H6
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H27, Idx6041StatusWord, &H6F), glbMyActualMsg)
               Case &H7 ''fault_reset_req" IDX&H6041=00000111b, status=quick_stop_active
                  ' From Quick Stop Active the low nibble is forced to &HF, for example &H0002
                  ' becomes &H000F, and &H23 is expected.
                  Idx6040ControlWord = Read_Index(&H6040, 0, True) And &HFFF0 Or &HF
                  Write_Index(&H6040, 0, Idx6040ControlWord, 2)
                  Idx6041StatusWord = Read_Index(&H6041, 0, True)
                  Display_Results(Verify_Value(&H23, Idx6041StatusWord, &H6F), glbMyActualMsg)
               Case Else
            End Select
         ' An unmatched tag character or status writes nothing and displays nothing.
         Case Else
      End Select
   End Sub

   ''' <summary>
   ''' Each range spans one function code's 127 node ids, starting at base+1, so node 0 is excluded
   ''' and at most one range If matches.
   ''' </summary>
   Public Function Decode_CanId_To(ByRef CanId As Integer) As String
      ' coblId keeps bits 7-10 and NodeId bits 0-6; for example &H18A gives coblId &H180 and
      ' NodeId &HA, named "Pdo1Tx" plus the node in hex.
      Dim coblId As Integer = CanId And &H780, NodeId = (CanId And &H7F)
      Decode_CanId_To = ""
      If &H81 <= CanId And CanId <= &HFF Then Decode_CanId_To = "EmegncyMsg"
      If &H181 <= CanId And CanId <= &H1FF Then Decode_CanId_To = "Pdo1Tx"
      If &H201 <= CanId And CanId <= &H27F Then Decode_CanId_To = "Pdo1Rx"
      If &H281 <= CanId And CanId <= &H2FF Then Decode_CanId_To = "Pdo2Tx"
      If &H301 <= CanId And CanId <= &H37F Then Decode_CanId_To = "Pdo2Rx"
      If &H381 <= CanId And CanId <= &H3FF Then Decode_CanId_To = "Pdo3Tx"
      If &H401 <= CanId And CanId <= &H47F Then Decode_CanId_To = "Pdo3Rx"
      If &H481 <= CanId And CanId <= &H4FF Then Decode_CanId_To = "Pdo4Tx"
      If &H501 <= CanId And CanId <= &H57F Then Decode_CanId_To = "Pdo4Rx"
      If &H581 <= CanId And CanId <= &H5FF Then Decode_CanId_To = "SdoTx"
      If &H601 <= CanId And CanId <= &H67F Then Decode_CanId_To = "SdoRx"
      ' Identifiers from &H680 to &H700, and any above &H77F, match no range and reach the Unknown
      ' text.
      If &H701 <= CanId And CanId <= &H77F Then Decode_CanId_To = "NodeGuardOrNmtErr"
      ' The node suffix is added before the exact matches below, which replace the whole string;
      ' 0, &H80 and &H100 lie outside every range, so they get no suffix.
      If Decode_CanId_To <> "" Then Decode_CanId_To &= " " & fHex(NodeId, 1) & "h"
      If 0 = CanId Then Decode_CanId_To = "NmtService"
      If &H80 = CanId Then Decode_CanId_To = "SyncMsg"
      If &H100 = CanId Then Decode_CanId_To = "TimeStamp"
      If Decode_CanId_To = "" Then
         ' For example &H180 matches no range (node 0), so it is shown as coblId &H180 plus node
         ' 0.
         Decode_CanId_To = "Unknown " & fHex(coblId, 2) & "h+" & fHex(NodeId, 1) & "h"
      End If

   End Function

   ''' <summary>
   ''' Each If tests a distinct masked value, so at most one applies; any other masked value leaves
   ''' "none".
   ''' </summary>
   Public Function DSP402_State_Description(ByRef Idx6041 As Object) As String
      Dim state As Object = Idx6041 And &H6F
      DSP402_State_Description = "none"
      ' Paired values such as &H0 and &H20 differ only in bit 5, so these states match whether or
      ' not bit 5 is set.
      If state = &H0 Or state = &H20 Then
         DSP402_State_Description = "Not ready to Switch On"
      End If
      If state = &H40 Or state = &H60 Then
         DSP402_State_Description = "Switch On Disabled"
      End If
      If state = &H21 Then
         DSP402_State_Description = "Ready to Switch On"
      End If
      If state = &H23 Then
         DSP402_State_Description = "Switched On"
      End If
      If state = &H27 Then
         DSP402_State_Description = "Operation Enabled"
      End If
      If state = &H7 Then
         DSP402_State_Description = "Quick Stop Active"
      End If
      If state = &HF Or state = &H2F Then
         DSP402_State_Description = "Fault Reaction Active"
      End If
      If state = &H8 Or state = &H28 Then
         DSP402_State_Description = "Fault"
      End If
   End Function

   ''' <summary>
   ''' Only mode 6, Homing Mode in Idx6061_Modes_of_Operations_Describe, has text; any other mode
   ''' returns "none".
   ''' </summary>
   Public Function DSP402_Mode_Specific_Description(ByRef Idx6041 As Object, ByRef mode As Object) As String
      Dim state As Object
      DSP402_Mode_Specific_Description = "none"
      If mode = 6 Then
         ' &H3400 keeps bits 10, 12 and 13, labelled Target Reached, Homing Attained and Homing
         ' Error; &H3000 and &H3400 are not listed and give "none".
         state = Idx6041 And &H3400
         If state = &H0 Then
            DSP402_Mode_Specific_Description = "Homing procedure is in progress"
         End If
         If state = &H400 Then
            DSP402_Mode_Specific_Description = "Homing procedure is interrupted or not started"
         End If
         If state = &H1000 Then
            DSP402_Mode_Specific_Description = "Homing is attained, but target is not reached"
         End If
         If state = &H1400 Then
            DSP402_Mode_Specific_Description = "Homing procedure is completed successfully"
         End If
         If state = &H2000 Then
            DSP402_Mode_Specific_Description = "Homing error, velocity is not 0"
         End If
         If state = &H2400 Then
            DSP402_Mode_Specific_Description = "Homing error, velocity is 0"
         End If
      End If
   End Function

   '4.1.5 statusword
   Public Function DSP402_State_Bit_Describe(ByRef Idx6041 As Object, ByRef bitN As Object, ByRef mode As Object) As String
      ' The test bit is 2 ^ bitN; for example bitN 10 gives 1024, and a status of &H0427 And 1024
      ' is nonzero, so no ", NOT" is appended.
      Dim onBitIsOne As Object = Idx6041 And 2 ^ bitN, NotVal As String = "", bitDescription As String
      If onBitIsOne = 0 Then NotVal = ", NOT"
      bitDescription = ""
      If bitN = 4 Then bitDescription = "Bit4  = Voltage Enabled"
      If bitN = 5 Then bitDescription = "Bit5  = Not Quick Stop"
      If bitN = 7 Then bitDescription = "Bit7  = Warning"
      If bitN = 9 Then bitDescription = "Bit9  = Remote"
      If bitN = 10 Then bitDescription = "Bit10 = Target Reached"
      If bitN = 11 Then bitDescription = "Bit11 = Internal Limit Active"

      ' Bits 12-15 are named per mode; bits 14 and 15 read TBD in each listed mode.
      If mode = 1 Then
         If bitN = 12 Then bitDescription = "Bit12 = Set-point Ack"
         If bitN = 13 Then bitDescription = "Bit13 = Following Error"
         If bitN = 14 Then bitDescription = "Bit14 = TBD"
         If bitN = 15 Then bitDescription = "Bit15 = TBD"
      End If
      If mode = 3 Then
         If bitN = 12 Then bitDescription = "Bit12 = Speed is 0"
         If bitN = 13 Then bitDescription = "Bit13 = Max Slippage Reached"
         If bitN = 14 Then bitDescription = "Bit14 = TBD"
         If bitN = 15 Then bitDescription = "Bit15 = TBD"
      End If
      If mode = 6 Then
         If bitN = 12 Then bitDescription = "Bit12 = Homing Attained"
         If bitN = 13 Then bitDescription = "Bit13 = Homing Error"
         If bitN = 14 Then bitDescription = "Bit14 = TBD"
         If bitN = 15 Then bitDescription = "Bit15 = TBD"
      End If
      ' Bits 0-3, 6 and 8, and bits 12-15 outside modes 1, 3 and 6, get the generic text, for
      ' example bitN 8 gives "Bit8 = TBD".
      If bitDescription = "" Then bitDescription = "Bit" & VB6.Format(bitN, "#0") & " = TBD"
      Return bitDescription & NotVal
   End Function

   ''' <summary>
   ''' Returns the number in decimal, a comma and a name, for example 6 gives "6, Homing Mode"; 0, 5
   ''' and other values read "reserved".
   ''' </summary>
   Public Function Idx6061_Modes_of_Operations_Describe(ByRef Idx6061 As Object) As String
      Dim idxValue As Object = Idx6061, modeDescription As String
      Idx6061_Modes_of_Operations_Describe = VB6.Format(idxValue, "#0") & ", "
      modeDescription = "reserved"
      If (idxValue = 1) Then modeDescription = "Profile Position Mode"
      If (idxValue = 2) Then modeDescription = "Velocity Mode"
      If (idxValue = 3) Then modeDescription = "Profile Velocity Mode"
      If (idxValue = 4) Then modeDescription = "Torque Profile Mode"
      If (idxValue = 6) Then modeDescription = "Homing Mode"
      If (idxValue = 7) Then modeDescription = "Interpolated Position Mode"
      Return Idx6061_Modes_of_Operations_Describe & modeDescription
   End Function

   Public Sub Cycle_Modes_of_Operations()
      Dim mode As Object
      ' A glbDesiredMode of 0 to 7 is written as is; otherwise the mode is advanced from 6060h.
      If 0 <= glbDesiredMode And glbDesiredMode <= 7 Then
         mode = glbDesiredMode
      Else
         ' Adding 1 and masking with 7 wraps, so 7 becomes 8 And 7 = 0; repeated calls step
         ' through 0 to 7.
         mode = (Read_Index(&H6060, 0, True) + 1) And 7
      End If
      Write_Index(&H6060, 0, mode, 1)
   End Sub

End Module
