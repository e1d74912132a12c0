' Lets the user assign short text codes to PROFINET I/O registers and send them to a device as one
' framed byte buffer. Picking a register fills a code list from the type tag in that register
' label's text. An add button copies the chosen code onto the matching label, colours it blue as
' pending and enables the set button. The set handler packs two bytes per label into a 146-byte
' frame, calls send_socket, and turns the blue labels back to black. The get handler sends a short
' 3-byte frame with the same two start bytes.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends choices to cboPNmnem2 from the type tag in cControl.Text and never clears it, so the
    ''' caller must clear it first. Each If is checked on its own, so every tag found in the text
    ''' adds its own items.
    ''' </summary>
    Private Sub BuildPNIOmnemLst2(ByRef cControl As Control)
        Try
            ' build io list data
            If InStr(cControl.Text, "(U32)") > 0 Then
                'U8
                Dim intEnum As UInt16
                For intEnum = 0 To strU8ilst.Length - 1
                    cboPNmnem2.Items.Add(strU8ilst(intEnum))
                Next
                'U16
                For intEnum = 0 To strU16ilst.Length - 1
                    cboPNmnem2.Items.Add(strU16ilst(intEnum))
                Next
                'U32
                For intEnum = 0 To strU32ilst.Length - 1
                    cboPNmnem2.Items.Add(strU32ilst(intEnum))
                Next
                cboPNmnem2.Sorted = True
                cboPNmnem2.SelectedIndex = 0
                cmdAddMnem2.Enabled = True
            End If
            If InStr(cControl.Text, "(U16)") > 0 Then
                'U16
                Dim intEnum As UInt16
                For intEnum = 0 To strU16ilst.Length - 1
                    cboPNmnem2.Items.Add(strU16ilst(intEnum))
                Next
                'U8
                For intEnum = 0 To strU8ilst.Length - 1
                    cboPNmnem2.Items.Add(strU8ilst(intEnum))
                Next
                cboPNmnem2.Sorted = True
                cboPNmnem2.SelectedIndex = 0
                cmdAddMnem2.Enabled = True
            End If
            If InStr(cControl.Text, "(U8)") > 0 Then
                'U8
                Dim intEnum As UInt16
                For intEnum = 0 To strU8ilst.Length - 1
                    cboPNmnem2.Items.Add(strU8ilst(intEnum))
                Next
                cboPNmnem2.Sorted = True
                cboPNmnem2.SelectedIndex = 0
                cmdAddMnem2.Enabled = True
            End If
            If InStr(cControl.Text, "(I32)") > 0 Then
                'I32
                Dim intEnum As UInt16
                For intEnum = 0 To strI32ilst.Length - 1
                    cboPNmnem2.Items.Add(strI32ilst(intEnum))
                Next
                'U16
                For intEnum = 0 To strU16ilst.Length - 1
                    cboPNmnem2.Items.Add(strU16ilst(intEnum))
                Next
                'U8
                For intEnum = 0 To strU8ilst.Length - 1
                    cboPNmnem2.Items.Add(strU8ilst(intEnum))
                Next
                cboPNmnem2.Sorted = True
                cboPNmnem2.SelectedIndex = 0
                cmdAddMnem2.Enabled = True
            End If
            ' Toggle registers get only "Fixed" and the add button is not enabled, so a fixed
            ' entry cannot be assigned from here.
            If InStr(cControl.Text, "(Tggl)") > 0 Then
                cboPNmnem2.Items.Add("Fixed")
                cboPNmnem2.SelectedIndex = 0
            End If
            ' Sorting is turned off here so that "null", added first, stays at index 0 and becomes
            ' the default choice. Turning it off does not reorder items that are already in the
            ' list.
            If InStr(cControl.Text, "(Str)") > 0 Then
                cboPNmnem2.Sorted = False
                cboPNmnem2.Items.Add("null")
                ' The string codes offered depend on the label's control name. Any name not listed
                ' falls back to a generic "String" entry.
                Select Case cControl.Name
                    Case "Reg38" : cboPNmnem2.Items.Add("IS")     'string
                    Case "Reg33" : cboPNmnem2.Items.Add("MU")
                    Case "Reg32" : cboPNmnem2.Items.Add("OS")
                    Case "Reg72" : cboPNmnem2.Items.Add("SN")
                    Case "Reg71" : cboPNmnem2.Items.Add("MU")
                    Case "Reg70"
                        cboPNmnem2.Items.Add("IT")
                        cboPNmnem2.Items.Add("VB")
                        cboPNmnem2.Items.Add("VT")
                    Case Else
                        cboPNmnem2.Items.Add("String")
                End Select
                cboPNmnem2.SelectedIndex = 0
                cmdAddMnem2.Enabled = True
            End If
            ' Labels tagged [U8] behave like toggles: only "Fixed" is offered, and the add button
            ' stays disabled.
            If InStr(cControl.Text, "[U8]") > 0 Then
                cboPNmnem2.Items.Add("Fixed")
                cboPNmnem2.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the selected code to the output label whose Tag is "l" followed by the register
    ''' combo's index with no offset. For example, index 3 matches Tag "l3".
    ''' </summary>
    Private Sub cmdAddMnem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddMnem.Click
        Try
            For Each cCntrl As Control In tabIOouts.Controls
                '**** label ****
                If TypeOf cCntrl Is Label Then
                    If cCntrl.Tag = "l" & (cboPNoutReg.SelectedIndex + 0).ToString Then
                        ' Selecting " S" (space then S) shows a warning about timing the save
                        ' command before the code is assigned.
                        If cboPNmnem.Text = " S" Then MsgBox("The save command, ' S', appointed to a bit register should only be asserted for approximately 500 mSec then de-asserted by the master PLC only once to save any desired parameter values. The drive may display a ‘recoverable fault state’ for approximately 1000 mSec while a save to flash occurs. During the 1000 mSec save period all I/O communication is ignored.", CInt(0 & 48), "Note: ")
                        cCntrl.Text = cboPNmnem.Text
                        ' Blue marks an assignment as changed but not yet sent. The set handler
                        ' looks for blue labels to turn back to black after sending.
                        cCntrl.ForeColor = Color.Blue
                        cmdPNIOset.Enabled = True
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 146-byte frame (indices 0 to 145), starting with two start bytes. Each label tagged
    ''' "lN" fills two adjacent bytes whose position comes from N. Any empty label turns red and
    ''' stops the send.
    ''' </summary>
    Private Sub cmdPNIOset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPNIOset.Click
        Dim send_buffer(145) As Byte
        Dim bError As Boolean = False
        Dim intPos As UInt16
        Try
            ' When the button is disabled, the packing loops are skipped. Both buttons are
            ' disabled while a send is in progress, and get is always re-enabled at the end.
            If cmdPNIOset.Enabled = True Then
                cmdPNIOget.Enabled = False
                cmdPNIOset.Enabled = False
                send_buffer(0) = 131                        ' start byte
                send_buffer(1) = 59                         ' start byte
                ' clear lables
                For intPos = 2 To 145
                    send_buffer(intPos) = 0
                Next
                ' get lables
                intPos = 0
                ' For an output label, the number after "l" is N, and its bytes go to indices
                ' 2N+68 and 2N+69. For example, l0 uses bytes 68 and 69, and l3 uses bytes 74 and
                ' 75.
                For Each cCntrl As Control In tabIOouts.Controls
                    If TypeOf cCntrl Is Label Then
                        If Microsoft.VisualBasic.Left(cCntrl.Tag, 1) = "l" Then
                            ' The first byte depends on text length. Length 0 or 1 gives a space
                            ' (32), length 4 or more gives 0, and length 2 or 3 gives the ASCII
                            ' code of the first character. For example, " S" puts 32 then 83.
                            If Len(cCntrl.Text) < 2 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) + 68 + CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1))) = 32 'space byte
                            ElseIf Len(cCntrl.Text) > 3 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) + 68 + CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1))) = 0 'ignore byte
                            Else
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) + 68 + CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1))) = Asc(Microsoft.VisualBasic.Left(cCntrl.Text, 1))
                            End If
                            ' The second byte is the ASCII code of the last character for lengths
                            ' 1 to 3, and 0 for longer texts such as "Fixed" or "null". For
                            ' example, "X" gives 32 then 88. Empty text is flagged as an error.
                            If Len(cCntrl.Text) < 1 Then
                                cCntrl.ForeColor = Color.Red
                                bError = True
                            ElseIf Len(cCntrl.Text) < 4 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) + 69 + CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1))) = Asc(Microsoft.VisualBasic.Right(cCntrl.Text, 1))
                            Else
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) + 69 + CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1))) = 0
                            End If
                        End If
                    End If
                Next
                ' Input labels use the same byte rules, but at indices 2N-76 and 2N-75. For
                ' example, l39 maps to bytes 2 and 3, and l40 maps to bytes 4 and 5.
                For Each cCntrl As Control In tabIOins.Controls
                    If TypeOf cCntrl Is Label Then
                        If Microsoft.VisualBasic.Left(cCntrl.Tag, 1) = "l" Then
                            If Len(cCntrl.Text) < 2 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) - (76 - CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)))) = 32 'space byte
                            ElseIf Len(cCntrl.Text) > 3 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) - (76 - CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)))) = 0 'ignore byte
                            Else
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) - (76 - CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)))) = Asc(Microsoft.VisualBasic.Left(cCntrl.Text, 1))
                            End If
                            If Len(cCntrl.Text) < 1 Then
                                cCntrl.ForeColor = Color.Red
                                bError = True
                            ElseIf Len(cCntrl.Text) < 4 Then
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) - (75 - CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)))) = Asc(Microsoft.VisualBasic.Right(cCntrl.Text, 1))
                            Else
                                send_buffer(CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)) - (75 - CInt(Microsoft.VisualBasic.Right(cCntrl.Tag, Len(cCntrl.Tag) - 1)))) = 0
                            End If
                        End If
                    End If
                Next
            End If
            ' send lables
            If bError = False Then
                ' The frame is sent only if no label was empty. After the send, the pending blue
                ' labels on both tabs turn black to show they were sent.
                send_socket(send_buffer, 1, False)
                ' clear highlights
                For Each cCntrl As Control In tabIOouts.Controls
                    If TypeOf cCntrl Is Label Then
                        If InStr(Microsoft.VisualBasic.Left(cCntrl.Tag, 1), "l") > 0 Then
                            If cCntrl.ForeColor = Color.Blue Then
                                cCntrl.ForeColor = Color.Black
                            End If
                        End If
                    End If
                Next
                For Each cCntrl As Control In tabIOins.Controls
                    If TypeOf cCntrl Is Label Then
                        If InStr(Microsoft.VisualBasic.Left(cCntrl.Tag, 1), "l") > 0 Then
                            If cCntrl.ForeColor = Color.Blue Then
                                cCntrl.ForeColor = Color.Black
                            End If
                        End If
                    End If
                Next
                fraPNIOdata.Text = "IO Data : Sent..."
                fraPNIOdata.ForeColor = Color.Blue
            Else
                ' On an error, nothing is sent and the red labels stay marked. The set button
                ' stays disabled until another code is added.
                fraPNIOdata.Text = "IO Data : Data error!"
                fraPNIOdata.ForeColor = Color.Red
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Runs after both success and error, so a read can always be started again.
        cmdPNIOget.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends only the two start bytes plus byte 47. Its 3-byte length is what separates it from the
    ''' 146-byte set frame.
    ''' </summary>
    Private Sub cmdPNIOget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPNIOget.Click
        Dim send_buffer(2) As Byte
        Try
            send_buffer(0) = 131            ' start byte
            send_buffer(1) = 59             ' start byte
            send_buffer(2) = 47
            send_socket(send_buffer, 1, False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the input code list for the register chosen in cboPNoutReg2, which is numbered from
    ''' 38 (index 0 means register 38). It does nothing unless the PNIO tab is showing.
    ''' </summary>
    Private Sub cboPNoutReg2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPNoutReg2.SelectedIndexChanged
        Try
            If tabMain.SelectedIndex <> TABPNIO_IDX Then Exit Sub
            ' The list is cleared and the add button disabled before rebuilding. BuildPNIOmnemLst2
            ' only appends, and it does not re-enable the button for fixed-only registers.
            cboPNmnem2.Items.Clear()
            cmdAddMnem2.Enabled = False
            For Each cCntrl As Control In tabIOins.Controls
                If TypeOf cCntrl Is Label Then
                    ' The trailing space in the search text makes "Register 38 " skip a label
                    ' reading "Register 381".
                    If InStr(cCntrl.Text, "Register " & (cboPNoutReg2.SelectedIndex + 38).ToString & " ") > 0 Then
                        BuildPNIOmnemLst2(cCntrl)
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the selected code to the input label tagged "l" plus (index + 38), so index 2
    ''' matches "l40". It then enables the shared set button so the change can be sent.
    ''' </summary>
    Private Sub cmdAddMnem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMnem2.Click
        Try
            For Each cCntrl As Control In tabIOins.Controls
                If TypeOf cCntrl Is Label Then
                    If cCntrl.Tag = "l" & (cboPNoutReg2.SelectedIndex + 38).ToString Then
                        cCntrl.Text = cboPNmnem2.Text
                        cCntrl.ForeColor = Color.Blue
                        cmdPNIOset.Enabled = True
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
