''' <summary>
''' Collects an optional new program label and a destination label, then writes them as "Lb" and "Tm
''' =" commands. The form centres itself and enables its inputs by window type and programming
''' state. TextChanged handlers check each entry with bTestLabel and wFindLabel, colour it, and set
''' or clear bits in iValid. btnSet emits the commands only when both bits are set, then disposes
''' the form. btnCancel returns focus to the active editor.
''' </summary>
Public Class frmTripMainPwrLoss
    ''' <summary>
    ''' iValid gates btnSet. iChanged uses the same bit layout, with bit 0 meaning a new program
    ''' label and bit 1 a new destination label.
    ''' </summary>
    Private iValid, iChanged As Integer
    Private PgmUV As New USER_VAR        'Store program label data here
    ''' <summary>
    ''' Filled only when the destination name is not found by wFindLabel (Table 0).
    ''' </summary>
    Private TripUV As New USER_VAR

    Private Sub frmTripMainPwrLoss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Parent As Form = frmVELLENOTerminal
        ' Centres on the main terminal form: for a parent 800 wide at Left 100 and a form 400
        ' wide, Left becomes 100 + 200 = 300.
        Me.Left = Parent.Left + ((Parent.Width - Me.Width) / 2)
        Me.Top = Parent.Top + ((Parent.Height - Me.Height) / 2)
        Parent = Nothing
        FillLabel(cboDestinationLbl)

        'Check to see if the Document is bPgmming
        If AssistantTypes.WinTyp = Page_Caller.Program_Type And bPgmming(iActiveDoc) = True Then
            ' Label and program comment are editable only when the caller is a program window
            ' whose active document is in programming mode.
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = Page_Caller.Immediate_Type Then
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' Bit 0 is the program label and bit 1 is the destination; Set requires both (3). Because
        ' this runs after FillLabel, it keeps the destination flag set while the list fills.
        iValid = iValid Or 1
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' A new program label must pass bTestLabel and must not already exist; any table hit
            ' (Table > 0) rejects it.
            If (bTestLabel(txtLabel.Text.ToUpper()) = False) Or (wFindLabel(txtLabel.Text.ToUpper, _
                                                                    True, DummyUV, _
                                                                    ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0) Then
                ' Masking with &HFE clears only bit 0, so the destination's validity bit survives.
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' Stores the text as typed; the LostFocus upper-casing raises TextChanged again,
                ' so the stored name ends up in upper case.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label is allowed and counts as valid; btnSet then skips the "Lb" command.
            iValid = iValid Or 1
            iChanged = iChanged And &HFE
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        With cboDestinationLbl
            Dim sTmp As String = .Text.ToUpper()

            ' The destination must be a well-formed label and differ from the program label being
            ' defined on this form.
            If (bTestLabel(sTmp) = True) And (sTmp <> txtLabel.Text) Then
                Dim FNDLBL As FNDLBL = wFindLabel(sTmp, True, _
                                               DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc)
                ' Table 0 means no existing label, so the name is accepted as a new one and shown
                ' blue; Table 3 is an existing label accepted in black; any other table is
                ' rejected.
                If FNDLBL.Table = 0 Then
                    TripUV.UV_Name = sTmp
                    TripUV.UV_Comment = ""
                    TripUV.UV_Value = "0"

                    iValid = iValid Or 2
                    iChanged = 2
                    .ForeColor = Color.Blue
                ElseIf FNDLBL.Table = 3 Then
                    iValid = iValid Or 2
                    .ForeColor = Color.Black
                Else
                    ' Masking with &H1 clears bit 1 and keeps the program label bit.
                    iValid = iValid And &H1
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And &H1
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Both bits must be set: 1 (label) + 2 (destination) = 3.
        If iValid = 3 Then
            ' The label command is sent before the "Tm =" command that follows it.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            MakeLoad_Cmd("Tm = " + cboDestinationLbl.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Returns the caret and focus to the active document's editor before closing.
        With CTLe(iActiveDoc).rtbEditor
            .ScrollToCaret()
            .Focus()
        End With
        Me.Dispose()
    End Sub
End Class
