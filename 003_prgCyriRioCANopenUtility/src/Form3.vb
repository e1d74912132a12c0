''' <summary>
''' The firmware upgrade window. The poller creates one on every pass and reads Timer3 and
''' Visible; the "Upgrade Unit" button shows it.
''' </summary>
Public Class Form3
End Class
