''' <summary>
''' Packet Watch window (View menu): the receive count and a hex dump of each packet that
''' ProcReceive writes here.
''' </summary>
Public Class frmTraffic
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblRxCnt As New Label With {.Location = New Point(8, 8), .AutoSize = True, .Text = "0"}
    Friend WithEvents txtRx As New TextBox With {.Location = New Point(8, 30), .Size = New Size(460, 320), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .ReadOnly = True}

    Public Sub New()
        Me.Text = "Packet Watch"
        Me.ClientSize = New Size(476, 358)
        Me.Controls.AddRange(New Control() {lblRxCnt, txtRx})
    End Sub
End Class
