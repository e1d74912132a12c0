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
        Dim f As Font = If(SelectionFont, Font)
        SelectionFont = New Font(f, If(bOn, f.Style Or style, f.Style And Not style))
    End Sub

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
