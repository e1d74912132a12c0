' Five click handlers act on whichever function-key slot is currently selected: copy, paste,
' select all, clear caption and clear contents. All of them read the shared field iFunc_Index to
' choose the slot. Values 1 to 10 map to the boxes numbered one lower, txtF0 through txtF9. No
' handler has a Case Else, so any other index value makes the click do nothing.
Partial Public Class frmFuncKeys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands the selected slot's contents box to CopyText; for example, iFunc_Index 3 picks
    ''' txtF2Contents, not txtF3Contents, because of the one-lower numbering.
    ''' </summary>
    Private Sub copyCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyCont.Click
        Select Case iFunc_Index
            Case 1
                CopyText(txtF0Contents)
            Case 2
                CopyText(txtF1Contents)
            Case 3
                CopyText(txtF2Contents)
            Case 4
                CopyText(txtF3Contents)
            Case 5
                CopyText(txtF4Contents)
            Case 6
                CopyText(txtF5Contents)
            Case 7
                CopyText(txtF6Contents)
            Case 8
                CopyText(txtF7Contents)
            Case 9
                CopyText(txtF8Contents)
            Case 10
                CopyText(txtF9Contents)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same index-to-box mapping as copyCont_Click but calls PasteText, so a paste goes
    ''' only into the selected slot's contents box and never into its caption box.
    ''' </summary>
    Private Sub pasteCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pasteCont.Click
        Select Case iFunc_Index
            Case 1
                PasteText(txtF0Contents)
            Case 2
                PasteText(txtF1Contents)
            Case 3
                PasteText(txtF2Contents)
            Case 4
                PasteText(txtF3Contents)
            Case 5
                PasteText(txtF4Contents)
            Case 6
                PasteText(txtF5Contents)
            Case 7
                PasteText(txtF6Contents)
            Case 8
                PasteText(txtF7Contents)
            Case 9
                PasteText(txtF8Contents)
            Case 10
                PasteText(txtF9Contents)
        End Select
    End Sub
    ''' <summary>
    ''' Uses the same mapping again with SelectAllText, so only the selected slot's contents box is
    ''' affected.
    ''' </summary>
    Private Sub selallCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selallCont.Click
        Select Case iFunc_Index
            Case 1
                SelectAllText(txtF0Contents)
            Case 2
                SelectAllText(txtF1Contents)
            Case 3
                SelectAllText(txtF2Contents)
            Case 4
                SelectAllText(txtF3Contents)
            Case 5
                SelectAllText(txtF4Contents)
            Case 6
                SelectAllText(txtF5Contents)
            Case 7
                SelectAllText(txtF6Contents)
            Case 8
                SelectAllText(txtF7Contents)
            Case 9
                SelectAllText(txtF8Contents)
            Case 10
                SelectAllText(txtF9Contents)
        End Select
    End Sub


    ''' <summary>
    ''' Clears only the caption box of the selected slot and leaves its contents alone; for example,
    ''' iFunc_Index 10 empties txtF9Caption.
    ''' </summary>
    Private Sub clrCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clrCaption.Click
        Select Case iFunc_Index
            Case 1
                txtF0Caption.Text = ""
            Case 2
                txtF1Caption.Text = ""
            Case 3
                txtF2Caption.Text = ""
            Case 4
                txtF3Caption.Text = ""
            Case 5
                txtF4Caption.Text = ""
            Case 6
                txtF5Caption.Text = ""
            Case 7
                txtF6Caption.Text = ""
            Case 8
                txtF7Caption.Text = ""
            Case 9
                txtF8Caption.Text = ""
            Case 10
                txtF9Caption.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Clears only the contents box and keeps the caption. An index of 0 or 11 matches no case, so
    ''' every box stays unchanged.
    ''' </summary>
    Private Sub clrContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clrContent.Click
        Select Case iFunc_Index
            Case 1
                txtF0Contents.Text = ""
            Case 2
                txtF1Contents.Text = ""
            Case 3
                txtF2Contents.Text = ""
            Case 4
                txtF3Contents.Text = ""
            Case 5
                txtF4Contents.Text = ""
            Case 6
                txtF5Contents.Text = ""
            Case 7
                txtF6Contents.Text = ""
            Case 8
                txtF7Contents.Text = ""
            Case 9
                txtF8Contents.Text = ""
            Case 10
                txtF9Contents.Text = ""
        End Select
    End Sub

End Class
