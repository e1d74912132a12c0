' Lets the user edit a 16-bit value both as a number in txtAttenOut and as a checked list of named
' bits, then issues an "Ao = " command, optionally preceded by a label command. Load copies
' GlobalAttenOut into the text box and builds the list from it, choosing bit names by the active
' document's device. Checking a bit rewrites the number, and pressing Enter in the text box
' re-syncs the checks. bFill suppresses the ItemCheck handler while the list is filled by code.
' iValid collects validity bits (1, 2 and 4) that btnSet requires all set before sending anything.
Imports System.Math

Public Class frmAttenOut
    ''' <summary>
    ''' Bit 2 tracks the label's validity and bit 4 the number's; a value of 7 means all fields are
    ''' acceptable.
    ''' </summary>
    Private iValid As Integer
    ''' <summary>
    ''' Value as loaded, used to colour the text box blue once the number differs from it.
    ''' </summary>
    Private iAttenOut As Integer = 0
    Private PgmUV As New USER_VAR
    ''' <summary>
    ''' True while code fills or re-syncs the list, so cklbAttenOut_ItemCheck does not rewrite
    ''' txtAttenOut in response.
    ''' </summary>
    Private bFill As Boolean = False
    Private Sub frmAttenOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bAO_Avail As Boolean = True
        Dim bSA_Avail As Boolean = False
        Dim bLMD As Boolean = True
        ' Starts fully valid, because an empty label and the integer loaded from GlobalAttenOut
        ' both pass their checks.
        iValid = 7
        '
        ' Position this Form to Parent Form
        '
        With frmVELLENOTerminal
            ' Centres this form over the terminal form.
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        '
        If AssistantTypes.DrvTyp = 3 Or AssistantTypes.DrvTyp = 7 Then
            Label2.Visible = False
            txtLabel.Visible = False
            Label5.Visible = False
            txtPgmComment.Visible = False
            Label6.Visible = False
            txtComment.Visible = False
        End If
        iAttenOut = GlobalAttenOut
        txtAttenOut.Text = iAttenOut.ToString
        '
        With Doc_Win(iActiveDoc)
            bLMD = True
            ' When bAO_Avail is true, bits 1-4 and 10 are greyed out as "not available". When
            ' bSA_Avail is true, bit 15 is. Bit 7 is available only when bLMD is false, which
            ' happens just for DEV.LLM.
            Select Case .Device
                Case DEV.LMD
                    Select Case .LMD_Device
                        Case LMD_DEV.LSM2, LMD_DEV.LSM4, LMD_DEV.LSM3D
                            bAO_Avail = True
                            bSA_Avail = True
                        Case Else
                            bAO_Avail = False
                            bSA_Avail = False
                    End Select
                Case DEV.ILM
                    Select Case .LMD_Device
                        Case LMD_DEV.TILT, LMD_DEV.CWTL, LMD_DEV.PDTR
                            bAO_Avail = True
                            bSA_Avail = True
                        Case Else
                            bAO_Avail = False
                            bSA_Avail = False
                    End Select
                Case DEV.LLM
                    bAO_Avail = True
                    bSA_Avail = False
                    bLMD = False
                Case DEV.PLM
                    bAO_Avail = False
                    bSA_Avail = True
                Case DEV.XYTBL
                    bAO_Avail = True
                    bSA_Avail = False
                Case Else
                    bAO_Avail = True
                    bSA_Avail = False
            End Select
            '
            bFill = True
            With cklbAttenOut.Items
                .Clear()
                For i As Integer = 0 To 15
                    Select Case i
                        Case 0
                            .Add("Error Flag", bGetState(i, False))
                        Case 1 To 4, 10
                            If bAO_Avail Then
                                ' Passing True makes bGetState return False, so unavailable bits
                                ' always start unchecked whatever the loaded value holds.
                                .Add("not available", bGetState(i, True))
                            Else
                                Select Case i
                                    Case 1
                                        .Add("Locked Rotor", bGetState(i, False))
                                    Case 2
                                        .Add("Lead Limit Reached", bGetState(i, False))
                                    Case 3
                                        .Add("Lag Limit Reached", bGetState(i, False))
                                    Case 4
                                        .Add("No Stall Active", bGetState(i, False))
                                    Case 10
                                        .Add("MU Active", bGetState(i, False))
                                End Select
                            End If
                        Case 5
                            .Add("Calibration Error", bGetState(i, False))
                        Case 6
                            .Add("Over Temp. Warining", bGetState(i, False))
                        Case 7
                            If bLMD Then
                                .Add("not available", bGetState(i, True))
                            Else
                                .Add("Motor Phase Over Current", bGetState(i, False))
                            End If
                        Case 8
                            .Add("At Zero", bGetState(i, False))
                        Case 9
                            .Add("Current Reduction Active", bGetState(i, False))
                        Case 11
                            .Add("Drive Enable False", bGetState(i, False))
                        Case 12
                            .Add("Warning Temp.", bGetState(i, False))
                        Case 13
                            .Add("Voltage Warning", bGetState(i, False))
                        Case 14
                            .Add("Moving Flag", bGetState(i, False))
                        Case 15
                            If bSA_Avail Then
                                .Add("not available", bGetState(i, True))
                            Else
                                .Add("Stall Flag", bGetState(i, False))
                            End If
                    End Select
                Next
            End With
            bFill = False
            '
        End With
        '
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then    'pgm mode
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            If AssistantTypes.WinTyp = 2 Then                      'summary
                txtComment.Enabled = False
                txtPgmComment.Enabled = False
            Else                                    ' immediate mode
                txtLabel.Enabled = False
                txtPgmComment.Enabled = False
            End If
        End If

    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' force to UPPER CASE only
        txtLabel.Text = txtLabel.Text.ToUpper()
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' A label is rejected if it fails bTestLabel or if wFindLabel finds it already defined
            ' (Table > 0). Rejection clears bit 2 via And 253, e.g. 7 And 253 = 5.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And 253
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                txtLabel.ForeColor = Color.Blue
                ' Only an accepted label is copied into PgmUV, which btnSet uses for the "Lb"
                ' command.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
            End If
        Else
            ' An empty label counts as valid; btnSet then skips the label command.
            iValid = iValid Or 2
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub
    ''' <summary>
    ''' Tests bit iPtr of the current number, e.g. text "5", iPtr 2: 5 And 4 = 4, so True. bSetFalse
    ''' forces False. Callers must ensure the text is an integer, or CInt throws.
    ''' </summary>
    Private Function bGetState(ByVal iPtr As Integer, ByVal bSetFalse As Boolean) As Boolean
        If ((CInt(txtAttenOut.Text) And CInt(2 ^ iPtr)) = 0) Or bSetFalse Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Function bIsIntText(ByVal sText As String) As Boolean
        ' Range-checking before conversion keeps the later CInt calls from overflowing. Fractional
        ' text such as "3.7" passes, and CInt then rounds it.
        Return IsNumeric(sText) AndAlso CDbl(sText) >= Integer.MinValue AndAlso CDbl(sText) <= Integer.MaxValue
    End Function
    Private Sub FillAttenChks()
        With cklbAttenOut
            ' The loop bound exceeds the 16 entries, but the Count test skips indices with no
            ' item.
            For Idx As Integer = 0 To 32
                If Idx < .Items.Count Then
                    If .Items(Idx) Is "not available" Then
                        .SetItemChecked(Idx, False)
                    Else
                        Dim Value As Integer = (CType(txtAttenOut.Text, Integer) And CInt(2 ^ Idx))
                        If Value = 0 Then
                            .SetItemChecked(Idx, False)
                        Else
                            .SetItemChecked(Idx, True)
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub txtAttenOut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAttenOut.KeyPress
        ' CChar(vbCrLf) takes the first character, a carriage return, so this fires on Enter and
        ' only when the text is a valid integer.
        If e.KeyChar = CChar(vbCrLf) AndAlso bIsIntText(txtAttenOut.Text) Then
            bFill = True
            FillAttenChks()
            bFill = False
        End If
    End Sub
    Private Sub txtAttenOut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttenOut.TextChanged
        If bIsIntText(txtAttenOut.Text) Then
            ' Blue marks a number changed from the loaded value and black marks an unchanged one.
            ' Invalid text turns red and clears bit 4 (7 And 251 = 3).
            If CInt(txtAttenOut.Text) <> iAttenOut Then
                txtAttenOut.ForeColor = Color.Blue
            Else
                txtAttenOut.ForeColor = Color.Black
            End If
            iValid = iValid Or 4
        Else
            txtAttenOut.ForeColor = Color.Red
            iValid = iValid And 251
        End If
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the state being applied and
    ''' can still be overridden here.
    ''' </summary>
    Private Sub cklbAttenOut_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles cklbAttenOut.ItemCheck
        If Not bFill Then
            If cklbAttenOut.Items(e.Index).ToString = "not available" Then
                ' Forcing Unchecked keeps greyed-out bits from ever being set through the list.
                e.NewValue = CheckState.Unchecked
                Exit Sub
            End If
            If Not bIsIntText(txtAttenOut.Text) Then
                ' With no valid number to update, the click is cancelled by keeping the current
                ' state.
                e.NewValue = e.CurrentValue
                Exit Sub
            End If
            If e.NewValue = CheckState.Unchecked Then
                ' Clears just this bit, e.g. text "7", index 1: 7 And Not 2 = 5. Setting the text
                ' re-runs txtAttenOut_TextChanged for colouring and validity.
                txtAttenOut.Text = (CInt(txtAttenOut.Text) And Not CInt(2 ^ e.Index)).ToString
            Else
                ' Sets just this bit, e.g. text "5", index 1: 5 Or 2 = 7.
                txtAttenOut.Text = (CInt(txtAttenOut.Text) Or CInt(2 ^ e.Index)).ToString
            End If
        End If
    End Sub
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' The label command goes out first, then GlobalAttenOut is stored so the next opening of
        ' this form starts from the new value, then the "Ao = " command is issued.
        If iValid = 7 Then
            If txtLabel.Text.Length > 0 Then
                MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            GlobalAttenOut = CInt(txtAttenOut.Text)
            MakeLoad_Cmd("Ao = " + txtAttenOut.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", vbExclamation, "Global IO Settings", False, "")
        End If
    End Sub
End Class
