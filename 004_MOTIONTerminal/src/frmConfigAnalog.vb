''' <summary>
''' Dialog that sets the analog input (input 5): volts or current and its range ("IS = 5, 9, 1"),
''' with an optional new label line before it.
''' </summary>
Public Class frmConfigAnalog
    ''' <summary>Bit 0: the new line label is valid or blank. Set needs 1.</summary>
    Private iValid As Integer
    ''' <summary>
    ''' Holds the name and comment of the optional label line. The two TextChanged handlers fill it,
    ''' and btnSet_Click reads it.
    ''' </summary>
    Private PgmUV As New USER_VAR

    Private Sub frmConfigAnalog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        ' Window type 2 disables only the comment boxes and leaves txtLabel as it was.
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
        ' Only bit 0 is used, and an empty label counts as valid, so the form starts ready to Set.
        iValid = 1
        FillIOTypes(cboType, IOTYPES.ADC_V5, IOTYPES.ADC_C)
        ' Setting the type fires cboType_SelectedIndexChanged, which fills cboLevel. The level can
        ' therefore only be set after this line, or the next line would index an empty list.
        cboType.SelectedItem = CTLe(iActiveDoc).TYPs(GlobalI5.IO_Type)
        cboLevel.SelectedIndex = GlobalI5.IO_Active
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' A name is rejected if bTestLabel refuses it or wFindLabel finds it in any table
            ' above 0, that is, already in use.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
                ' Clearing every bit is the same as clearing bit 0 here, because no other bit is
                ' used.
                iValid = iValid And 0
                txtLabel.ForeColor = Color.Red
            Else
                PgmUV.UV_Name = txtLabel.Text
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
            End If
        Else
            iValid = iValid Or 1
        End If
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub


    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        ' The ranges of each type, as the global I/O settings offer them for input 5.
        Dim i As Integer = Math.Max(cboLevel.SelectedIndex, 0)
        With cboLevel.Items
            .Clear()
            If iIOType(cboType.Text) = IOTYPES.ADC_V5 Then
                .AddRange(New Object() {"5 Volts", "10 Volts"})
            Else
                .AddRange(New Object() {"0-20 mA", "4-20 mA"})
            End If
        End With
        ' This only works because both range lists have exactly two entries.
        cboLevel.SelectedIndex = i
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 1 Then
            ' The label line is sent first so that it comes before the IS line in the program.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " + PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            ' GlobalI5 is updated as well, so the next opening of this dialog starts from these
            ' values. For type 9 and range index 1, the command is "IS = 5, 9, 1".
            With GlobalI5
                .IO_Type = iIOType(cboType.Text)
                .IO_Active = cboLevel.SelectedIndex
                .IO_Comment = txtComment.Text
                MakeLoad_Cmd("IS = 5, " & .IO_Type.ToString & ", " & .IO_Active.ToString, .IO_Comment, True, False)
            End With
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Config. Analog", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
