Public Class frmMsgBoxZenlaza
    '''''  Settings  '''''
    'iButtons:    Options for buttons are as follows
    '               0 = strBtn2 only
    '               1 = strBtn2 and strBtn3
    '               2 = strBtn1 and strBtn2 and strBtn3
    '               3 = strBtn1 and strBtn2 and strBtn3
    '               4 = strBtn1 and strBtn2
    '               5 = strBtn1 and strBtn2
    '
    '  Returned value (button tag in Me.Tag \ 16, do not show check in Me.Tag Mod 16)
    '       1 = "Ok" button pushed
    '       2 = "Cancel"
    '       3 = "Abort"
    '       4 = "Retry"
    '       5 = "Ignore"
    '       6 = "Yes"
    '       7 = "No"
    'strImageFile:    path of the image file that is to be used for the icon
    'strTitle:        Title of the window
    Sub MsgBoxMG(ByVal strPrompt As String, Optional ByVal iButtons As Short = 1, Optional ByVal strTitle As String = "", Optional ByVal strImageFile As String = "info.png", Optional ByVal blnDNshowENB As Boolean = False, Optional ByVal iWaitState As Short = 0)
        Dim strDNshow As String = ""
        Dim intDNShowCheck As Short = 0
        ' Cleared so that closing by the title-bar box, which fires no button click, leaves 0 and
        ' not an earlier answer.
        Me.Tag = 0
        chkDNShow.Checked = False
        'determine which button to show
        cmdBtn1.Visible = False
        cmdBtn3.Visible = False
        lblMsgBox.Text = strPrompt
        Me.Text = strTitle

        Select Case iButtons
            Case 0
                cmdBtn2.Text = "Ok"
                cmdBtn2.Tag = 1
            Case 1
                cmdBtn2.Text = "Ok"
                cmdBtn2.Tag = 1
                cmdBtn3.Visible = True
                cmdBtn3.Text = "Cancel"
                cmdBtn3.Tag = 2
            Case 2
                cmdBtn1.Text = "Abort"
                cmdBtn1.Tag = 3
                cmdBtn1.Visible = True
                cmdBtn2.Text = "Retry"
                cmdBtn2.Tag = 4
                cmdBtn3.Text = "Ignore"
                cmdBtn3.Tag = 5
                cmdBtn3.Visible = True
            Case 3
                cmdBtn1.Text = "Yes"
                cmdBtn1.Tag = 6
                cmdBtn1.Visible = True
                cmdBtn2.Text = "No"
                cmdBtn2.Tag = 7
                cmdBtn3.Text = "Cancel"
                cmdBtn3.Tag = 2
                cmdBtn3.Visible = True
            Case 4
                cmdBtn1.Text = "Yes"
                cmdBtn1.Tag = 6
                cmdBtn1.Visible = True
                cmdBtn2.Text = "No"
                cmdBtn2.Tag = 7
            Case 5
                cmdBtn1.Text = "Retry"
                cmdBtn1.Tag = 4
                cmdBtn1.Visible = True
                cmdBtn2.Text = "Cancel"
                cmdBtn2.Tag = 2
            Case Else
                'unknown case
                cmdBtn2.Text = "Ok"
                cmdBtn2.Tag = 1

        End Select

        Try
            ' A missing or unreadable file keeps the current image; a relative name resolves from
            ' the working directory.
            Dim imgOld As Drawing.Image = picMsgPic.Image
            picMsgPic.Image = Drawing.Image.FromFile(strImageFile)
            If imgOld IsNot Nothing Then imgOld.Dispose()
        Catch
        End Try

        chkDNShow.Visible = blnDNshowENB
        'determine which wait state and show form
        Select Case iWaitState
            Case 0
                ' Close on a modal form hides it without disposing, so Me.Tag is still readable
                ' after this returns.
                Me.ShowDialog() 'wait state
            Case Else
                Me.ShowDialog()
        End Select

    End Sub
    Private Sub cmdBtn1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdBtn1.Click, cmdBtn2.Click, cmdBtn3.Click
        ' Shared handler for all three buttons, so the tag set in MsgBoxMG is the answer. The tag
        ' is multiplied by 16 and the check term added, so a caller splits with \ 16 and Mod 16;
        ' e.g. "No" (7) gives 112 plus the check term, which must stay below 16.
        Me.Tag = (Sender.tag * 16) + (Val(chkDNShow.Checked) * -1)
        Me.Close()
    End Sub

    Private Sub frmMsgBoxZenlaza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
