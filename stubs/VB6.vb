' Stand-in for the Visual Basic 6 compatibility library's Format (VB6.Format), which is not to be
' had here: it hands on to Visual Basic's own Format; and its TextBoxArray (control array).
Namespace Global.Microsoft.VisualBasic.Compatibility
    Public Module VB6
        Public Function Format(expression As Object, Optional style As String = "") As String
            Return Strings.Format(expression, style)
        End Function

        ''' <summary>A control array of text boxes, indexed from 0.</summary>
        Public Class TextBoxArray
            Inherits System.Collections.Generic.List(Of System.Windows.Forms.TextBox)
            Public Function LBound() As Short
                Return 0
            End Function
            Public Function UBound() As Short
                Return CShort(Count - 1)
            End Function
        End Class
    End Module
End Namespace
