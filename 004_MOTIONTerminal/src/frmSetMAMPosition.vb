''' <summary>
''' Dialog that collects two whole-number values and sends them as "C1 = n" and "C2 = n" commands
''' through MakeLoad_Cmd. Each text box has a validity bit in iValid: bit 1 for txtC1 and bit 2 for
''' txtC2. The Set button is enabled only while both bits are set. TextChanged routes to the KeyUp
''' handlers, so changes made by code are checked the same way as typing. The form disposes itself
''' after Set or Cancel.
''' </summary>
Public Class frmSetMAMPosition

    ''' <summary>
    ''' Starts at 3 (both valid) because Load fills both boxes with "0".
    ''' </summary>
    Private iValid As Integer = 3

    Private Sub frmSetMAMPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            ' Centers the dialog over frmVELLENOTerminal.
            Me.Left = CInt(.Left + (.Width - Me.Width) / 2)
            Me.Top = CInt(.Top + (.Height - Me.Height) / 2)
        End With

        txtC1.Text = "0"
        txtC2.Text = "0"

        txtC1.Focus()
    End Sub

    Private Sub txtC1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC1.GotFocus
        With txtC1
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtC1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC1.KeyUp
        With txtC1
            ' Bad text clears bit 1 and keeps bit 2, so 3 becomes 2. Decimal text passes this
            ' check, and CLng later rounds it to even, so 2.5 becomes 2.
            If IsNumeric(.Text) = False OrElse Math.Abs(CDbl(.Text)) >= Long.MaxValue Then
                .ForeColor = Color.Red
                iValid = iValid And 2
            Else
                .ForeColor = Color.Blue
                iValid = iValid Or 1
            End If
        End With

        If iValid = 3 Then
            Me.btnSet.Enabled = True
        Else
            Me.btnSet.Enabled = False
        End If
    End Sub

    Private Sub txtC1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC1.TextChanged
        ' Passing Nothing as e is harmless because the KeyUp handler never reads e.
        txtC1_KeyUp(sender, Nothing)
    End Sub

    Private Sub txtC2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC2.GotFocus
        With txtC2
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtC2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC2.KeyUp
        With txtC2
            If IsNumeric(.Text) = False OrElse Math.Abs(CDbl(.Text)) >= Long.MaxValue Then
                .ForeColor = Color.Red
                ' Clears bit 2 and keeps txtC1's bit 1, so 3 becomes 1.
                iValid = iValid And 1
            Else
                .ForeColor = Color.Blue
                iValid = iValid Or 2
            End If

            If iValid = 3 Then
                Me.btnSet.Enabled = True
            Else
                Me.btnSet.Enabled = False
            End If
        End With
    End Sub

    Private Sub txtC2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC2.TextChanged
        txtC2_KeyUp(sender, Nothing)
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Repeats the check in case the button is clicked while the input is invalid.
        If iValid = 3 Then

            If txtC1.Text.Length > 0 Then
                Dim c1 As Long = CLng(txtC1.Text)
                MakeLoad_Cmd("C1 = " & c1.ToString, "", True, False)
            End If

            If txtC2.Text.Length > 0 Then
                Dim c2 As Long = CLng(txtC2.Text)
                MakeLoad_Cmd("C2 = " & c2.ToString, "", True, False)
            End If

            Me.Dispose()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
