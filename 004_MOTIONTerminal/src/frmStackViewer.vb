''' <summary>
''' Marks the stack viewer as open through the shared bStackViewer flag, which is set on load and
''' cleared on close, and docks it as an MDI child to the right of frmSimulator, aligned with its
''' top edge.
''' </summary>
Public Class frmStackViewer
    Private Sub frmStackViewer_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' (Disposing again here raised Disposed again under Mono, without end.)
    End Sub

    Private Sub frmStackViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        bStackViewer = False
    End Sub

    Private Sub frmStackViewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        bStackViewer = True

		If bFactory Then
			lvStackViewer.Width = 193
			lvStackViewer.Columns.Add("Hold", 44, HorizontalAlignment.Center)
            lvStackViewer.Refresh()
            ' When bFactory is set, the form is kept 10 pixels wider than the widened list so the
            ' added Hold column stays visible.
            Me.Width = lvStackViewer.Width + 10
        End If

        With Me
            .MdiParent = frmVELLENOTerminal
            With frmSimulator
                Me.Left = .Left + .Width
                Me.Top = .Top
            End With
        End With

    End Sub

End Class
