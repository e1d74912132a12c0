''' <summary>Set shaft-flat position (T19) (its job fills it).</summary>
Public Class frmSetShaftFlat
    Inherits System.Windows.Forms.Form
End Class
