''' <summary>
''' Collects a target position, an optional program label and comments, and turns them into terminal
''' load commands when Set is pressed. Label edits are checked as they are typed and stored in a
''' user-variable record. Bit 1 of a validity mask records whether the label passes, and bit 1 of a
''' change mask records whether it should be sent. Set sends only when the validity mask is back at
''' 63, emitting the label line before the position line, then closes. Cancel closes without
''' sending.
''' </summary>
Public Class frmSetPosition

    Dim iChanged As Integer = 0
    ''' <summary>
    ''' Only bit 1 is ever cleared, by the label check, so 63 means the label is empty or accepted.
    ''' </summary>
    Dim iValid As Integer = 63                                                '63=all settings must be valid before dialog can be closed
    Dim PgmUV As New USER_VAR


    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim lPos As Long

        ' A rejected label leaves iValid at 62, so the click does nothing and the dialog stays
        ' open.
        If iValid = 63 Then
            ' A position that cannot be converted keeps the dialog open and sends nothing.
            If txtPosition.Text.Length > 0 Then
                Try
                    ' CLng rounds fractional text rather than rejecting it; non-numeric text and
                    ' values beyond Long range fall into the catches below.
                    lPos = CLng(txtPosition.Text)
                Catch ex As InvalidCastException
                    txtPosition.ForeColor = Color.Red
                    Exit Sub
                Catch ex As OverflowException
                    txtPosition.ForeColor = Color.Red
                    Exit Sub
                End Try
            End If

            ' Sent only when the latest label check accepted a non-empty label.
            If iChanged And 1 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)

            ' Empty position text sends no position command, though the label line above may
            ' already have been sent.
            If txtPosition.Text.Length > 0 Then
                MakeLoad_Cmd("P = " & lPos.ToString, txtComment.Text, True, False)
            End If

            Dispose()
        End If
    End Sub

    Private Sub frmSetPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With frmVELLENOTerminal
            ' Centres the dialog over the main terminal form, e.g. a main form with Left 100 and
            ' Width 800 and a 300-wide dialog gives Left 100 + 250 = 350.
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2

        End With

        If AssistantTypes.WinTyp = 1 And bPgmming(iActiveDoc) Then          'Program Edit
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        ElseIf AssistantTypes.WinTyp = 2 Then                               'Tasks
            txtComment.Enabled = False
            txtPgmComment.Enabled = False
        Else                                                                'Function
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False

        End If

        txtPosition.Text = "0"

    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0                                                     'program label
            .SelectionLength = .Text.Length
        End With
    
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Changing the text fires TextChanged again, so the upper-case name is revalidated and
        ' stored in PgmUV.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' The name is rejected when bTestLabel fails or wFindLabel returns a Table above zero.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                iValid = iValid And 254
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And 254
            Else
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = "0"
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            'No label defined
            iValid = iValid Or 1
            ' An empty label is acceptable but leaves nothing to send.
            iChanged = iChanged And 254
        End If

    End Sub


    Private Sub txtPgmComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the comment current for a label that was accepted before the comment was edited.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
