Imports System.Drawing.Printing

''' <summary>
''' The editor's RichTextBox: bold/italic for the selection, and paging its text onto a printed page.
''' </summary>
Public Class RichTextBoxEx
    Inherits RichTextBox

    Private strPrinting As String   ' the text being printed, kept from the first page to FormatRangeDone

    Public Sub SetSelectionBold(ByVal bBold As Boolean)
        SetSelectionStyle(FontStyle.Bold, bBold)
    End Sub

    Public Sub SetSelectionItalic(ByVal bItalic As Boolean)
        SetSelectionStyle(FontStyle.Italic, bItalic)
    End Sub

    Private Sub SetSelectionStyle(ByVal style As FontStyle, ByVal bOn As Boolean)
        If SelectionLength = 0 Then
            styNext = If(bOn, styNext Or style, styNext And Not style)
        Else
            Dim f As Font = If(SelectionFont, Font)
            SelectionFont = New Font(f, If(bOn, f.Style Or style, f.Style And Not style))
        End If
    End Sub

    ' Mono gives inserted text the format of the character before it, not the one set at the caret,
    ' and breaks its drawing when a format is set on an empty selection: what is set with nothing
    ' selected is kept here and put on the text SelectedText inserts.
    Private clrNext As Color = Color.Empty
    Private clrNextBack As Color = Color.Empty
    Private styNext As FontStyle = FontStyle.Regular

    Public Shadows Property SelectionColor As Color
        Get
            Return MyBase.SelectionColor
        End Get
        Set(ByVal value As Color)
            If SelectionLength = 0 Then clrNext = value Else MyBase.SelectionColor = value
        End Set
    End Property

    Public Shadows Property SelectionBackColor As Color
        Get
            Return MyBase.SelectionBackColor
        End Get
        Set(ByVal value As Color)
            If SelectionLength = 0 Then clrNextBack = value Else MyBase.SelectionBackColor = value : PaintBackColor(value)
        End Set
    End Property

    ' Mono's RichTextBox only keeps SelectionBackColor; its text document paints a background
    ' given as its SelectionColor gives the text colour (FormatText, positions counted from 1).
    Private Sub PaintBackColor(ByVal value As Color)
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim fDoc As Reflection.FieldInfo = GetType(TextBoxBase).GetField("document", flags)
        If fDoc Is Nothing Then Exit Sub
        Dim doc As Object = fDoc.GetValue(Me)
        Dim ss As Object = doc.GetType().GetField("selection_start", flags).GetValue(doc)
        Dim se As Object = doc.GetType().GetField("selection_end", flags).GetValue(doc)
        Dim fLine As Reflection.FieldInfo = ss.GetType().GetField("line", flags)
        Dim fPos As Reflection.FieldInfo = ss.GetType().GetField("pos", flags)
        Dim mFormat As Reflection.MethodInfo = doc.GetType().GetMethods(flags).First(Function(m) m.Name = "FormatText" AndAlso m.GetParameters().Length = 8)
        Dim iStart As Integer = SelectionStart, iLength As Integer = SelectionLength
        mFormat.Invoke(doc, New Object() {fLine.GetValue(ss), fPos.GetValue(ss) + 1, fLine.GetValue(se), fPos.GetValue(se) + 1, Nothing, Color.Empty, value,
                                          [Enum].ToObject(mFormat.GetParameters()(7).ParameterType, 2)})
        Me.Select(iStart, iLength)
        Invalidate()
    End Sub

    Public Overrides Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            Dim iStart As Integer = SelectionStart
            MyBase.SelectedText = value
            If value.Length > 0 Then
                Me.Select(iStart, value.Length)
                If Not clrNext.IsEmpty Then MyBase.SelectionColor = clrNext
                If Not clrNextBack.IsEmpty Then MyBase.SelectionBackColor = clrNextBack
                SelectionFont = New Font(Font, styNext)
                Me.Select(iStart + value.Length, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fits the text from charFrom up to charTo into the page's margins and draws it unless
    ''' measureOnly; returns the index of the first character that did not fit.
    ''' </summary>
    Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer) As Integer
        If strPrinting Is Nothing Then strPrinting = Text
        Dim strPage As String = strPrinting.Substring(charFrom, charTo - charFrom)
        Dim iFitted, iLines As Integer
        e.Graphics.MeasureString(strPage, Font, New SizeF(e.MarginBounds.Width, e.MarginBounds.Height), StringFormat.GenericTypographic, iFitted, iLines)
        If Not measureOnly Then
            e.Graphics.DrawString(strPage.Substring(0, iFitted), Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
        End If
        Return charFrom + iFitted
    End Function

    ''' <summary>Ends a print job: the next FormatRange takes the text afresh.</summary>
    Public Sub FormatRangeDone()
        strPrinting = Nothing
    End Sub
End Class
