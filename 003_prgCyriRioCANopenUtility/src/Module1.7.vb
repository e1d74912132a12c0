' Runs the application's background polling loop and refreshes the screens from values read
' through Read_Index. Background_Form00_All repeats one pass after another. Each pass drains
' received CAN messages, sends everything queued for transmit, and, while SDO monitoring is
' checked, calls Background_Variable_ReadWrite with a rotating cycle number.
' Background_Form01_ReadWrite turns one-shot request flags (control Tags set to "W" and glbEngage*
' booleans) into object writes. It shows the 6041h state and runs a timed exercise that alternates
' the sign of the target. Background_Form02_ReadWrite samples position and velocity every 100 ms
' into 50-slot rolling arrays shared with the graph routines.
Partial Module Module1

    ''' <summary>
    ''' Sample counter stored in glbTms(50) with each push and then incremented, so the time axis
    ''' counts samples rather than seconds.
    ''' </summary>
    Public gN As Object
    ''' <summary>
    ''' Timer value in milliseconds of the last position/velocity sample, used to space samples at
    ''' least 100 ms apart.
    ''' </summary>
    Public glbPTimeMs As Object
    ''' <summary>
    ''' Countdown of samples between graph refreshes, decremented per sample and reset to 4 at zero,
    ''' so after the first refresh graphs redraw on every fourth sample.
    ''' </summary>
    Public glbPTimeN As Object
    ''' <summary>
    ''' Whole seconds since glbExerciseBase; the value -1 tells the exercise code to take a new base
    ''' on its next pass.
    ''' </summary>
    Public glbElapsedTimeS As Object
    ''' <summary>
    ''' Exercise start time in whole seconds, since Int(1000 * Timer / 1000) reduces to Int(Timer).
    ''' </summary>
    Public glbExerciseBase As Object
    ''' <summary>
    ''' Sign of the next exercise position target: 0 is first made 1 and then negated, so the moves
    ''' go -1, +1, -1 and so on.
    ''' </summary>
    Public glbMoveDir As Object
    ''' <summary>
    ''' Same alternating sign as glbMoveDir, kept separately for the velocity exercise.
    ''' </summary>
    Public glbVelDir As Object

    Public Sub Background_Form01_ReadWrite()

        Store_To_NVM_Protocal()
        ReStore_To_NVM_Protocal()

        Dim CurState As String
        Dim tmp, tmp2, tmp6041, CW As Object
        Dim i, state_bit_val As Object
        Dim pos, vel, idx, sub0, Valwrite As Object
        Dim X As String
        Dim ValRead As Object
        Dim tmp6060
        Dim ModeNum As Object
        Dim ExerciseText As String
        Dim tmp5246 As Object

        ' A Tag of "W" is a pending request; clearing it after the write makes each click act
        ' once.
        If Form1.cmdHalt.Tag = "W" Then 'submit a halt request
            If Form1.cmdHalt.Text = "Motion" Then 'request halt clear
                ' Read-modify-write of controlword 6040h so only bit 8 (0x100) changes: button
                ' text "Motion" clears it, anything else sets it; the result is written back as 2
                ' bytes.
                tmp6041 = Read_Index(&H6040, 0, True) And &HFEFF
            Else 'request halt enable
                tmp6041 = Read_Index(&H6040, 0, True) Or &H100
            End If

            Valwrite = Write_Index(&H6040, 0, tmp6041, 2)

            Form1.cmdHalt.Tag = ""

        End If

        If Form1.cmdOperToggle.Tag = "W" Then 'submit a Motion control enable/disable

            'DONT Clear the sign bit in the analog current command here, CANopen call has to do that.
            Device_Control_Operation_Enable()
            Form1.cmdOperToggle.Tag = ""

        End If

        ' glbRelative and glbImmediate are either 0 or &HFF; each flag is cleared after use so the
        ' setpoint is sent once per request.
        If glbEngageTgtPosition = True Then
            New_Position_Setpoint(glbTgtPosition, glbRelative, glbImmediate)
            glbEngageTgtPosition = False
        End If

        If glbEngageTgtVelocity = True Then
            New_Velocity_Setpoint(glbTgtVelocity, glbRelative, glbImmediate)
            glbEngageTgtVelocity = False
        End If

        'DSP402 general and mode specific state text
        tmp6041 = Read_Index(&H6040, 0, True)
        ' Statusword 6041h drives the state text, the mode-specific text and every per-bit box
        ' below.
        tmp = Read_Index(&H6041, 0, True)
        Form1.Text6041.Text = fHex(tmp, 2) & "h"

        ' Mask &H6F keeps bits 0-3, 5 and 6; for example a statusword of &H237 gives &H27.
        state_bit_val = tmp And &H6F
        Form1.Text402State(0).Text = fHex(state_bit_val, 2) & "h = " & DSP402_State_Description(tmp)
        ' Uses only the first character of the 6061h text, which is rewritten further down, so
        ' this reads the mode shown on the previous pass; "3..." gives 3.
        ModeNum = Val(Left(Form1.Text6061.Text, 1))
        Form1.Text402State(1).Text = DSP402_Mode_Specific_Description(tmp, ModeNum)

        'Test tag to let this subroutine act on something without receiving a callback actually from the object itself
        With Form1.Text402State(0)

            ' A numeric Tag runs Test402StateHandler once, and the Tag is then emptied in all
            ' cases.
            If .Tag <> "" Then
                If IsNumeric(.Tag) Then
                    Test402StateHandler()
                End If
                .Tag = ""
            End If
        End With

        'Update the DSP402 tool-tips if necessary
        With Form1
            ' Characters 4 and 5 of each bit box's text hold its bit number, so the text written
            ' back must keep that number in the same place for the next pass.
            For i = .Text6041Bit.LBound To .Text6041Bit.UBound

                'get and test the state bit number
                state_bit_val = Val(Mid(.Text6041Bit(i).Text, 4, 2))

                'This automatically changes the tool tip
                .Text6041Bit(i).Text = DSP402_State_Bit_Describe(0, state_bit_val, ModeNum)

                'Update the data part
                .Text6041Bit(i).Text = DSP402_State_Bit_Describe(tmp, state_bit_val, ModeNum)

                'test the state bit
                ValRead = (tmp And 2 ^ state_bit_val)
                If ValRead <> 0 Then
                End If

            Next i
        End With

        'Do stuff that gets done once every q times around
        If glbCycleModeOfOperations = True Then
            ' Runs once per request because the flag is cleared straight after.
            Cycle_Modes_of_Operations()
            glbCycleModeOfOperations = False
        End If

        'Modes of operation
        tmp6060 = Read_Index(&H6061, 0, True)
        ' Lines that compare the first character of this text against "1" or "3" depend on this
        ' description beginning with the mode number.
        Form1.Text6061.Text = Idx6061_Modes_of_Operations_Describe(tmp6060)

        'Exercise
        If InStr(Form1.Cmd1Exercise.Text, "On") > 0 Then
            ' Only the first pass after a restart (-1) takes a new base, so elapsed time grows
            ' from 0.
            If glbElapsedTimeS = -1 Then 'negative (-1) flag means start cycle counter
                glbExerciseBase = Int(1000 * DateAndTime.Timer / 1000)
            End If
            glbElapsedTimeS = Int(1000 * DateAndTime.Timer / 1000) - glbExerciseBase

            ' Once the cycle time is reached a new target is issued; for example with a 5 s cycle
            ' and a base of 100, the pass at Timer 105 issues it and the next pass rebases.
            If glbElapsedTimeS >= Val(Form1.Text1CycleTimeS.Text) Then
                glbElapsedTimeS = -1 'restart the exercise cycle count
                ' Mode 1 (profile position): the entered value alternates sign, so 1000 gives
                ' targets -1000, 1000, -1000, and a non-numeric entry keeps the last target.
                If Left(Form1.Text6061.Text, 1) = "1" Then
                    glbImmediate = 0
                    If Form1.cmdImed.Text = "Immediate" Then glbImmediate = &HFF
                    glbRelative = 0
                    If Form1.cmdRelAbsN.Text = "Relative" Then glbRelative = &HFF
                    If glbMoveDir = 0 Then glbMoveDir = 1
                    glbMoveDir = -glbMoveDir

                    glbEngageTgtPosition = True
                    ExerciseText = Form1.TextExerciseValue.Text
                    If IsNumeric(ExerciseText) Then glbTgtPosition = Val(CStr(glbMoveDir * Val(ExerciseText)))
                End If
                ' Mode 3 (profile velocity) follows the same pattern, using glbVelDir and
                ' glbTgtVelocity.
                If Left(Form1.Text6061.Text, 1) = "3" Then
                    glbImmediate = 0
                    If Form1.cmdImed.Text = "Immediate" Then glbImmediate = &HFF
                    glbRelative = 0
                    If Form1.cmdRelAbsN.Text = "Relative" Then glbRelative = &HFF
                    If glbVelDir = 0 Then glbVelDir = 1
                    glbVelDir = -glbVelDir

                    glbEngageTgtVelocity = True
                    ExerciseText = Form1.TextExerciseValue.Text
                    If IsNumeric(ExerciseText) Then glbTgtVelocity = Val(CStr(glbVelDir * Val(ExerciseText)))
                End If
            End If
        End If

        'read and display operation enable explanation
        tmp5246 = Read_Index(&H5246, 0, True)

        ' Adds a line to the motor-state list only when 5246h differs from the shown text, and
        ' drops the oldest entry when the list holds 100 or more items.
        If fHex(tmp5246, 1) & "h" <> Form1.Text5246.Text Then
            CurState = M3000_State_to_Description(tmp5246)

            If Form1.List2MotorState.Items.Count >= 100 Then
                ' Remove first element if there are already too many (Don't want memory leak!)
                Form1.List2MotorState.Items.RemoveAt(0)
            End If

            ' Add the line to the listbox
            Form1.List2MotorState.Items.Add(CurState)

            ' Force the listbox to always scroll to the bottom
            Form1.List2MotorState.TopIndex = Form1.List2MotorState.Items.Count - 1
        End If

        ' Updated after the comparison, so the next pass compares against this value.
        Form1.Text5246.Text = fHex(tmp5246, 1) & "h"

    End Sub

    Sub Background_Form02_ReadWrite()

        Dim ActPos, ActPosV6064, ActPosV606C, vel As Object
        Dim ValRead, HaltFlag As Object

        ' Timer is seconds since midnight, so Timer * 1000 is milliseconds; nothing below runs
        ' until 100 ms have passed since the last sample.
        If DateAndTime.Timer * 1000 - glbPTimeMs >= 100 Then

            glbPTimeMs = DateAndTime.Timer * 1000
            glbPTimeN = glbPTimeN - 1

            ActPosV6064 = Read_Index(&H6064, 0, True)

            'use the manufacturer specific actual position (2212h) if it is available
            If bIndexAndSubValid(&H2212, 0) Then
                ' When 2212h is valid it replaces 6064h as the first position series.
                ActPosV606C = Read_Index(&H2212, 0, True)
            Else
                ActPosV606C = ActPosV6064
            End If

            vel = Read_Index(&H5216, 0, True)
            ' Raw 5216h is divided by 1.6777216 and rounded to a whole number; raw 167772 gives
            ' 100000.
            vel = Math.Round(vel / 1.6777216, 0)

            ValRead = Read_Index(&H5215, 0, True)
            Form1.Text2VelAct.Text = Math.Round(ValRead / 1.6777216, 1)

            ' Velocity actual 606Ch is used when valid; otherwise 5215h scaled the same way at one
            ' decimal is used.
            If bIndexAndSubValid(&H606C, 0) Then
                ActPos = Read_Index(&H606C, 0, True)
            Else
                ActPos = Math.Round(ValRead / 1.6777216, 1)
            End If

            ' Test halt bit position 4 (valued 16) bits are numbered from 0 through 7.
            If HaltFlag And 16 Then
                ActPosV606C = ActPosV6064
            Else
                vel = ActPos
            End If

            ' Argument order maps to the arrays: ActPosV6064 and ActPos go to row 1, ActPosV606C
            ' and vel go to row 2.
            Push_Pos_Vel_Data_In_Graph_Array(ActPosV606C, ActPosV6064, vel, ActPos)

            'Update screen graphs periodically
            If glbPTimeN <= 0 Then
                If Form1.Cmd1DisplayForm2.Text = "Remove Graph" Then
                    Update_Graph1_Position()
                    Update_Graph2_Velocity()
                End If
                glbPTimeN = 4
            End If

        End If

    End Sub

    Sub Background_Form04_ReadWrite()


    End Sub

    Sub Background_Form05_ReadWrite()

    End Sub

    Sub Background_Form06_ReadWrite()


    End Sub

    Sub Background_Form07_ReadWrite()

    End Sub

    Sub Background_Form08_ReadWrite()

    End Sub

    Sub Background_Form11_ReadWrite()

    End Sub

    Sub Background_Form12_ReadWrite()

    End Sub

    Sub Background_Form13_ReadWrite()

    End Sub

    Sub Background_Form14_ReadWrite()

    End Sub

    Sub Update_Graph1_Position()

        Dim x, y As Object

        For x = 1 To 50
            For y = 1 To 2
            Next y
        Next x

    End Sub

    Sub Update_Graph2_Velocity()

        Dim x, y As Object

        For x = 1 To 50
            For y = 1 To 2
            Next y
        Next x

    End Sub

    ''' <summary>
    ''' Shifts all 50 slots left so slot 1 is the oldest and slot 50 the newest; row 1 holds the
    ''' act* arguments and row 2 the exp* arguments, which are only read.
    ''' </summary>
    Sub Push_Pos_Vel_Data_In_Graph_Array(ByRef expY, ByRef actY, ByRef expYv, ByRef actYv)

        Dim x, y As Object

        For x = 1 To 49
            glbTms(x) = glbTms(x + 1)
            For y = 1 To 2
                glbPos(y, x) = glbPos(y, x + 1)
                glbVel(y, x) = glbVel(y, x + 1)

            Next y
        Next x

        glbTms(50) = gN
        glbPos(1, 50) = actY
        glbPos(2, 50) = expY
        glbVel(1, 50) = actYv
        glbVel(2, 50) = expYv

        gN = gN + 1

    End Sub

    ''' <summary>
    ''' glbBackgroundOn is True only while this routine runs, and globals are initialised before the
    ''' first pass.
    ''' </summary>
    Sub Background_Form00_All()

        Dim ClickArgs As System.EventArgs

        Dim MyRxMsg As New TCLightMsg, iter As Object

        Dim Form3Loc As Form3 = Form3

        Dim retCan As Object, cycleNumBFrms As Object
        Dim RcvTmStamp As Single

        glbBackgroundOn = True

        Init_Of_Glb_Parameters()

        cycleNumBFrms = 0 'global counter for Form_ReadWrite subroutines

        ' A Label2 text beginning "Closed" skips the whole loop.
        If Left(Form1.Label2.Text, 6) <> "Closed" Then
            Do

                Form1.TextTimerDisplay.Text = DateAndTime.Timer
                frmCyriRioCANopenIntLIGHT.TextBoxTimerDisplay.Text = DateAndTime.Timer

                Form3Loc.Timer3.Enabled = False

                ' Copies the node ID from the light form and runs Form1's set-node handler with
                ' empty event args, then reinitialises globals before the flag is cleared.
                If glbSetNodeIdAndBaud Then
                    Form1.Text1_NodeId.Text = frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text

                    Form1.Cmd1SetNodeId_Click(0, ClickArgs)

                    Init_Of_Glb_Parameters()

                    glbSetNodeIdAndBaud = False

                End If

                Form1.Label8glbNodeId.Text = " for NodeId " & Hex(glbNodeId) & "h"
                frmCyriRioCANopenIntLIGHT.Label_NodeId_Cycling.Text = "Cycling NodeId: " & Hex(glbNodeId) & "h"

                glbRetCanStatus = PCAN_USB.Status()
                Form1.LabelCanStatus.Text = Code_To_Status(glbRetCanStatus)
                frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = Form1.LabelCanStatus.Text

                Do

                    iter = 0

                    ' With iter capped at 1 each inner loop reads at most one message, and a
                    ' return of 0 means one arrived and is logged with "<<". The outer loop
                    ' repeats with DoEvents until the misc receive queue's In_Renamed and Ot
                    ' indexes meet.
                    Do
                        retCan = CAN_Rx_Misc(0, 0, MyRxMsg, RcvTmStamp)
                        If retCan = 0 Then
                            Script_Check_And_Display(1, "<< ", MyRxMsg, RcvTmStamp)
                        End If
                        iter = iter + 1
                    Loop Until (retCan <> 0 Or iter = 1)

                    System.Windows.Forms.Application.DoEvents() 'to check for other events, like pressing the graphs button 

                Loop While tGlbMiscRx.In_Renamed <> tGlbMiscRx.Ot

                System.Windows.Forms.Application.DoEvents() 'to check for other events, like pressing the graphs button 

                ' Sends each queued message with its ID, type, length and all eight data bytes
                ' until the transmit queue is empty.
                Do While PopQueIfNotEmpty(tGlbAllTx, MyRxMsg, RcvTmStamp)

                    With MyRxMsg

                        retCan = CAN_Tx_Msg0_7(.ID, .MsgType, True, .Len, .Data(0), .Data(1), .Data(2), .Data(3), _
                                           .Data(4), .Data(5), .Data(6), .Data(7))

                    End With

                Loop


                System.Windows.Forms.Application.DoEvents() 'to check for other events, like pressing the graphs button 


                If Form1.CheckMonitorSdo.CheckState Then

                    ' Read only while still unset: 4106 is 100Ah, and 20481 subindex 1 is 5001h
                    ' sub 1. Its low two bits pick "17" for 2, "34" for 1 and "23" otherwise, and
                    ' a masked 0 is read again on every pass.
                    If glbAppSoftVer = "" Then
                        glbAppSoftVer = Read_Index_Vstring(4106, 0, False)
                    End If
                    If glbIdx5001h1 = 0 Then
                        glbIdx5001h1 = Read_Index(20481, 1, True)
                        glbIdx5001h1 = glbIdx5001h1 And &H3
                        If (glbIdx5001h1 And &H3) = 2 Then
                            glbUnitSize = "17"
                        ElseIf (glbIdx5001h1 And &H3) = 1 Then
                            glbUnitSize = "34"
                        Else
                            glbUnitSize = "23"
                        End If
                    End If

                    ' Runs 1-8 then 10-14 before wrapping to 1, skipping 9 because 9 is requested
                    ' on every pass below; it is 0 while Form1 is hidden.
                    cycleNumBFrms = cycleNumBFrms + 1
                    If cycleNumBFrms = 9 Then cycleNumBFrms = 10
                    If cycleNumBFrms >= 15 Then cycleNumBFrms = 1
                    If Not Form1.Visible Then cycleNumBFrms = 0 ' the simple screen has only Form00

                    ' While Form3 is visible the rotating call is skipped and the box shows 0.
                    If Not Form3Loc.Visible Then
                        Background_Variable_ReadWrite(cycleNumBFrms)
                        frmCyriRioCANopenIntLIGHT.TextBoxBackgroundForm.Text = DateAndTime.Timer
                    Else
                        frmCyriRioCANopenIntLIGHT.TextBoxBackgroundForm.Text = 0
                    End If

                    System.Windows.Forms.Application.DoEvents()

                End If

                ' Runs on every pass, whether or not monitoring is checked.
                Background_Variable_ReadWrite(9)

            Loop While Form1.CheckMonitorSdo.CheckState <> System.Windows.Forms.CheckState.Unchecked And Form1.Visible
        End If

        ' Reached when the loop ends because monitoring is unchecked or Form1 is hidden, or when
        ' the loop never ran.
        glbBackgroundOn = False

    End Sub
End Module
