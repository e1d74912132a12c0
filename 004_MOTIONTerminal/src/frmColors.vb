''' <summary>Colour choice of the drive settings window (T11) (its job fills it).</summary>
Public Class frmColors
    Inherits System.Windows.Forms.Form
End Class
