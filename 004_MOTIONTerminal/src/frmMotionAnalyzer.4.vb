' Builds a motion profile made of an acceleration ramp, a slew and a deceleration ramp from the
' entered speeds, rates and distance, shows each phase's time and distance, and plots the profile
' on chrtMotion. Change_Position does the arithmetic. It splits each phase into 256 segments and
' writes position, velocity and segment time into the shared StartUpModule arrays (lPAxis, lVAxis,
' fTAxis), with MotTmrMaxCt marking the last index written. The per-segment iATable and iDTable
' values give each ramp its shape. The MA_* variables hold the current settings. btnStore_Click
' appends a snapshot of them to MA_StoredSettings, and the hsbStored scroll bar picks a snapshot,
' which Fill_Data_Fields copies back into the variables and controls before calling Graph_Motion.
Partial Public Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

#Region "Performs all Data Calculations and Fuction Action if all data entered"

    ''' <summary>
    ''' Works in motor steps on the mcts* inputs. It first solves for the peak speed and the three
    ''' phase distances and times. It then fills up to 769 chart points in the model MA_GRAPH
    ''' selects, converts the totals to the chosen display units and redraws the chart.
    ''' </summary>
    Private Sub Change_Position() 'Calculate motion parameters

        Dim iLineCt As Integer, iSegNo As Integer
        Dim dA_Factored As Double, dD_Factored As Double
        Dim greaterA As Double, greaterD As Double
        Dim dTA As Double, dTS As Double, dTD As Double, dTT As Double
        Dim dDA As Double, dDS As Double, dDD As Double
        Dim dSA As Double, dSS As Double, dSD As Double
        Dim dAA As Double, dAS As Double, dAD As Double
        Dim dVA As Double, dVD As Double
        Dim dS1 As Double, dS2 As Double
        Dim dRampRate As Double, dDecelPos As Double, dVSquared As Double
        Dim dYnValue As Double
        Dim dCurTime As Double
        Dim dTemp1, dTemp2, dTemp3, dTemp4 As Double, dVCalc As Double
        Dim sDecimals As String = ""
        Dim sThousandSep As String = ""
        Dim fATimes(256) As Single
        Dim fDTimes(256) As Single
        Dim TempResults As New StartUpModule.MOTIONDATA
        Dim flastAxisValue As Double = 0
        Dim dVI As Double = 0
        Dim sFormat As String = "0"
        Dim bFircstVGreaterthanI As Boolean = False
        ' dSTemp keeps the signed target distance; the deceleration loops of graph modes 0 and 2
        ' use it as the point the position may not pass.
        Dim dSTemp As Double = mctsP
        Dim fS As Double
        Dim bEE As Boolean
        Dim dVelDirection As Double
        Dim dXAxis As Double, dYAxis As Double

        ' With S-curves off both factors are 1, so greaterA and greaterD equal the entered rates;
        ' with them on, the stored factors divide the rates.
        If Not (ckbSCurves.Checked) Then
            dA_Factored = 1
            dD_Factored = 1
        Else
            dA_Factored = StartUpModule.dAFactor
            dD_Factored = StartUpModule.dDFactor
        End If

        greaterA = mctsA / dA_Factored
        greaterD = mctsD / dD_Factored

        ' dTemp1 is VI (the speed the decel ramp ends at), dTemp2 is VM (the cap), dTemp4 is VS
        ' (the speed the first ramp starts from) and dTemp3 becomes the peak speed.
        dTemp1 = mctsVI
        dTemp2 = mctsVM
        dTemp3 = 0
        dTemp4 = mctsVS
        dS2 = 0

        '***** A,S,D Calcs *****
        dSA = 0
        dSD = 0
        dSS = 0

        dSS = dSTemp
        dVelDirection = 1
        iDIR = 1
        ' The distance arithmetic uses the magnitude dS1; dVelDirection (±1) and iDIR (1 or 0)
        ' keep the sign, which is applied again after the distances are found.
        dS1 = dSS
        If dS1 < 0 Then
            dS1 *= -1
            dVelDirection = -1
            iDIR = 0
        End If

        'Time for AD Ramps Single Ramp
        If dTemp4 <= dTemp2 Then
            ' When VS exceeds VM the first ramp has to slow down, so its coefficient uses the D
            ' rate and bFircstVGreaterthanI sends the first-phase loops to iDTable.
            dTA = 1 / (2 * mctsA) * dA_Factored
            dRampRate = greaterA
        Else
            dTA = 1 / (2 * mctsD) * dD_Factored
            dRampRate = greaterD
            bFircstVGreaterthanI = True
        End If

        ' dTD is kept negative so that dTA − dTD is the sum 1/(2A) + 1/(2D) used by the peak-speed
        ' formula.
        dTD = -(1 / (2 * mctsD) * dD_Factored)
        ' The peak V solves (V²−VS²)/(2A) + (V²−VI²)/(2D) = S. Example: S=1000, A=D=100, VS=VI=0
        ' give dTA=0.005 and dTD=−0.005, so sqrt(1000/0.01)=316.23; adding 0.5 makes 316.73, which
        ' CLng turns into 317.
        dTemp3 = CLng(Math.Sqrt((dS1 + dTA * dTemp4 * dTemp4 - dTD * dTemp1 * dTemp1) / (dTA - dTD)) + 0.5)
        ' A move long enough to pass VM is capped at VM, and the remaining distance becomes slew.
        If (dTemp3 > dTemp2) Then dTemp3 = dTemp2

        ' This first dS2 and dTA are the speed change |peak − VS| and its time at dRampRate; the
        ' branch below sets both again.
        dS2 = dTemp3
        dS2 -= dTemp4
        If dS2 < 0 Then dS2 *= -1
        ' T = (V0-Vf)/Accel rate
        dTA = dS2 / dRampRate

        dVI = dTemp4
        ' When VS is zero the accel ramp starts from VI; otherwise it starts from VS. Each ramp
        ' distance is v0·t + rate·t²/2, or v0·t − rate·t²/2 when the ramp slows down.
        If dTemp4 = 0 Then
            dS2 = dTemp3 - dTemp1
            'Group A Time
            dTA = (dTemp3 - dTemp1) / greaterA
            ' Continuing the example: dTA = 317/100 = 3.17 and dSA = CLng(100·3.17²/2) =
            ' CLng(502.445) = 502 steps.
            dSA = CLng((CSng(dTemp1) * dTA) + (CSng(greaterA) * (dTA ^ 2) / 2))
        ElseIf dTemp3 >= dTemp4 Then
            dS2 = dTemp3 - dTemp4
            'Group A Time
            dTA = CSng(dTemp3 - dTemp4) / CSng(greaterA)
            dSA = CLng((CSng(dTemp4) * dTA) + (CSng(greaterA) * (dTA ^ 2) / 2))
        Else
            ' Here VS is above the peak, so the first ramp slows from VS to the peak at greaterD,
            ' and dS2 comes out negative.
            dS2 = dTemp3 - dTemp4
            'Group A Time
            dTA = CSng(dTemp4 - dTemp3) / CSng(greaterD)
            dSA = CLng((CSng(dTemp4) * dTA) - (CSng(greaterD) * (dTA ^ 2) / 2))
        End If

        ' The decel ramp runs from the peak down to VI. VI·t + D·t²/2 with t = (peak−VI)/D equals
        ' (peak²−VI²)/(2D), the same as peak·t − D·t²/2. In the example dTD = 3.17 and dSD = 502.
        dTD = CSng(dTemp3 - dTemp1) / CSng(greaterD)
        dSD = CLng((CSng(dTemp1) * dTD) + (CSng(greaterD) * (dTD ^ 2) / 2))

        'SS = S-(dSd+dSa)
        dSS = (dS1 - (dSD + dSA))
        'Does Move Allow For Slew Distance
        If dSS < 0 Then dSS = CLng(0)

        '***** Calculate Slew Time *****
        dTS = dSS / dTemp3
        ' The slew time is the slew distance divided by the peak speed, and the total time is the
        ' sum of the three phases.
        dTT = dTS + dTD + dTA
        dDecelPos = (dSD * dVelDirection)
        If bEE = True Then
            dDecelPos = CLng(CSng(dDecelPos) / fEE_Ratio)
        End If
        dDecelPos = dSTemp - dDecelPos

        '****** Normalize for Polarity *****
        dSA *= dVelDirection
        dSD *= dVelDirection
        dSS *= dVelDirection
        dS2 *= dVelDirection

        '***** Calcucations Per Segment *****
        dDA = (dSA / 256)
        dDD = (dSD / 256)
        dDS = (dSS / 256)
        dVA = (dS2 / 256)
        dVD = ((dTemp3 - dTemp1) * dVelDirection / 256)

        'Time Per Segment
        dAA = (dTA / 256)
        dAS = (dTS / 256)
        dAD = (dTD / 256)

        ' dVI holds VS. When it is zero the plotted speed starts from VI with the move's sign;
        ' otherwise it starts from VS.
        If dVI = 0 Then
            dVCalc = (dTemp1 * dVelDirection)
        Else
            dVCalc = dVI
        End If

        dYnValue = flastAxisValue

        ' Indexes 0..768 hold three 256-point phases (0–255, 256–511, 512–767) plus the closing
        ' point at 768.
        ReDim StartUpModule.lVAxis(768)
        ReDim StartUpModule.lPAxis(768)
        ReDim StartUpModule.fTAxis(768)

        ' With the encoder enabled and units in counts, positions and speeds are divided by
        ' MA_MTRENC; in every other case they stay in steps.
        If MA_ENCEN And MA_UNITS = 0 Then
            fS = (1 / MA_MTRENC)
        Else
            fS = 1
        End If


        ' MA_GRAPH picks the model: 0 is speed against position, 1 is speed against time and 2 is
        ' position against time. Each model writes the same three arrays and leaves MotTmrMaxCt at
        ' the loop counter's final value after each phase.
        Select Case MA_GRAPH
            Case 0
                '******************* Graph calculator for VELOCITY vs. POSITION ***********************
                '************INITIALIZE DATA ARRAYS FOR ACCEL RAMP***************************

                dYnValue = flastAxisValue
                'ACCEL START UP RAMP
                For iLineCt = 0 To 255
                    dYnValue += dDA
                    '************** CALCULATE THEN SAVE TO ARRAY ****************************
                    If bFircstVGreaterthanI = False Then
                        ' Speed follows v² = v₀² + 2·a·Δs for each segment, with a taken from
                        ' iATable at that segment. Position steps stay even while the table shapes
                        ' how speed grows.
                        dVCalc = System.Math.Sqrt((Math.Abs(dVCalc ^ 2)) + (((2 * iATable(iLineCt)))) * (Math.Abs(dDA))) * dVelDirection
                    Else
                        '******** If decelerating use values from D table *******
                        dVCalc = System.Math.Sqrt((Math.Abs(dVCalc ^ 2)) - (((2 * iDTable(iLineCt)))) * (Math.Abs(dDA))) * dVelDirection
                    End If
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAA, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt

                ' RAMP 2
                If dSS <> 0 Then
                    ' A VB For loop evaluates its upper bound once on entry, so MotTmrMaxCt = 256
                    ' gives segments 256..511 and leaves iLineCt at 512.
                    For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                        dYnValue += dDS
                        ' Throughout the slew the speed is held at the peak dTemp3.
                        dVCalc = dTemp3
                        StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                        StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                        StartUpModule.fTAxis(iLineCt) = CType(dAS, Single)
                    Next iLineCt
                    StartUpModule.MotTmrMaxCt = iLineCt
                End If

                '************INITIALIZE DATA ARRAYS FOR DECEL RAMPS***************************

                StartUpModule.iADPtr = 0
                ' The deceleration is also 256 points. Without a slew it covers 256..511 and the
                ' closing point lands at 512; with one it covers 512..767 and the closing point
                ' lands at 768.
                For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                    '************** ADJUST RAMP IF COMPLETION IS AT VF=VM ****************************
                    If (dVelDirection = 1 And dYnValue + dDD >= dSTemp) Or _
                       (dVelDirection = -1 And dYnValue + dDD <= dSTemp) Then
                        dYnValue = dSTemp
                        dVCalc = 0
                    Else
                        dYnValue += dDD
                        ' This uses the same v² relation as the ramp up but subtracts. iADPtr
                        ' walks iDTable from 0, and a result that is not positive gives speed 0.
                        dVSquared = (Math.Abs(dVCalc ^ 2)) - (((2 * iDTable(StartUpModule.iADPtr)))) * (Math.Abs(dDD))
                        If dVSquared > 0 Then
                            dVCalc = (System.Math.Sqrt(dVSquared)) * dVelDirection
                        Else
                            dVCalc = 0
                        End If
                    End If

                    StartUpModule.iADPtr += 1
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAD, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt


                ' The last deceleration sample and the extra closing point are both forced to zero
                ' speed, so the curve ends on the axis.
                StartUpModule.lVAxis(iLineCt - 1) = (0)   ' Just Fixed little velocity roll off at the end
                StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                StartUpModule.lVAxis(iLineCt) = (0)
                StartUpModule.fTAxis(iLineCt) = CType(dAD, Single)

            Case 1
                '******************* Graph calculator for VELOCITY vs. TIME ***********************

                '************INITIALIZE DATA ARRAYS FOR ACCEL RAMP***************************

                dYnValue = flastAxisValue
                StartUpModule.iADPtr = 0
                For iLineCt = 0 To 255
                    ' In this mode position still moves in even steps, but speed is integrated
                    ' over time: each segment adds the table acceleration × dAA in the move's
                    ' direction.
                    dYnValue += dDA
                    If bFircstVGreaterthanI = False Then
                        '******** If accelerating use values from A table *******
                        dVCalc += ((StartUpModule.iATable(StartUpModule.iADPtr)) * dAA * dVelDirection)
                    Else
                        '******** If decelerating use values from D table *******
                        dVCalc -= ((StartUpModule.iDTable(StartUpModule.iADPtr)) * dAA * dVelDirection)
                    End If
                    '************** CALCULATE THEN SAVE TO ARRAY ****************************
                    StartUpModule.iADPtr += 1
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAA, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt

                ' RAMP 2
                If dSS <> 0 Then
                    For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                        dYnValue += dDS
                        dVCalc = dTemp3
                        StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                        StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                        StartUpModule.fTAxis(iLineCt) = CType(dAS, Single)
                    Next iLineCt
                    StartUpModule.MotTmrMaxCt = iLineCt
                End If

                '************INITIALIZE DATA ARRAYS FOR DECEL RAMPS***************************

                StartUpModule.iADPtr = 0
                'Decelration Phase
                For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                    '************** CALCULATE THEN SAVE TO ARRAY ****************************
                    dYnValue += dDD
                    ' The speed after 256 segments is the peak minus the sum of iDTable × dAD; the
                    ' closing point below is set to 0 whatever that sum gives.
                    dVCalc -= ((StartUpModule.iDTable(StartUpModule.iADPtr)) * dAD * dVelDirection)
                    StartUpModule.iADPtr += 1
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAD, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt
                StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                StartUpModule.lVAxis(iLineCt) = (0)
                ' The closing point is timed with dAA here, while the other two modes use dAD.
                StartUpModule.fTAxis(iLineCt) = CType(dAA, Single)

            Case 2
                '******************* Graph calculator for POSITION vs. TIME ***********************

                '************INITIALIZE DATA ARRAYS FOR ACCEL RAMP***************************

                StartUpModule.iADPtr = 0
                'Accel
                For iLineCt = 0 To 255
                    ' Position is integrated as x += v·Δt ± a·Δt²/2 before v is updated, so each
                    ' step uses the speed at the start of its segment. dYnValue starts from the
                    ' value set before the Select.
                    If bFircstVGreaterthanI = False Then
                        '******** If accelerating use values from A table *******
                        dYnValue += (dVCalc * dAA) + (StartUpModule.iATable(StartUpModule.iADPtr) * System.Math.Pow(dAA, 2)) / 2
                    Else
                        dYnValue += (dVCalc * dAA) - (StartUpModule.iDTable(StartUpModule.iADPtr) * System.Math.Pow(dAA, 2)) / 2
                    End If

                    If bFircstVGreaterthanI = False Then
                        dVCalc += ((StartUpModule.iATable(StartUpModule.iADPtr)) * dAA * dVelDirection)
                    Else
                        '******** If decelerating use values from D table *******
                        dVCalc -= ((StartUpModule.iDTable(StartUpModule.iADPtr)) * dAA * dVelDirection)
                    End If
                    '************** CALCULATE THEN SAVE TO ARRAY ****************************
                    StartUpModule.iADPtr += 1
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAA, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt

                '************ RAMP 2 ********************************************************

                If dSS <> 0 Then
                    'Slew
                    For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                        dYnValue += dDS
                        StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                        StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                        StartUpModule.fTAxis(iLineCt) = CType(dAS, Single)
                    Next iLineCt
                    StartUpModule.MotTmrMaxCt = iLineCt
                End If

                '************INITIALIZE DATA ARRAYS FOR DECEL RAMPS*************************** 

                StartUpModule.iADPtr = 0
                'Decel
                For iLineCt = iLineCt To CInt(255 + StartUpModule.MotTmrMaxCt)
                    '************** CALCULATE THEN SAVE TO ARRAY ****************************
                    dYnValue += (dVCalc * dAD) - (StartUpModule.iDTable(StartUpModule.iADPtr) * System.Math.Pow(dAD, 2)) / 2
                    ' Deceleration position uses the iDTable value for each segment, but speed
                    ' falls by the constant dVD each segment.
                    dVCalc -= dVD
                    '************** ADJUST RAMP IF COMPLETION IS AT VF=VM ********************************
                    If (dVelDirection = 1 And dYnValue >= dSTemp) Or _
                       (dVelDirection = -1 And dYnValue <= dSTemp) Then
                        ' Once integration reaches or passes the target, position is snapped to it
                        ' (rounded by CLng) and speed is set to 0.
                        dYnValue = CLng(dSTemp)
                        dVCalc = (0)
                    End If
                    StartUpModule.iADPtr += 1
                    StartUpModule.lPAxis(iLineCt) = (dYnValue * fS)
                    StartUpModule.lVAxis(iLineCt) = (dVCalc * fS)
                    StartUpModule.fTAxis(iLineCt) = CType(dAD, Single)
                Next iLineCt
                StartUpModule.MotTmrMaxCt = iLineCt
                ' The closing point sits exactly on the target with zero speed.
                StartUpModule.lPAxis(iLineCt) = (dSTemp * fS)
                StartUpModule.fTAxis(iLineCt) = CType(dAD, Single)
                StartUpModule.lVAxis(iLineCt) = CLng(0)
        End Select

        '******************************************************************* 
        '***************** CALCULATE REQUIRED DATA FIELD VALUES **********
        '*******************************************************************

        'Time Accel full 
        If dTemp3 < dTemp1 Then
            txtTimeAccel.Text = "0.0"
            txtTimeAccel.BackColor = System.Windows.Forms.Control.DefaultBackColor
            TT.SetToolTip(txtTimeAccel, Chr(0))
        Else
            txtTimeAccel.Text = dTA.ToString("0.0#####")
            ' Accel times under 5.12E-06 turn the box MistyRose with an error tooltip. Otherwise
            ' the tooltip repeats the time with up to ten decimals against six in the box.
            If dTA < 5.12E-06 Then
                txtTimeAccel.BackColor = Color.MistyRose
                TT.SetToolTip(txtTimeAccel, "Error 98; Accel time too short")
            Else
                txtTimeAccel.BackColor = System.Windows.Forms.Control.DefaultBackColor
                TT.SetToolTip(txtTimeAccel, dTA.ToString("0.0#########"))
            End If
        End If
        'S Time Slew
        txtTimeSlew.Text = dTS.ToString("0.0#####")
        TT.SetToolTip(txtTimeSlew, dTS.ToString("0.0#########"))
        'Time D Decel
        If dTemp3 < dTemp1 Then
            txtTimeDecel.Text = "0.0"
            TT.SetToolTip(txtTimeDecel, Chr(0))
        Else
            txtTimeDecel.Text = dTD.ToString("0.0#####")
            ' The decel time gets the same threshold and colouring as the accel time.
            If dTD < 5.12E-06 Then
                txtTimeDecel.BackColor = Color.MistyRose
                TT.SetToolTip(txtTimeDecel, "Error 99; Decel time too short")
            Else
                txtTimeDecel.BackColor = System.Windows.Forms.Control.DefaultBackColor
                TT.SetToolTip(txtTimeDecel, dTD.ToString("0.0#########"))
            End If
        End If

        'Time Total
        If dTemp3 < dTemp1 Then
            txtTimeTotal.Text = dTS.ToString("0.0#####")
            TT.SetToolTip(txtTimeTotal, dTS.ToString("0.0#########"))
        Else
            txtTimeTotal.Text = (dTA + dTS + dTD).ToString("0.0#####")
            TT.SetToolTip(txtTimeTotal, (dTA + dTS + dTD).ToString("0.0#########"))
        End If

        ' Distances and speeds are converted in place for display; the times above are already
        ' shown, so they are unaffected. With MA_STPS_REV = 200, 502 steps show as 2.510 revs or
        ' 903.600 degrees, and a peak of 317 shows as 317/200·60 = 95.100 RPM.
        Select Case MA_UNITS
            Case 0
                'Pulses
                dSA *= fS
                dSS *= fS
                dSD *= fS
                dTemp3 *= fS
                dTemp1 *= fS
                sFormat = "0"
            Case 1
                'Revs
                dSA /= MA_STPS_REV
                dSS /= MA_STPS_REV
                dSD /= MA_STPS_REV
                dTemp3 /= MA_STPS_REV
                dTemp1 /= MA_STPS_REV
                sFormat = "0.000"
            Case 2
                'RPM
                dSA /= MA_STPS_REV
                dSS /= MA_STPS_REV
                dSD /= MA_STPS_REV
                dTemp3 = dTemp3 / MA_STPS_REV * 60
                dTemp1 = dTemp1 / MA_STPS_REV * 60
                sFormat = "0.000"
            Case 3
                'Degrees
                dSA /= MA_STPS_REV
                dSA *= 360
                dSS /= MA_STPS_REV
                dSS *= 360
                dSD /= MA_STPS_REV
                dSD *= 360
                dTemp3 /= MA_STPS_REV
                dTemp3 *= 360
                dTemp1 /= MA_STPS_REV
                dTemp1 *= 360
                sFormat = "0.000"
        End Select

        txtDistAccel.Text = Format(dSA, sFormat)
        txtDistSlew.Text = Format(dSS, sFormat)
        txtDistDecel.Text = Format(dSD, sFormat)
        ' The total is the sum of the three shown parts, so rounded ramps and a clamped slew show
        ' here rather than the entered distance.
        txtDistTotal.Text = Format((dSA + dSS + dSD), sFormat)

        txtVF.Text = Format(dTemp3, sFormat)
        ' Both sides were scaled by the same unit factor, so this test gives the same result as
        ' the one on the raw step values.
        If dTemp3 < dTemp1 Then
            txtVF.BackColor = Color.MistyRose
            TT.SetToolTip(txtVF, "Warning! VF < VI; therfore no A or D Ramps")
        Else
            txtVF.BackColor = System.Windows.Forms.Control.DefaultBackColor
            TT.SetToolTip(txtVF, Chr(0))
        End If


        ' The factor tweak fields appear only when bFactory, bTweaks and the S-curve box are all
        ' set.
        If bFactory = True And ckbSCurves.Checked = True And bTweaks = True Then
            txtAFactor.Text = dAFactor.ToString
            txtDFactor.Text = dDFactor.ToString
            Show_Hide_Tweaks(True)
        Else
            Show_Hide_Tweaks(False)
        End If

        '**********Declare Variables******************************
        Dim iSeries As Integer

        dCurTime = 0

        ' The chart uses three series; with MA_COLOR on, series 1 takes the accel points, series 2
        ' the slew and series 0 the deceleration.
        With chrtMotion
            'Reset Chart
            For iSeries = 0 To 2
                .Series(iSeries).Points.Clear()
                .Series(iSeries).ToolTip = "#VAL : #VALX"
            Next iSeries


            With .ChartAreas(0)
                Select Case MA_GRAPH
                    Case 0
                        ' For position charts the test uses the converted total distance. Totals
                        ' up to 1 get a fixed maximum with 0.002 or 0.02 ticks; larger totals get
                        ' an automatic maximum (NaN) and 0.2 ticks.
                        If dSA + dSS + dSD <= 1 Then
                            .AxisX.Maximum = dSA + dSS + dSD
                            .AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                            If .AxisX.Maximum <= 0.02 Then
                                .AxisX.Interval = 0.002
                            Else
                                .AxisX.Interval = 0.02
                            End If

                        Else
                            .AxisX.Maximum = Double.NaN
                            .AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
                            .AxisX.Interval = 0.2
                        End If
                    Case 1
                        ' Time charts end at the sum of the three phase times.
                        .AxisX.Maximum = dTA + dTS + dTD
                        .AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    Case 2
                        .AxisX.Maximum = dTA + dTS + dTD
                        .AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount

                End Select
                .AxisX.Minimum = 0
                .AxisY.Minimum = 0
            End With

            ' Each series gets a point (1, 0) before any profile point is added.
            .Series(0).Points.AddXY(1, 0)
            .Series(1).Points.AddXY(1, 0)
            .Series(2).Points.AddXY(1, 0)


            For iLineCt = 0 To CInt(StartUpModule.MotTmrMaxCt)
                '***** Select Which Line to Draw *****
                If MA_COLOR Then
                    ' Points 0–255 go to series 1. Points 256–511 go to series 2 only when
                    ' MotTmrMaxCt > 512, which happens only when a slew phase was built; otherwise
                    ' they, and all later points, go to series 0.
                    Select Case iLineCt
                        Case Is < 256
                            iSegNo = 1
                        Case Is < 512
                            If StartUpModule.MotTmrMaxCt > 512 Then
                                iSegNo = 2
                            Else
                                iSegNo = 0
                            End If
                        Case Else
                            iSegNo = 0
                    End Select
                Else
                    iSegNo = 1     'Just Write to Curent Series
                End If

                ' Chart values are converted from the arrays the same way as the text fields; in
                ' counts the arrays already include fS.
                Select Case MA_UNITS
                    Case 0
                        dXAxis = StartUpModule.lPAxis(iLineCt)
                        dYAxis = StartUpModule.lVAxis(iLineCt)
                    Case 1 'revs 0.000
                        dXAxis = (StartUpModule.lPAxis(iLineCt) / MA_STPS_REV)
                        dYAxis = (StartUpModule.lVAxis(iLineCt) / MA_STPS_REV)
                    Case 2 'rpm
                        dXAxis = (StartUpModule.lPAxis(iLineCt) / MA_STPS_REV)
                        dYAxis = (StartUpModule.lVAxis(iLineCt) / MA_STPS_REV * 60)
                    Case 3 'degrees
                        dXAxis = (StartUpModule.lPAxis(iLineCt) / MA_STPS_REV) * 360
                        dYAxis = (StartUpModule.lVAxis(iLineCt) / MA_STPS_REV) * 360
                End Select

                ' Time is the running sum of segment times, so the first point is plotted after
                ' one segment time, not at zero.
                dCurTime += StartUpModule.fTAxis(iLineCt)

                Select Case MA_GRAPH
                    Case 0      'Position vs Velocity
                        .Series(iSegNo).Points.AddXY(dXAxis, dYAxis)
                        .Series(iSegNo).ToolTip = "#VAL : #VALX"
                    Case 1      'Velocity vs Time
                        .Series(iSegNo).Points.AddXY(dCurTime, dYAxis)
                        .Series(iSegNo).ToolTip = "#VAL : #VALX"
                    Case 2      'Position vs Time
                        .Series(iSegNo).Points.AddXY(dCurTime, dXAxis)
                        .Series(iSegNo).ToolTip = "#VAL : #VALX"
                End Select
            Next iLineCt

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Copies snapshot iDataPtr from MA_StoredSettings into the MA_* variables, menu checks and
    ''' input controls, then redraws with Graph_Motion. All menu checks are cleared first so only
    ''' the restored choices end up checked. bFilling stays True until after the S-curve box has
    ''' been set.
    ''' </summary>
    Private Sub Fill_Data_Fields(iDataPtr As Integer)
        bFilling = True
        mnuVelVsPos.Checked = False
        mnuVelVsTime.Checked = False
        mnuPosVsTime.Checked = False
        mnuCts.Checked = False
        mnuRevs.Checked = False
        mnuRPM.Checked = False
        mnuDegs.Checked = False
        mnuLMD.Checked = False
        mnuLMM.Checked = False
        mnuCyriRio.Checked = False
        mnuEncEn.Checked = False

        With MA_StoredSettings(iDataPtr)
            cboStpsRev.SelectedIndex = .MS
            MA_UNITS = .UNITS
            Select Case .UNITS
                Case 0
                    mnuCts.Checked = True
                Case 1
                    mnuRevs.Checked = True
                Case 2
                    mnuRPM.Checked = True
                Case 3
                    mnuDegs.Checked = True
            End Select

            ' RestoreMtrCts receives the same index, so it reads from the same snapshot.
            RestoreMtrCts(iDataPtr)

            MA_SA = .SA
            txtStpAngle.Text = MA_SA.ToString
            MA_MS = .MS
            Me.cboStpsRev.SelectedIndex = MA_MS

            MA_SEPS = .SEPS
            mnuThousands.Checked = MA_SEPS

            MA_COLOR = .COLOR
            mnuColorize.Checked = MA_COLOR

            MA_GRAPH = .GRAPH
            Select Case .GRAPH
                Case 0
                    mnuVelVsPos.Checked = True
                Case 1
                    mnuVelVsTime.Checked = True
                Case 2
                    mnuPosVsTime.Checked = True
            End Select

            MA_ENCLINES = .ENCLINES
            txtEncLines.Text = MA_ENCLINES.ToString

            MA_ENCEN = .ENCEN

            If .ENCEN Then
                mnuEncEn.Checked = True
            End If

            MA_VM = .VM
            MA_VS = .VS
            MA_VI = .VI
            MA_A = .A
            MA_D = .D

            MA_AT = .AT
            MA_DT = .DT
            MA_AJ = .AJ
            MA_DJ = .DJ
            MA_S = .S

            MA_AT = .AT
            MA_DT = .DT
            MA_AJ = .AJ
            MA_DJ = .DJ

            nudAT.Value = MA_AT
            nudDT.Value = MA_DT
            nudAJ.Value = MA_AJ
            nudDJ.Value = MA_DJ
            Fill_StpsPerRev(MA_SA)
            ' MA_MTRENC is set only after Fill_StpsPerRev, so it uses whatever MA_STPS_REV holds
            ' after that call. With 200 steps per rev and 500 encoder lines it is 200/(500·4) =
            ' 0.1, making fS = 10 in Change_Position.
            MA_MTRENC = (MA_STPS_REV) / (MA_ENCLINES * 4)


            Display_Units_MSel()
        End With

        ckbSCurves.Checked = MA_StoredSettings(iDataPtr).SCurve
        bFilling = False

        With MA_StoredSettings(iDataPtr)
            MA_DRVTYP = .DRVTYP
            ' Drive types 1, 4 and 6 check their own menu items; any other value checks mnuLMD,
            ' while MA_DRVTYP keeps the stored number.
            Select Case .DRVTYP
                Case 1
                    mnuLMD.Checked = True
                Case 4
                    mnuLMM.Checked = True
                Case 6
                    mnuCyriRio.Checked = True
                Case Else
                    mnuLMD.Checked = True
            End Select
        End With

        Graph_Motion()

    End Sub

    ''' <summary>
    ''' Increments MA_SS_Ct and stores the new snapshot at that index, so snapshots sit at indexes
    ''' from 1 upward. ReDim Preserve keeps the earlier ones, and the pointer and label move to the
    ''' new entry.
    ''' </summary>
    Private Sub btnStore_Click(sender As System.Object, e As System.EventArgs) Handles btnStore.Click
        MA_SS_Ct += 1
        ReDim Preserve MA_StoredSettings(MA_SS_Ct)
        MA_StoredSettings(MA_SS_Ct) = New MTN_ANALYZER()
        ' Maximum is raised before Value is assigned, so the new value falls inside the scroll
        ' bar's range.
        hsbStored.Maximum = MA_SS_Ct
        hsbStored.Minimum = 1
        MA_SS_Ptr = MA_SS_Ct
        hsbStored.Value = MA_SS_Ptr
        lblStore.Text = MA_SS_Ptr.ToString + " / " + MA_SS_Ct.ToString


        ' Motion inputs are read from the numeric controls; display and drive settings are copied
        ' from the current MA_* variables.
        With MA_StoredSettings(MA_SS_Ct)
            .VM = Convert.ToDouble(nudVM.Value)
            .VS = Convert.ToDouble(nudVS.Value)
            .VI = Convert.ToDouble(nudVI.Value)
            .A = Convert.ToDouble(nudA.Value)
            .D = Convert.ToDouble(nudD.Value)
            .SCurve = ckbSCurves.Checked
            .AT = Convert.ToInt32(nudAT.Value)
            .DT = Convert.ToInt32(nudDT.Value)
            .AJ = Convert.ToInt32(nudAJ.Value)
            .DJ = Convert.ToInt32(nudDJ.Value)
            .S = Convert.ToDouble(nudDist_Pos.Value)
            .MS = MA_MS
            .UNITS = MA_UNITS
            .GRAPH = MA_GRAPH
            .ENCLINES = MA_ENCLINES
            .ENCEN = MA_ENCEN
            .DRVTYP = MA_DRVTYP
            .SA = MA_SA
            .COLOR = MA_COLOR
            .SEPS = MA_SEPS
        End With
    End Sub

    Private Sub btnCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalculate.Click
        ' Redraws the profile from the values currently entered.
        Graph_Motion()
    End Sub

    Private Sub btnDefaults_Click(sender As System.Object, e As System.EventArgs) Handles btnDefaults.Click
        ' Defaults are applied before the redraw so the chart shows them.
        SetDefaults()
        Graph_Motion()
    End Sub

    ''' <summary>
    ''' When the pointer is over an axis or tick mark, hit-tests the same spot for a data point and,
    ''' if one is found, shows its "Y : X" values. Elsewhere the series' "#VAL : #VALX" tooltip
    ''' applies.
    ''' </summary>
    Private Sub chrtMotion_GetToolTipText(sender As System.Object, e As DataVisualization.Charting.ToolTipEventArgs) Handles chrtMotion.GetToolTipText
        With e
            Dim ht As System.Windows.Forms.DataVisualization.Charting.HitTestResult
            Select Case .HitTestResult.ChartElementType
                Case DataVisualization.Charting.ChartElementType.Axis, DataVisualization.Charting.ChartElementType.TickMarks
                    ht = chrtMotion.HitTest(.X, .Y, DataVisualization.Charting.ChartElementType.DataPoint)
                    If ht.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
                        e.Text = ht.Series.Points(ht.PointIndex).YValues(0).ToString & " : " & _
                                                           ht.Series.Points(ht.PointIndex).XValue.ToString
                    End If

            End Select

        End With
    End Sub

    Private Sub hsbStored_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles hsbStored.Scroll
        ' Position 0 and unchanged positions are ignored; otherwise the chosen snapshot becomes
        ' current, the "n / count" label is updated and the snapshot is loaded.
        If e.NewValue > 0 And e.NewValue <> e.OldValue Then
            MA_SS_Ptr = e.NewValue
            lblStore.Text = MA_SS_Ptr.ToString + " / " + MA_SS_Ct.ToString
            Fill_Data_Fields(MA_SS_Ptr)
        End If
    End Sub
End Class
