''' <summary>
''' Layout, colours and the wait cursor come from InitializeComponent; change them in the designer.
''' </summary>
Public Class frmSplash

End Class
