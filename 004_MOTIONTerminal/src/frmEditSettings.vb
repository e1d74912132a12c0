''' <summary>Program editor settings (T7) (its job fills it).</summary>
Public Class frmEditSettings
    Inherits System.Windows.Forms.Form
End Class
