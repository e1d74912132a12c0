' Drives a CANopen device that follows the DSP402 drive profile from the utility's forms, by
' reading and writing object dictionary entries through Read_Index and Write_Index.
' Background_Variable_ReadWrite picks a periodic refresh routine by form number. The form 0
' refresh shows the statusword and carries out one-shot requests that other code raises through
' global flags and control Tag values. It then reads the identity, version and I/O objects. Output
' bits come from check boxes and are written back to 60FEh, and input bits from 60FDh are shown as
' filled or empty shapes. Controlword and output changes are read-modify-write, so bits outside
' each mask keep their device value.
Partial Module Module1

    ''' <summary>
    ''' Applies one of eight controlword commands, chosen by nnTable27OnPage25, as a
    ''' read-modify-write of 6040h. Each case first clears bits with an AND mask, then sets bits
    ''' with an OR mask, and the result is written as 2 bytes. For example, with case 0 the AND with
    ''' &amp;HFFFFFF7E clears bits 0 and 7 and the OR with 6 sets bits 1 and 2, so a read value of
    ''' &amp;H8F becomes &amp;H0E. Cases 1 and 5 are identical, as are cases 2 and 6. Case 7, or any
    ''' value outside 0 to 7, writes the controlword back unchanged.
    ''' </summary>
    Public Sub Controlword_CmdDsp402(ByRef nnTable27OnPage25)
        Dim ctrlwd, rtn

        ctrlwd = Read_Index(&H6040, 0, True)        'controlword index

        If nnTable27OnPage25 = 0 Then ctrlwd = ctrlwd And &HFFFFFF7E
        If nnTable27OnPage25 = 0 Then ctrlwd = ctrlwd Or &H6
        If nnTable27OnPage25 = 1 Then ctrlwd = ctrlwd And &HFFFFFF77
        If nnTable27OnPage25 = 1 Then ctrlwd = ctrlwd Or &H7
        If nnTable27OnPage25 = 2 Then ctrlwd = ctrlwd And &HFFFFFF7F
        If nnTable27OnPage25 = 2 Then ctrlwd = ctrlwd Or &HF
        If nnTable27OnPage25 = 3 Then ctrlwd = ctrlwd And &HFFFFFF7D
        If nnTable27OnPage25 = 3 Then ctrlwd = ctrlwd Or &H0
        If nnTable27OnPage25 = 4 Then ctrlwd = ctrlwd And &HFFFFFF7B
        If nnTable27OnPage25 = 4 Then ctrlwd = ctrlwd Or &H2
        If nnTable27OnPage25 = 5 Then ctrlwd = ctrlwd And &HFFFFFF77
        If nnTable27OnPage25 = 5 Then ctrlwd = ctrlwd Or &H7
        If nnTable27OnPage25 = 6 Then ctrlwd = ctrlwd And &HFFFFFF7F
        If nnTable27OnPage25 = 6 Then ctrlwd = ctrlwd Or &HF
        If nnTable27OnPage25 = 7 Then ctrlwd = ctrlwd And &HFFFFFFFF
        If nnTable27OnPage25 = 7 Then ctrlwd = ctrlwd Or &H0

        rtn = Write_Index(&H6040, 0, ctrlwd, 2)
    End Sub

    ''' <summary>
    ''' Masks the statusword with decimal 111, which keeps bits 0 to 3, 5 and 6, then maps the
    ''' masked value onto a state number sw from 0 to 7. sw stays -1 when no pattern matches. For
    ''' example, a read value of &amp;H237 masks to 39 (&amp;H27), so sw becomes 4.
    ''' </summary>
    Public Sub DSP402_Form10_Statusword_Display()
        Dim statuswd, swms
        Dim sw
        swms = Read_Index(&H6041, 0, True)

        statuswd = swms And 111
        sw = -1

        If statuswd = 0 Or statuswd = 32 Then sw = 0
        If statuswd = 64 Or statuswd = 96 Then sw = 1
        If statuswd = 33 Then sw = 2
        If statuswd = 35 Then sw = 3

        If statuswd = 39 Then sw = 4
        If statuswd = 7 Then sw = 5
        If statuswd = 15 Or statuswd = 47 Then sw = 6
        If statuswd = 8 Or statuswd = 40 Then sw = 7
    End Sub

    ''' <summary>
    ''' Runs the refresh routine for the given form number. Form numbers 9 and 10, and any number
    ''' without a case, do nothing.
    ''' </summary>
    Public Sub Background_Variable_ReadWrite(ByRef FormNum)
        Select Case FormNum
            Case 0 : Background_Form00_ReadWrite()
            Case 1 : Background_Form01_ReadWrite()
            Case 2 : Background_Form02_ReadWrite()
            Case 4 : Background_Form04_ReadWrite()
            Case 5 : Background_Form05_ReadWrite()
            Case 6 : Background_Form06_ReadWrite()
            Case 7 : Background_Form07_ReadWrite()
            Case 8 : Background_Form08_ReadWrite()
            Case 9 :
            Case 10 :
            Case 11 : Background_Form11_ReadWrite()
            Case 13 : Background_Form13_ReadWrite()
            Case 14 : Background_Form14_ReadWrite()
        End Select
    End Sub

    Public Sub Background_Form00_ReadWrite()
        Dim statuswd
        Dim tmpTgtPosition, tmpControlwd, tmpTgtVelocity
        Dim tmpSerialNum As String, tmpPartNum As String, tmpHardware As String
        Dim tmpVendorID
        Dim tmpIdx60FEh1

        ' The flag is a one-shot request: the cycle runs once and the flag is cleared, so the next
        ' refresh does not repeat it.
        If glbCycleModeOfOperations = True Then
            Cycle_Modes_of_Operations()
            glbCycleModeOfOperations = False
        End If

        statuswd = Read_Index(&H6041, 0, False)
        'index, subindex, true = 16bit 
        frmCyriRioCANopenIntLIGHT.TextBox_StatusWord.Text = fHex(statuswd, 2) & "h = " & DSP402_State_Description(statuswd)

        ' InStr returns a 1-based match position, so the test "> 1" matches only when "Position"
        ' or "Velocity" appears after the first character of the profile text.
        If InStr(frmCyriRioCANopenIntLIGHT.ComboBox_Profile.Text, "Position") > 1 Then
            If glbEngageTgtPosition = True Then
                glbImmediate = &HFF     'FF = change set - proper usage for change set immediate register
                glbRelative = &HFF

                tmpTgtPosition = frmCyriRioCANopenIntLIGHT.TextBox_Set_Pos_Vel.Text
                ' Val takes the leading number of the text, or 0 when there is none. The setpoint
                ' is only sent when the whole text passes IsNumeric. The engage flag is cleared
                ' either way, so an entry that is not numeric is dropped rather than retried.
                glbTgtPosition = Val((tmpTgtPosition))
                If IsNumeric(tmpTgtPosition) Then New_Position_Setpoint(glbTgtPosition, glbRelative, glbImmediate)

                glbEngageTgtPosition = False
            End If
        ElseIf InStr(frmCyriRioCANopenIntLIGHT.ComboBox_Profile.Text, "Velocity") > 1 Then
            If glbEngageTgtVelocity = True Then
                tmpTgtVelocity = frmCyriRioCANopenIntLIGHT.TextBox_Set_Pos_Vel.Text
                glbTgtVelocity = Val((tmpTgtVelocity))
                If IsNumeric(tmpTgtVelocity) Then New_Velocity_Setpoint(glbTgtVelocity, False, True)

                glbEngageTgtVelocity = False
            End If
        End If

        'change mode
        If frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Tag = "W" Then
            ' A Tag of "W" marks a pending halt/motion change. The controlword is read, only bit 8
            ' is changed, the value is written back as 2 bytes, and the Tag is cleared so the
            ' write happens once.
            If frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Text = "In Motion Mode" Then
                tmpControlwd = Read_Index(&H6040, 0, True) And &HFEFF  'disable halt bit (clear bit 8)
            Else
                tmpControlwd = Read_Index(&H6040, 0, True) Or &H100    'enable halt bit (set bit 8)
            End If
            Write_Index(&H6040, 0, tmpControlwd, 2)
            frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Tag = ""
        End If

        ' The same "W" Tag handshake, here on a button of Form1.
        If Form1.cmdOperToggle.Tag = "W" Then
            Call Device_Control_Operation_Enable()
            Form1.cmdOperToggle.Tag = ""
        End If

        '-------------------------------------------------------------------------------
        frmCyriRioCANopenIntLIGHT.ReadAppVer()
        ' The identity strings from 5002h, 5003h and 1009h, and the vendor ID from 1018h subindex
        ' 1, are read on every refresh, not just once.
        tmpSerialNum = Read_Index_Vstring(&H5002, 1, True)
        frmCyriRioCANopenIntLIGHT.Label_SerialNumber.Text = tmpSerialNum
        tmpPartNum = Read_Index_Vstring(&H5003, 1, True)
        frmCyriRioCANopenIntLIGHT.Label_PartNumber.Text = tmpPartNum
        tmpHardware = Read_Index_Vstring(&H1009, 0, True)
        frmCyriRioCANopenIntLIGHT.Label_HardwareVersion.Text = tmpHardware
        tmpVendorID = Read_Index(&H1018, 1, False)
        frmCyriRioCANopenIntLIGHT.Label_VendorId.Text = fHex(tmpVendorID, 4)

        ' The prefix and suffix are kept in globals, and they are also joined into the
        ' "V"-prefixed version text for the label.
        glbBootSoftVerPrefix = Read_Index(&H5008, 1, False)
        glbBootSoftVerSuffix = Read_Index(&H5008, 2, False)
        glbBootSoftVer = Format(("V" & glbBootSoftVerPrefix), "") & "." & Format(glbBootSoftVerSuffix, "")
        frmCyriRioCANopenIntLIGHT.lblBootVersion.Text = CStr(glbBootSoftVer)

        'Get Current Input Value
        glbIdx60FDh0_Inputs = Read_Index(&H60FD, 0, False)
        ' glbIdx60FDh0_Inputs must be assigned before this call, because InputIndicatorDisplay
        ' tests that global.
        InputIndicatorDisplay(glbIdx60FDh0_Inputs)

        'Get Current Output I/O
        tmpIdx60FEh1 = Read_Index(&H60FE, 1, False)
        ' Passes the output word just read, so that only the check box bits change when it is
        ' written back.
        CheckBoxes_To_OutputIo(tmpIdx60FEh1)

    End Sub

    ''' <summary>
    ''' Merges three check boxes into bits 16, 17 and 18 of the output word, then writes all 4 bytes
    ''' to 60FEh subindex 1. Every other bit keeps the value the caller read. For example, a read
    ''' value of 0 with CheckBox1 and CheckBox3 checked writes &amp;H50000.
    ''' </summary>
    Public Sub CheckBoxes_To_OutputIo(Idx60FEh1)

        'Check Unit Type
        If glbUnitSize = "17" Then
            frmCyriRioCANopenIntLIGHT.CheckBox1.Visible = False
            frmCyriRioCANopenIntLIGHT.CheckBox2.Visible = False
        Else
            frmCyriRioCANopenIntLIGHT.CheckBox1.Visible = True
            frmCyriRioCANopenIntLIGHT.CheckBox2.Visible = True
        End If

        If (frmCyriRioCANopenIntLIGHT.CheckBox1.Checked) = True Then
            Idx60FEh1 = Idx60FEh1 Or &H10000
        Else
            Idx60FEh1 = Idx60FEh1 And &HFFFEFFFF
        End If

        If (frmCyriRioCANopenIntLIGHT.CheckBox2.Checked) = True Then
            Idx60FEh1 = Idx60FEh1 Or &H20000
        Else
            Idx60FEh1 = Idx60FEh1 And &HFFFDFFFF
        End If

        If (frmCyriRioCANopenIntLIGHT.CheckBox3.Checked) = True Then
            Idx60FEh1 = Idx60FEh1 Or &H40000
        Else
            Idx60FEh1 = Idx60FEh1 And &HFFFBFFFF
        End If
        Write_Index(&H60FE, 1, Idx60FEh1, 4)
    End Sub

    ''' <summary>
    ''' Shows bits 16 to 19 of glbIdx60FDh0_Inputs on RectangleShape1 to RectangleShape4, black when
    ''' the bit is set and white when it is clear. For example, &amp;H50000 has bits 16 and 18 set,
    ''' so shapes 1 and 3 turn black.
    ''' </summary>
    Public Sub InputIndicatorDisplay(Idx60FDh0)
        ' For unit size "17" the label lists only inputs 4 to 2 and shape 1 is hidden, though its
        ' fill color is still updated below.
        If glbUnitSize = "17" Then
            frmCyriRioCANopenIntLIGHT.Label4.Text = "4   3   2"
            frmCyriRioCANopenIntLIGHT.RectangleShape1.Visible = False
        Else
            frmCyriRioCANopenIntLIGHT.Label4.Text = "4   3   2   1"
            frmCyriRioCANopenIntLIGHT.RectangleShape1.Visible = True
        End If
        ' In these If tests the masked value converts to Boolean, so any nonzero result counts as
        ' set.
        If (glbIdx60FDh0_Inputs And &H10000) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape1.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape1.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And &H20000) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape2.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape2.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And &H40000) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape3.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape3.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And &H80000) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape4.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape4.FillColor = Color.White
        End If

    End Sub

    Sub ClearRect(ByVal container As Control)
        For Each cntrl As Control In container.Controls
            If TypeOf (cntrl) Is Button Then
            End If
        Next
    End Sub

End Module
