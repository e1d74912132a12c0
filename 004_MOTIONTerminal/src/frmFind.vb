''' <summary>Find and replace in the program editor (T7) (its job fills it).</summary>
Public Class frmFind
    Inherits System.Windows.Forms.Form
End Class
