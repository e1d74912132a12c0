Public Class frmPosTrip

    Dim iValid As Integer
    Dim iChanged As Integer

    Dim PgmUV As New USER_VAR
    Dim TripUV As New USER_VAR

    Private Sub frmPosTrip_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '*******************************************************************************************************
        'Center Window on the Active MDI Window
        '*******************************************************************************************************
        With frmVELLENOTerminal
            ' Integer division centers the dialog on the main window; a width of 800 and a dialog
            ' width of 206 give an offset of 297.
            Me.Left = .Left + (.Width - Me.Width) \ 2
            Me.Top = .Top + (.Height - Me.Height) \ 2

        End With

        '*******************************************************************************************************
        'Fill ComboBoxes
        '*******************************************************************************************************
        FillLabel(cboDestinationLbl)

        '*******************************************************************************************************
        'Program Parameter txsBox
        '*******************************************************************************************************
        If (AssistantTypes.WinTyp = 1) And (bPgmming(iActiveDoc)) Then

            'All fields active when Programming.
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True

        ElseIf AssistantTypes.WinTyp = 2 Then

            'When a Template or an Profile_Debug.
            txtComment.Enabled = False
            txtPgmComment.Enabled = False

        Else

            'WHEN Direct...
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If


        ' Only V1 starts set because an empty label is allowed; setting the position to "0"
        ' next raises TextChanged, which sets V2 only when the destination is also valid.
        iValid = V1
        txtPosition.Text = "0"

    End Sub

#Region "Program Trip Subroutine DLG"

    '*******************************************************************************************************
    '   txtLabel Controls
    '*******************************************************************************************************
    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        ' Selecting all text on focus lets new typing replace the old value.
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Assigning the uppercased text raises TextChanged again, so the label is revalidated in
        ' its stored form.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub
    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        Dim sTemp As String
        With txtLabel
            If .Text.Length > 0 Then
                'Validate Label.
                sTemp = .Text.ToUpper
                ' The label is rejected if bTestLabel fails or wFindLabel finds it in any table,
                ' so a label cannot be defined twice in the program.
                If Not (bTestLabel(.Text.ToUpper)) Or wFindLabel(sTemp, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                    'Mark the Textbox Red if the label already exists in the Program or is otherwise Invalid.
                    iValid = iValid And Not (V1)
                    .ForeColor = System.Drawing.Color.Red
                    iChanged = iChanged And Not (V1)
                Else
                    'Connect this Textbox to PgmUV.UV_Name, set PgmUV.UV_Value to Zero
                    '& enable the OK Button.
                    PgmUV.UV_Name = .Text
                    PgmUV.UV_Comment = txtPgmComment.Text
                    PgmUV.UV_Value = "0"

                    iValid = iValid Or V1
                    .ForeColor = System.Drawing.Color.Blue
                    iChanged = iChanged Or V1
                End If
            Else
                'No Label entered, which is allowed.
                iValid = iValid Or V1
                iChanged = iChanged And Not V1
            End If
        End With
    End Sub
    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length()
        End With
    End Sub
    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length()
        End With
    End Sub
    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub
    '*******************************************************************************************************
    '    Jump Destination Box
    '*******************************************************************************************************
    Private Sub cboDestinationLbl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub
    Private Sub cboDestinationLbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        Dim FLBL As FNDLBL
        Dim s As String
        With cboDestinationLbl
            s = .Text.ToUpper
            ' The destination must pass bTestLabel and differ from this command's own label text;
            ' the comparison is against txtLabel as typed, which is uppercased only when it loses
            ' focus.
            If bTestLabel(s) And (s <> txtLabel.Text) Then

                FLBL = wFindLabel(s, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc)

                ' Table 0 means the label is not defined yet, so a jump to a subroutine still to
                ' be written is accepted.
                If FLBL.Table = 0 Then
                    'Build an UV for the label that does not exist yet.
                    'NOTE: Errors will be found when testing the UV.
                    TripUV.UV_Name = s
                    TripUV.UV_Comment = ""
                    TripUV.UV_Value = "0"
                    'OK to make a jump to this yet nonexistent label.
                    If IsNumeric(txtPosition.Text) Then iValid = iValid Or V2

                    iChanged = V2                           'THIS VARIABLE MUST NOT BE BLANKED...Value indicates
                    'A new UV was created, Value by Button Change.

                    .ForeColor = System.Drawing.Color.Blue
                ElseIf FLBL.Table = 3 Then
                    'Connect this user variable to the command and enable the OK Button too.
                    'Possible use to create Perform (GoSub) Statements which call Sub
                    'Routines not yet written.
                    If IsNumeric(txtPosition.Text) Then iValid = iValid Or V2
                    .ForeColor = System.Drawing.Color.Black
                Else
                    'Invalid Jump Destination, one coming into my programming area.
                    iValid = iValid And V1
                    .ForeColor = System.Drawing.Color.Red
                End If
            Else
                'No valid string yet. No possible Jump destination so
                'disable the OK Button.
                iValid = iValid And V1
                .ForeColor = System.Drawing.Color.Red
            End If

        End With

    End Sub
    '*******************************************************************************************************
    'SET and CANCEL Buttons
    '*******************************************************************************************************
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sTemp As String
        ' Set proceeds only when both bits are set: V1 for the program label, V2 for the trip
        ' values.
        If iValid = (V1 Or V2) Then
            If txtLabel.Text.Length > 0 Then
                'Add the Label to the Program Command
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)

            End If
            ' Position 1500 and destination SUBA produce "Tp = 1500, SUBA".
            sTemp = "Tp = " & txtPosition.Text & ", " & cboDestinationLbl.Text
            MakeLoad_Cmd(sTemp, txtComment.Text, True, False)
            ' Disposing closes the dialog only after the commands have been handed to
            ' MakeLoad_Cmd.
            Me.Dispose()
            Exit Sub
        Else
            'The Conditions are not ready for the OK button to be enabled.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
            Exit Sub
        End If

    End Sub
    Private Sub txtPosition_TextChanged(sender As Object, e As System.EventArgs) Handles txtPosition.TextChanged
        With txtPosition
            ' Empty or non-numeric text clears V2 and blocks Set.
            If IsNumeric(.Text) Then
                cboDestinationLbl_TextChanged(cboDestinationLbl, e)
                .ForeColor = System.Drawing.Color.Black
            Else
                iValid = iValid And Not (V2)
                .ForeColor = System.Drawing.Color.Red
            End If
        End With
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub rbtnPosition_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtnPosition.CheckedChanged
        ' Relative mode shows the count and relabels the field as a distance.
        If rbtnPosition.Checked = True Then
            lblCount.Visible = False
            nudCount.Visible = False
            lblPosDist.Text = "Position"
        Else
            lblCount.Visible = True
            nudCount.Visible = True
            lblPosDist.Text = "Distance"
        End If
    End Sub

#End Region

End Class
