''' <summary>
''' A dialog that steps the user through remapping a drive's encoder, with iStage advanced by each
''' btnReMap click. Load sets stage 3. The first click checks the CAN status label and reads the
''' device type and part number to judge compatibility, and it moves to stage 5 only on success. The
''' second click saves two objects and writes temporary values, starts the mapping, waits about
''' seven seconds, then reads back and checks iP and iM before restoring the saved values. Closing
''' or cancelling turns Form1's monitor checkbox back on and disposes the form.
''' </summary>
Public Class Form2_Remap

    ''' <summary>
    ''' The close is cancelled and the form is disposed here instead, so Form1's monitor checkbox is
    ''' always re-checked, just as in btnCancel_Click.
    ''' </summary>
    Private Sub Form2_Remap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = True 'to keep the form object alive
        Form1.CheckMonitorSdo.Checked = True
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resetting to stage 3 makes the first OK click run the compatibility check.
    ''' </summary>
    Private Sub Form2_Remap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set inital settings
        iStage = 3
        btnReMap.Text = "OK"
        PictBoxInfo.Visible = True
        PictBoxWarning.Visible = False
        PictBoxError.Visible = False
        lblMessage.Text = "This utility will remap LMD products with encoder" & vbNewLine & "(LMDCA)" & vbNewLine & vbNewLine & _
                          "REMAPPING WITH A LOAD ON THE SHAFT MAY RESULT IN UNPREDICTABLE OPERATION!" & vbNewLine & vbNewLine & _
                          "CONTINUE?"
    End Sub

    ''' <summary>
    ''' Click handler stage: 3 means awaiting the check, 5 means ready to remap and 6 means the
    ''' remap ran. Any value without a Case in btnReMap_Click makes clicks do nothing.
    ''' </summary>
    Dim iStage As Integer

    Private Sub btnReMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReMap.Click

        Dim bErrors As Boolean = False

        Select Case iStage
            Case 3
                iStage = 4
                btnReMap.Text = "OK"
                btnReMap.Enabled = False
                PictBoxInfo.Visible = False

                'check for communications
                Dim str As String = ""
                Dim val2 As Object
                Dim str_type As String = ""
                ' InStr returns a position above zero only if "ok" appears in the status text. The
                ' comparison is case-sensitive under the default Option Compare Binary.
                If InStr(frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text, "ok") > 0 Then
                    'check DEVICE type for our good device
                    val2 = Read_Index(&H5001, 1, False)   'Device Type

                    str_type = Read_Index_Vstring(&H5003, 1, True)
                    bErrors = True
                    ' A part string such as "LMDC..." passes because it has the LMD prefix and a
                    ' "C" fourth character. A device type with the &H4 bit set passes whatever the
                    ' string is. A fourth character of "C" also passes without the LMD prefix when
                    ' the top byte of val2 is zero.
                    If ((Mid(str_type, 1, 3) = "LMD" Or (val2 And &HFF000000) = 0) And Mid(str_type, 4, 1) = "C") Or (val2 And &H4) = 4 Then
                        bErrors = False
                    Else
                    End If

                    ' 4) display part number
                    str = "Part Number = " & str_type

                    txtBoxResults.Text = str
                    If bErrors = True Then
                        lblMessage.Text = "Your CyriRio product is incompatible" & vbNewLine & "with the Encoder Remap Utility."
                        btnReMap.Enabled = False
                        PictBoxInfo.Visible = False
                        PictBoxWarning.Visible = False
                        PictBoxError.Visible = True
                        ' This extra note is added only when the &H4 bit of the device type is
                        ' clear.
                        If (val2 And &H4) <> &H4 Then
                            txtBoxResults.Text += vbNewLine & "Not an Encoder Unit"
                        End If
                    Else

                    End If
                Else
                    bErrors = True
                    lblMessage.Text = "Drive NOT Connected!" & vbNewLine & "Press ""Cancel"" and verify drive connected." & vbNewLine & vbNewLine & "Then run Encoder Remap Utility again."
                    btnReMap.Enabled = False
                    PictBoxInfo.Visible = False
                    PictBoxWarning.Visible = False
                    PictBoxError.Visible = True
                End If

                ' An incompatible or unconnected drive never reaches stage 5, and the OK button
                ' stays disabled, so only Cancel or close leave the dialog.
                If bErrors = False Then
                    iStage = 5
                    btnReMap.Enabled = True
                    PictBoxInfo.Visible = False
                    PictBoxWarning.Visible = True
                    PictBoxError.Visible = False
                    lblMessage.Text = "MOTION WILL NOW OCCUR!" & vbNewLine & "One rev CW and one rev CCW." & vbNewLine & vbNewLine & "Ready to Remap?"
                End If

            Case 5
                iStage = 6
                btnReMap.Enabled = False
                PictBoxInfo.Visible = False
                PictBoxWarning.Visible = True
                PictBoxError.Visible = False

                ' 5) Get current map value
                Dim enc_origP, enc_origM As Object
                Dim enc_iP, enc_iM As Integer

                Dim enc_value = Read_Index(&H5161, 0, False)
                txtBoxResults.Text += vbNewLine & "Present Map Value = " & Format(enc_value)

                ' 5a) grab present settings
                enc_origP = Read_Index(&H6083, 0, False)
                enc_origM = Read_Index(&H6084, 0, False)

                ' 6) 'Load settings into Device by writing to a few objects in the drive first:
                'config for enc map
                Write_Index(&H6083, 0, 100000, 4)
                Write_Index(&H6084, 0, 100000, 4)

                ' 6b) set MAP ENCODER
                Write_Index(&H5010, 0, 6, 1)


                ' 7) perform motion

                lblMessage.Text = "MOTION WILL NOW OCCUR!" & vbNewLine & "One rev CW and one rev CCW." & vbNewLine & vbNewLine & "Remaping."
                Me.UseWaitCursor = True

                'delay a bit
                For loopCount As Integer = 1 To 7
                    Call msDelay(1000)
                Next
                Me.UseWaitCursor = False

                ' 8) 'Check MAP ENCODER value
                enc_value = Read_Index(&H5161, 0, False)
                txtBoxResults.Text += vbNewLine & "New Map Value = " & Format(enc_value)

                ' 9) 'read encoder's iP and iM
                enc_iP = CInt(Read_Index(&H5162, 1, False))
                enc_iM = CInt(Read_Index(&H5162, 2, False))
                txtBoxResults.Text += vbNewLine & "iP=" & Format(enc_iP) & ", iM=" & Format(enc_iM)

                ' The accepted values are 7, 11, 13, 14 and 15. For example, iP=12 fails even if
                ' iM=7, and either value failing marks the remap failed.
                Select Case enc_iP
                    Case 7, 11, 13 To 15
                    Case Else
                        bErrors = True
                End Select

                Select Case enc_iM
                    Case 7, 11, 13 To 15
                    Case Else
                        bErrors = True
                End Select

                ' This stays "Cancel" on failure and becomes "Done" only on success.
                btnCancel.Text = "Cancel"

                If bErrors = False Then
                    lblMessage.Text = "Successfully remapped!"
                    btnReMap.Enabled = False
                    btnReMap.Visible = False
                    btnCancel.Text = "Done"
                    PictBoxInfo.Visible = True
                    PictBoxWarning.Visible = False
                    PictBoxError.Visible = False
                Else
                    lblMessage.Text = "Failed to remap!" & vbNewLine & "Consult factory" & vbNewLine
                    btnReMap.Enabled = False
                    PictBoxInfo.Visible = False
                    PictBoxWarning.Visible = False
                    PictBoxError.Visible = True
                End If


                ' The saved acceleration and deceleration are restored on both the success and
                ' failure paths.
                Write_Index(&H6083, 0, enc_origP, 4)
                Write_Index(&H6084, 0, enc_origM, 4)

                ' The value 7 is written as a 2-byte value to the CiA 402 controlword.
                Write_Index(&H6040, 0, 7, 2)

        End Select

    End Sub

    ''' <summary>
    ''' Like closing, this re-checks Form1's monitor box before disposing.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Form1.CheckMonitorSdo.Checked = True
        Me.Dispose()
    End Sub

End Class
