''' <summary>
''' Lets the user pick one motor from a list and passes its four values back through shared
''' variables. Load fills the list, selection events keep the chosen row's position in iIndex, and
''' Set reads that row, writes it to strSettings as one comma-separated string, sets bMtrSelected
''' and disposes the form. Cancel disposes the form without changing either variable.
''' </summary>
Public Class frmVELLENO_Motors

  ''' <summary>
  ''' Holds -1 when no row is selected, and Set checks for that before reading a row.
  ''' </summary>
  Private iIndex As Integer = -1

  Private Sub frmSEM_Motors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    With lvMotors
      ' BeginUpdate and EndUpdate stop the list from redrawing while rows are added.
      .BeginUpdate()
      .Items.Clear()
      ' x - 1 only runs from 4 to 6, so only cases 4, 5 and 6 match, and the list gets three rows
      ' in order: M-1713, M-1715 and M-1719.
      For x = 5 To 7
        Select Case x - 1
          Case 0
            With .Items.Add(New ListViewItem("M-0806"))
              .SubItems.Add("200")
              .SubItems.Add("93")
              .SubItems.Add("123")
              .SubItems.Add("46")
            End With
          Case 1
            With .Items.Add(New ListViewItem("M-0808"))
              .SubItems.Add("200")
              .SubItems.Add("92")
              .SubItems.Add("123")
              .SubItems.Add("46")
            End With
          Case 2
            With .Items.Add(New ListViewItem("M-1108"))
              .SubItems.Add("200")
              .SubItems.Add("89")
              .SubItems.Add("123")
              .SubItems.Add("46")
            End With
          Case 3
            With .Items.Add(New ListViewItem("M-1410"))
              .SubItems.Add("198")
              .SubItems.Add("80")
              .SubItems.Add("200")
              .SubItems.Add("42")
            End With
          Case 4
            With .Items.Add(New ListViewItem("M-1713"))
              .SubItems.Add("204")
              .SubItems.Add("95")
              .SubItems.Add("170")
              .SubItems.Add("46")
            End With
          Case 5
            With .Items.Add(New ListViewItem("M-1715"))
              .SubItems.Add("204")
              .SubItems.Add("95")
              .SubItems.Add("170")
              .SubItems.Add("46")
            End With
          Case 6
            With .Items.Add(New ListViewItem("M-1719"))
              .SubItems.Add("204")
              .SubItems.Add("95")
              .SubItems.Add("170")
              .SubItems.Add("46")
            End With
        End Select
      Next
      .EndUpdate()
    End With
  End Sub

  Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
    Dim str As String = ""
    With lvMotors
      If iIndex >= 0 Then
        ' For example, with M-1713 selected, strSettings becomes "204, 95, 170, 46".
        strSettings = .Items(iIndex).SubItems(1).Text & ", " & .Items(iIndex).SubItems(2).Text & ", " & .Items(iIndex).SubItems(3).Text & ", " & .Items(iIndex).SubItems(4).Text
        bMtrSelected = True
        ' No DialogResult is set, so callers learn the outcome only from bMtrSelected.
        Me.Dispose()
      Else
        MDMsgBox("A motor was not selected", MsgBoxStyle.Information, "Select Motor", False, "")
        Exit Sub
      End If

    End With
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Me.Dispose()
  End Sub

  Private Sub lvMotors_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvMotors.ItemSelectionChanged
    ' The event also fires on deselection, so the index is cleared when the held row is
    ' deselected.
    If e.IsSelected Then
      Me.iIndex = e.ItemIndex
    ElseIf e.ItemIndex = Me.iIndex Then
      Me.iIndex = -1
    End If
    ' This runs on every selection change, deselection included, so Set must still check iIndex
    ' itself.
    btnSet.Enabled = True
  End Sub

End Class
