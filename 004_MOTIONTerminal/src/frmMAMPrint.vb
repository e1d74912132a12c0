''' <summary>Programming-assistant dialog (T9) (its job fills it).</summary>
Public Class frmMAMPrint
    Inherits System.Windows.Forms.Form
End Class
