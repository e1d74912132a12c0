''' <summary>
''' Collects a trip-on-AS-status command and passes it to MakeLoad_Cmd as an optional label line "Lb
''' &lt;name&gt;" followed by "Ta = &lt;destination&gt;, &lt;flag&gt;". iValid keeps one bit per
''' field, bit 0 for the label box and bit 1 for the destination box. The TextChanged handlers of
''' those boxes set or clear their bit and colour the text, and btnSet emits only when both bits are
''' set. iAS_Flag is a bitmask built by the paired T/F buttons, each setting or clearing one bit and
''' echoing the number into txtASFlag. A successful Set, or Cancel, disposes the form.
''' </summary>
Public Class frmTripOnASStat

#Region "Variables"
    ''' <summary>
    ''' Bit 0 set means the label box is blank or holds a usable new name. Bit 1 set means the
    ''' destination is either a name not found yet or a label already in the current program.
    ''' </summary>
    Private iValid As Integer
    Private iChanged As Integer
    ''' <summary>
    ''' PgmUV holds the new label typed in txtLabel. TripUV holds the destination when wFindLabel
    ''' does not find it.
    ''' </summary>
    Private PgmUV As New USER_VAR
    Private TripUV As New USER_VAR
    ''' <summary>
    ''' Bits 1, 2, 4, 8 and 16 are driven by the caldone, asactive, lr, lglimit and ldlimit buttons
    ''' in that order. It is reset to 0 on each load.
    ''' </summary>
    Private iAS_Flag As Integer

#End Region

#Region "Form Events"

    Private Sub frmTripOnASStat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Centers the dialog over the main terminal form.
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        FillLabel(cboDestinationLbl)
        'Enable txtBoxes based on Windows
        If AssistantTypes.WinTyp = 1 _
            And bPgmming(iActiveDoc) = True Then
            ' A new label and its comment are allowed only in window type 1 while the active
            ' document is being programmed. Type 1 outside programming falls through to the last
            ' branch.
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = 2 Then
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' The label bit starts set for a blank label; the destination bit stays as its text check left it.
        iValid = (iValid And &H2) Or &H1
        iAS_Flag = 0
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' A name is refused if bTestLabel rejects it or wFindLabel finds it in any table, so
            ' the label must be new.
            If Not bTestLabel(txtLabel.Text.ToUpper) _
                Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And &HFE                    'Remove asterisk
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                'Name the User Variable
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label is allowed, and btnSet then skips the Lb line.
            iValid = iValid Or &H1                          'blank textbox column 
            iChanged = iChanged And &HFE
        End If
    End Sub


    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        Dim sLbl As String
        Dim Labeled As FNDLBL
        With cboDestinationLbl
            sLbl = .Text.ToUpper
            ' The destination must pass bTestLabel and differ from the text in txtLabel, or bit 1
            ' is cleared and the text turns red.
            If bTestLabel(sLbl) And sLbl <> txtLabel.Text Then
                Labeled = wFindLabel(sLbl, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc)
                If Labeled.Table = 0 Then                   'Not Found
                    TripUV.UV_Name = sLbl
                    TripUV.UV_Comment = ""
                    TripUV.UV_Value = "0"
                    iValid = iValid Or &H2
                    iChanged = &H2
                    .ForeColor = Color.Blue
                ElseIf Labeled.Table = 3 Then             'Current Program
                    iValid = iValid Or &H2
                    .ForeColor = Color.Black
                Else
                    ' And &H1 clears bit 1 while keeping the label's bit 0.
                    iValid = iValid And &H1                     'Remove Blue asterisk
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And &H1                     'Remove Blue asterisk
                .ForeColor = Color.Red
            End If
        End With
    End Sub


    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' 3 means both bit 0 (label) and bit 1 (destination) are set.
        If iValid = 3 Then
            Dim sLine As String
            If txtLabel.Text.Length > 0 Then
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            ' Example: destination LOOP with the caldone and lr bits set gives iAS_Flag 5 and the
            ' line "Ta = LOOP, 5".
            sLine = "Ta = " & cboDestinationLbl.Text & ", " & iAS_Flag.ToString
            MakeLoad_Cmd(sLine, txtComment.Text, True, False)
            ' Disposing closes the dialog only after both commands have been handed over.
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", vbExclamation, "Global IO Settings", False, "")
        End If
    End Sub

    Private Sub caldone_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles caldone_T.Click
        iAS_Flag = iAS_Flag Or &H1
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub caldone_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles caldone_F.Click
        ' Each F mask clears just its own bit in the low byte. &HFE drops bit 1 here, so a flag of
        ' 7 becomes 6.
        iAS_Flag = iAS_Flag And &HFE
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub asactive_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles asactive_T.Click
        iAS_Flag = iAS_Flag Or &H2
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub asactive_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles asactive_F.Click
        iAS_Flag = iAS_Flag And &HFD
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub lr_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lr_T.Click
        iAS_Flag = iAS_Flag Or &H4
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub lr_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lr_F.Click
        iAS_Flag = iAS_Flag And &HFB
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub lglimit_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lglimit_T.Click
        iAS_Flag = iAS_Flag Or &H8
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub lglimit_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lglimit_F.Click
        iAS_Flag = iAS_Flag And &HF7
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub ldlimit_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ldlimit_T.Click
        iAS_Flag = iAS_Flag Or &H10
        txtASFlag.Text = iAS_Flag.ToString
    End Sub
    Private Sub ldlimit_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ldlimit_F.Click
        iAS_Flag = iAS_Flag And &HEF
        txtASFlag.Text = iAS_Flag.ToString
    End Sub

    ''' <summary>
    ''' Cancel closes the form without sending any command.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

#End Region

End Class
