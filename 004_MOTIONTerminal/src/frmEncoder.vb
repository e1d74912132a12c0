''' <summary>Programming-assistant dialog (T9) (its job fills it).</summary>
Public Class frmEncoder
    Inherits System.Windows.Forms.Form
End Class
