''' <summary>Program simulator and debugger (T16) (its job fills it).</summary>
Public Class frmSimulator
    Inherits System.Windows.Forms.Form
    Friend bIniting As Boolean

    Friend Sub Fill_Program_Labels()
    End Sub

    Friend Sub FillWatchWindow()
    End Sub

    Friend Sub Init_Result_Window(ByVal bClear As Boolean)
    End Sub
End Class
