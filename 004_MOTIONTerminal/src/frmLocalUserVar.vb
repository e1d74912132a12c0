''' <summary>Programming-assistant dialog (T9) (its job fills it).</summary>
Public Class frmLocalUserVar
    Inherits System.Windows.Forms.Form
End Class
