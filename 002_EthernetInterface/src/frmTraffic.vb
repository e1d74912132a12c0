''' <summary>
''' Packet Watch window (View menu): the receive and transmit counts and a hex dump of each
''' packet that ProcReceive writes here; send_socket counts what goes out.
''' </summary>
Public Class frmTraffic
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblRx As New Label With {.Location = New Point(8, 8), .AutoSize = True, .Text = "Received:"}
    Friend WithEvents lblRxCnt As New Label With {.Location = New Point(70, 8), .AutoSize = True, .Text = "0"}
    Friend WithEvents lblTx As New Label With {.Location = New Point(160, 8), .AutoSize = True, .Text = "Sent:"}
    Friend WithEvents lblTxCnt As New Label With {.Location = New Point(200, 8), .AutoSize = True, .Text = "0"}
    Friend WithEvents txtRx As New TextBox With {.Location = New Point(8, 30), .Size = New Size(460, 320), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .ReadOnly = True}

    Public Sub New()
        Me.Text = "Packet Watch"
        Me.ClientSize = New Size(476, 358)
        Me.Controls.AddRange(New Control() {lblRx, lblRxCnt, lblTx, lblTxCnt, txtRx})
    End Sub

    Private Sub frmTraffic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblRxCnt.Text = lngRcvPktCnt.ToString
        lblTxCnt.Text = lngTxPktCnt.ToString
    End Sub
End Class
