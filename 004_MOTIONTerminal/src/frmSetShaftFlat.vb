''' <summary>
''' Set shaft-flat position (T19, LMD drives): the motor is turned through the active terminal in
''' steps of the chosen counts (MR) until the shaft's flat is where it should be; Set makes that
''' position zero (P=0) and saves it in the drive (S).
''' </summary>
Public Class frmSetShaftFlat
    Inherits System.Windows.Forms.Form
    Friend nudStep As New NumericUpDown With {.Location = New Point(90, 12), .Width = 90, .Minimum = 1, .Maximum = 51200, .Value = 100}
    Friend lblPos As New Label With {.Location = New Point(12, 44), .Size = New Size(250, 20)}
    Friend WithEvents btnCCW As New Button With {.Text = "<< CCW", .Location = New Point(12, 72)}
    Friend WithEvents btnCW As New Button With {.Text = "CW >>", .Location = New Point(93, 72)}
    Friend WithEvents btnSet As New Button With {.Text = "Set", .Location = New Point(12, 108)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(174, 108), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Set Shaft-Flat Position"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(262, 142)
        CancelButton = btnCancel
        Controls.AddRange({New Label With {.Text = "Step (counts)", .Location = New Point(12, 15), .AutoSize = True}, nudStep, lblPos, btnCCW, btnCW, btnSet, btnCancel})
    End Sub

    ''' <summary>Sends a command in the terminal's ReMap input mode and returns the reply line after its echo.</summary>
    Private Function strDrive(ByVal strCmd As String) As String
        Dim i, l As Integer
        With NT(iActiveCom).CTLt
            .iInputMode = enumAnsiInputModes.ReMap
            .strReMap_Response = ""
            .Send_To_Comm(strCmd & vbCr, True)
            .iInputMode = enumAnsiInputModes.Terminal
            i = InStr(1, .strReMap_Response, vbCrLf, CompareMethod.Binary)
            l = InStr(i + 2, .strReMap_Response, vbCrLf, CompareMethod.Binary)
            If i = 0 Or l = 0 Then Return ""
            Return Mid(.strReMap_Response, i + 2, l - (i + 2))
        End With
    End Function

    Private Sub frmSetShaftFlat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ANSI_Win(iActiveCom).Connected Then
            lblPos.Text = "Position: " & strDrive("pr p")
        Else
            lblPos.Text = "Drive not Connected"
            btnCCW.Enabled = False : btnCW.Enabled = False : btnSet.Enabled = False
        End If
    End Sub

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCCW.Click, btnCW.Click
        strDrive("mr " & If(sender Is btnCCW, "-", "") & nudStep.Value.ToString)
        lblPos.Text = "Position: " & strDrive("pr p")
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        strDrive("p=0")
        strDrive("s")
        DialogResult = DialogResult.OK
    End Sub
End Class
