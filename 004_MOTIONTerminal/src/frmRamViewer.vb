''' <summary>RAM viewer (T17, factory) (its job fills it).</summary>
Public Class frmRamViewer
    Inherits System.Windows.Forms.Form
    Friend WithEvents dgRamViewer As New DataGridView With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(dgRamViewer)
    End Sub
End Class
