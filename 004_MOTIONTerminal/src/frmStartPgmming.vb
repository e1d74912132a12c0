''' <summary>
''' Dialog that collects a program address, an optional label and a comment, then sends them as
''' commands. The text-change handlers keep iValid as a bitmask: bit 1 is the label and bit 2 is the
''' address. Each handler turns its box red when the input is invalid. Set needs both bits plus its
''' own checks. It then sends a pg command and, when the label is not empty, an lb command carrying
''' the comment through MakeLoad_Cmd, and closes the form.
''' </summary>
Public Class frmStartPgmming

	Private iValid As Integer

	Private Sub frmStartPgmming_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

		With frmVELLENOTerminal

			Me.Left = .Left + (.Width - Me.Width) / 2
			Me.Top = .Top + (.Height - Me.Height) / 2
		End With

		txtLabel.Text = ""
		txtPgmComment.Text = ""
        txtAddress.Text = ""

		If AssistantTypes.WinTyp = 2 Then txtPgmComment.Enabled = False

		' Both bits start set, so an untouched form passes the bitmask test. Set's own length
		' check still rejects the empty address.
		iValid = 3	'2 Text boxes to validate

	End Sub

	Private Sub txtLabel_GotFocus(sender As Object, e As System.EventArgs) Handles txtLabel.GotFocus

		With txtLabel

			.SelectionStart = 0
			.SelectionLength = .Text.Length

		End With

	End Sub

	Private Sub txtLabel_LostFocus(sender As Object, e As System.EventArgs) Handles txtLabel.LostFocus

		txtLabel.Text = txtLabel.Text.ToUpper

	End Sub

	Private Sub txtLabel_TextChanged(sender As Object, e As System.EventArgs) Handles txtLabel.TextChanged	'Validate

		' The label is invalid when bTestLabel rejects the upper-cased text, or when wFindLabel
		' returns a Table above zero for it on the active device and document.
		If bTestLabel(txtLabel.Text.ToUpper) = False Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device, iActiveDoc).Table > 0 Then
			iValid = iValid And &H2
			txtLabel.ForeColor = Color.Red
		Else
			iValid = iValid Or &H1
			txtLabel.ForeColor = Color.Black
		End If

	End Sub

	Private Sub txtAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress.GotFocus

		With txtAddress

			.SelectionStart = 0
			.SelectionLength = .Text.Length

		End With

	End Sub

	Private Sub txtAddress_LostFocus(sender As Object, e As System.EventArgs) Handles txtAddress.LostFocus

		txtAddress.Text = txtAddress.Text.ToUpper

	End Sub

	Private Sub txtAddress_TextChanged(sender As Object, e As System.EventArgs) Handles txtAddress.TextChanged
		'Validate
		With txtAddress
			' The magnitude check keeps CInt from overflowing. "3000000000" is numeric but exceeds
			' Integer.MaxValue, so it turns red instead of throwing.
			If IsNumeric(.Text) AndAlso Math.Abs(CDbl(.Text)) <= Integer.MaxValue Then
				If CInt(.Text) > 0 Then
					.ForeColor = Color.Black
					iValid = iValid Or &H2
				Else
					iValid = iValid And &H1
					.ForeColor = Color.Red
				End If
			Else
				iValid = iValid And &H1
				.ForeColor = Color.Red
			End If
		End With
	End Sub

	Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
		Dim sCmd As String = ""

		If iValid = 3 AndAlso txtAddress.Text.Length > 0 AndAlso IsNumeric(txtAddress.Text) AndAlso CInt(txtAddress.Text) > 0 AndAlso bTestLabel(txtLabel.Text) Then

			' For example, with address 12 the first command sent is "pg 12".
			sCmd = "pg " & txtAddress.Text : MakeLoad_Cmd(sCmd, "", True, False)

			If txtLabel.Text.Length > 0 Then

				sCmd = "lb " & txtLabel.Text : MakeLoad_Cmd(sCmd, txtPgmComment.Text, True, True)

			End If

			txtLabel.Text = "" : txtPgmComment.Text = ""
            txtAddress.Text = "1"

			Me.Dispose()

		Else

			MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Local User Variables", False, "")

		End If

	End Sub

	Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		Me.Dispose()
	End Sub

End Class
