''' <summary>Programming-assistant dialog (T9) (its job fills it).</summary>
Public Class frmInp2Var
    Inherits System.Windows.Forms.Form
End Class
