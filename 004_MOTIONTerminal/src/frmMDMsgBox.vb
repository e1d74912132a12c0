''' <summary>
''' The program's message box. MDMsgBox fills strMessage, iMsgBoxStyle, strTitle, bCheckBox and
''' strCkbMsg, then shows it; the buttons, icon and default button follow the MsgBoxStyle bits, and
''' the button pressed is the DialogResult. With the check box ticked the result is Yes.
''' </summary>
Public Class frmMDMsgBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents picIcon As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32)}
    Friend WithEvents lblMessage As New Label With {.Location = New Point(56, 12), .AutoSize = True, .MaximumSize = New Size(420, 0)}
    Friend WithEvents ckbOption As New CheckBox With {.AutoSize = True}
    ''' <summary>
    ''' Right-to-left flow puts the first button added at the right edge of the bottom panel.
    ''' </summary>
    Friend WithEvents flpButtons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Bottom, .Height = 40, .Padding = New Padding(6)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {picIcon, lblMessage, ckbOption, flpButtons})
    End Sub

    ''' <summary>
    ''' Reads the shared fields that MDMsgBox filled, so every load shows the current message, title
    ''' and style.
    ''' </summary>
    Private Sub frmMDMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strButtons() As String, dr() As DialogResult
        Text = If(strTitle = "", My.Application.Info.Title, strTitle)
        lblMessage.Text = strMessage
        ' &H70 keeps the icon bits: 16 Critical, 32 Question, 48 Exclamation and 64 Information.
        ' Any other value shows no icon.
        Select Case iMsgBoxStyle And &H70
            Case MsgBoxStyle.Critical : picIcon.Image = SystemIcons.Error.ToBitmap
            Case MsgBoxStyle.Question : picIcon.Image = SystemIcons.Question.ToBitmap
            Case MsgBoxStyle.Exclamation : picIcon.Image = SystemIcons.Exclamation.ToBitmap
            Case MsgBoxStyle.Information : picIcon.Image = SystemIcons.Information.ToBitmap
            Case Else : picIcon.Image = Nothing
        End Select
        ' And 7 keeps the button bits: 0 OK, 1 OK/Cancel, 2 Abort/Retry/Ignore, 3 Yes/No/Cancel, 4
        ' Yes/No and 5 Retry/Cancel. Values 6 and 7 fall to OK.
        Select Case iMsgBoxStyle And 7
            Case MsgBoxStyle.OkCancel
                strButtons = {"OK", "Cancel"} : dr = {DialogResult.OK, DialogResult.Cancel}
            Case MsgBoxStyle.AbortRetryIgnore
                strButtons = {"&Abort", "&Retry", "&Ignore"} : dr = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MsgBoxStyle.YesNoCancel
                strButtons = {"&Yes", "&No", "Cancel"} : dr = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MsgBoxStyle.YesNo
                strButtons = {"&Yes", "&No"} : dr = {DialogResult.Yes, DialogResult.No}
            Case MsgBoxStyle.RetryCancel
                strButtons = {"&Retry", "Cancel"} : dr = {DialogResult.Retry, DialogResult.Cancel}
            Case Else
                strButtons = {"OK"} : dr = {DialogResult.OK}
        End Select
        flpButtons.Controls.Clear()
        ' Adding the buttons in reverse with right-to-left flow keeps them in strButtons order
        ' from left to right, and Controls(k) holds button Length-1-k. For Yes/No/Cancel,
        ' Controls(0) is Cancel, and DefaultButton2 gives index 3-1-1 = 1, the No button.
        For i As Integer = strButtons.Length - 1 To 0 Step -1
            flpButtons.Controls.Add(New Button With {.Text = strButtons(i), .DialogResult = dr(i), .Tag = i})
        Next
        ' DefaultButton2/3 (256/512) pick the second or third button; Cancel is the last one offered.
        AcceptButton = flpButtons.Controls(strButtons.Length - 1 - Math.Min((iMsgBoxStyle And &H300) \ 256, strButtons.Length - 1))
        ' Escape presses Controls(0), the last button, when it is Cancel or the only OK.
        ' Abort/Retry/Ignore and Yes/No get no cancel button.
        CancelButton = If(dr(dr.Length - 1) = DialogResult.Cancel OrElse dr.Length = 1, flpButtons.Controls(0), Nothing)

        ckbOption.Visible = bCheckBox
        ' Each load starts with the box unticked.
        ckbOption.Checked = False
        ckbOption.Text = strCkbMsg
        ' The check box sits 10 pixels below the taller of the message and the icon.
        ckbOption.Location = New Point(56, Math.Max(lblMessage.Bottom, picIcon.Bottom) + 10)
        ' The width is at least 300. The height stacks the content, a 12-pixel gap and the button
        ' panel.
        ClientSize = New Size(Math.Max(300, Math.Max(lblMessage.Right, ckbOption.Right) + 20), _
                              If(bCheckBox, ckbOption.Bottom, Math.Max(lblMessage.Bottom, picIcon.Bottom)) + 12 + flpButtons.Height)
        ActiveControl = AcceptButton
    End Sub

    Private Sub frmMDMsgBox_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A ticked box turns any close into Yes, including Cancel and Escape.
        If bCheckBox And ckbOption.Checked Then DialogResult = DialogResult.Yes
    End Sub
End Class
