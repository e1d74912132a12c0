''' <summary>ReMap drive (T19) (its job fills it).</summary>
Public Class frmReMapDrive
    Inherits System.Windows.Forms.Form
End Class
