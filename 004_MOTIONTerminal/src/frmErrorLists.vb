''' <summary>Error list viewer (T18) (its job fills it).</summary>
Public Class frmErrorLists
    Inherits System.Windows.Forms.Form
End Class
