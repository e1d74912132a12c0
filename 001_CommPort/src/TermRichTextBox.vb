''' <summary>
''' The terminal's RichTextBox. Colours and a font set on an empty selection apply to the text
''' inserted after them, as Windows' box does at its caret; Mono's box only formats text that is
''' already there, so they are kept here and laid on each insert.
''' </summary>
Public Class TermRichTextBox
    Inherits RichTextBox

    Private _color, _backColor As Color?
    Private _font As Font

    Public Shadows Property SelectionColor() As Color
        Get
            Return If(SelectionLength = 0 AndAlso _color.HasValue, _color.Value, MyBase.SelectionColor)
        End Get
        Set(ByVal value As Color)
            If SelectionLength = 0 Then _color = value Else MyBase.SelectionColor = value
        End Set
    End Property

    Public Shadows Property SelectionBackColor() As Color
        Get
            Return If(SelectionLength = 0 AndAlso _backColor.HasValue, _backColor.Value, MyBase.SelectionBackColor)
        End Get
        Set(ByVal value As Color)
            If SelectionLength = 0 Then _backColor = value Else MyBase.SelectionBackColor = value
        End Set
    End Property

    Public Shadows Property SelectionFont() As Font
        Get
            Return If(SelectionLength = 0 AndAlso _font IsNot Nothing, _font, MyBase.SelectionFont)
        End Get
        Set(ByVal value As Font)
            If SelectionLength = 0 Then _font = value Else MyBase.SelectionFont = value
        End Set
    End Property

    Public Shadows Property SelectedText() As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            Dim start As Integer = SelectionStart
            MyBase.SelectedText = value
            If value.Length = 0 Then Exit Property
            [Select](start, value.Length)
            If _color.HasValue Then MyBase.SelectionColor = _color.Value
            If _backColor.HasValue Then MyBase.SelectionBackColor = _backColor.Value
            If _font IsNot Nothing Then MyBase.SelectionFont = _font
            [Select](start + value.Length, 0)
        End Set
    End Property
End Class
