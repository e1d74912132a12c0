''' <summary>About box (T20) (its job fills it).</summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form
End Class
