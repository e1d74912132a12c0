''' <summary>
''' Builds a timed-trip command from a time, a destination label and an optional new label to
''' declare first, and Set passes them to MakeLoad_Cmd. Validity is kept in the bit mask iValid. Bit
''' 1 means the new-label box is empty or holds an unused, well-formed label. Bit 2 means the
''' destination is acceptable and the time is numeric. The inputs' TextChanged handlers set or clear
''' their bit and colour the text, and txtTime and cboDestinationLbl check each other through
''' bDestValid and IsNumeric, so either can be filled first.
''' </summary>
Public Class frmTimeTrip
    Dim iValid As Integer
    Dim iChanged As Integer
    Dim bDestValid As Boolean
    Dim PgmUV As New USER_VAR
    Dim TripUV As New USER_VAR

    Private Sub frmTimeTrip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the dialog over the main terminal form; the Double from "/ 2" is rounded when
        ' assigned to Left and Top.
        With frmVELLENOTerminal    'Center dialogbox in IMT screen
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        FillLabel(cboDestinationLbl)
        ' The label and its comment are editable only in window type 1 while the active document
        ' is being programmed; type 2 disables the trip comment and leaves txtLabel's enabled
        ' state unchanged.
        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = 2 Then
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' Start with bit 1 set, since an empty label is allowed. Setting the time to "0" raises
        ' TextChanged, which sets bit 2 once the destination label is valid.
        iValid = 1
        txtTime.Text = "0"
    End Sub

    '******************************************************************************************************************
    '                                                   LABEL TEXTBOX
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
            ' A new label is rejected when bTestLabel fails or wFindLabel already finds it in any
            ' table, so only an unused, well-formed name can be declared.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = (iValid And 254)
                txtLabel.ForeColor = Color.Red
                iChanged = (iChanged And 254)
            Else
                ' Holds the pending declaration, which btnSet sends as an "Lb" command.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = (iValid Or 1)
                txtLabel.ForeColor = Color.Blue
                iChanged = (iChanged Or 1)
            End If
        Else
            ' An empty label is allowed, so bit 1 stays set and no "Lb" command is sent.
            iValid = (iValid Or 1)
            iChanged = (iChanged And 254)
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
        Dim LblStr As String
        Dim fLbl As FNDLBL

        With cboDestinationLbl    'Selection Parameters
            LblStr = .Text.ToUpper
            ' The destination must be well-formed and differ from the label being declared; the
            ' upper-cased destination is compared with txtLabel.Text as typed.
            If bTestLabel(LblStr) And LblStr <> txtLabel.Text Then
                fLbl = wFindLabel(LblStr, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc)
                ' Table 0 means the name is unknown, so it is accepted as a new user variable and
                ' shown in blue; iChanged is overwritten with 2, which drops bit 1.
                If fLbl.Table = 0 Then
                    TripUV.UV_Name = LblStr
                    TripUV.UV_Comment = ""
                    TripUV.UV_Value = "0"
                    bDestValid = True
                    If IsNumeric(txtTime.Text) Then iValid = (iValid Or 2)
                    iChanged = 2
                    .ForeColor = Color.Blue
                ElseIf fLbl.Table = 3 Then    'Is this a Label or User Variable?
                    ' Table 3 holds existing labels and user variables, which are valid targets.
                    bDestValid = True
                    If IsNumeric(txtTime.Text) Then iValid = (iValid Or 2)
                    .ForeColor = Color.Black
                Else    'A Location or Register is not allowed here.
                    bDestValid = False
                    ' Masking with 1 clears bit 2 but keeps bit 1 for the label.
                    iValid = (iValid And 1)
                    .ForeColor = Color.Red
                End If
            Else    'No valid label
                bDestValid = False
                iValid = (iValid And 1)
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim TripStr As String
        ' For example, an empty label (bit 1) plus an existing destination "DEST" and a time of
        ' "5" (bit 2) give 3, which sends only "Tt = 5, DEST".
        If iValid = 3 Then    'Are all values valid
            If txtLabel.Text.Length > 0 Then
                MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            TripStr = "Tt = " & txtTime.Text & ", " & cboDestinationLbl.Text
            MakeLoad_Cmd(TripStr, txtComment.Text, True, False)
            Me.Dispose()
        Else    'One or more Values are Invalid, put up a Message.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    Private Sub txtTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        With txtTime
            If IsNumeric(.Text) Then
                ' A numeric time sets bit 2 only once a destination has been accepted; otherwise
                ' the bit waits for cboDestinationLbl_TextChanged.
                If bDestValid Then iValid = (iValid Or 2)
                .ForeColor = Color.Black
            Else
                ' Masking with 253 clears only bit 2.
                iValid = (iValid And 253)
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
