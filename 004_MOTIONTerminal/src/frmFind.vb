''' <summary>
''' Find and replace in the active program editor. userctlEditor opens it with strNewFind (the
''' selection), bReplace (offer the replace box) and bFindNxt (find the last text again at once).
''' The texts searched for and put in are kept in strFind/iFindCt and strReplace/iReplaceCt.
''' </summary>
Public Class frmFind
    Inherits System.Windows.Forms.Form

    Friend lblFind As New Label With {.Text = "Find what:", .Location = New Point(12, 15), .AutoSize = True}
    Friend lblReplace As New Label With {.Text = "Replace with:", .Location = New Point(12, 43), .AutoSize = True}
    Friend WithEvents cboFind As New ComboBox With {.Location = New Point(100, 12), .Width = 200}
    Friend WithEvents cboReplace As New ComboBox With {.Location = New Point(100, 40), .Width = 200}
    Friend WithEvents ckbMatchCase As New CheckBox With {.Text = "Match case", .Location = New Point(12, 70), .AutoSize = True}
    Friend lblStatus As New Label With {.Location = New Point(12, 100), .AutoSize = True}
    Friend WithEvents btnFindNext As New Button With {.Text = "Find Next", .Location = New Point(312, 10), .Width = 90}
    Friend WithEvents btnReplace As New Button With {.Text = "Replace", .Location = New Point(312, 38), .Width = 90}
    Friend WithEvents btnReplaceAll As New Button With {.Text = "Replace All", .Location = New Point(312, 66), .Width = 90}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(312, 94), .Width = 90}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(414, 128)
        AcceptButton = btnFindNext
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblFind, lblReplace, cboFind, cboReplace, ckbMatchCase, lblStatus, btnFindNext, btnReplace, btnReplaceAll, btnCancel})
    End Sub

    Private Sub frmFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Text = If(bReplace, "Replace", "Find")
        For i = iFindCt To 1 Step -1
            cboFind.Items.Add(strFind(i))
        Next
        For i = iReplaceCt To 1 Step -1
            cboReplace.Items.Add(strReplace(i))
        Next
        ' The selection is searched for; with none, the last text searched for.
        If strNewFind <> "" Then
            cboFind.Text = strNewFind
        ElseIf iFindCt > 0 Then
            cboFind.Text = strFind(iFindCt)
        End If
        If iReplaceCt > 0 Then cboReplace.Text = strReplace(iReplaceCt)
        lblReplace.Visible = bReplace
        cboReplace.Visible = bReplace
        btnReplace.Visible = bReplace
        btnReplaceAll.Visible = bReplace
        If bFindNxt Then bFindNext()
    End Sub

    ''' <summary>Keeps a text at the end of a 1-based history list, once.</summary>
    Private Sub Remember(ByVal strText As String, ByRef strList() As String, ByRef iCt As Integer)
        For i As Integer = 1 To iCt
            If strList(i) = strText Then Exit Sub
        Next
        iCt += 1
        ReDim Preserve strList(iCt)
        strList(iCt) = strText
    End Sub

    Private Function fOptions() As RichTextBoxFinds
        Return If(ckbMatchCase.Checked, RichTextBoxFinds.MatchCase, RichTextBoxFinds.None)
    End Function

    ''' <summary>
    ''' Selects the next place of the text after the selection in the active editor; False, and the
    ''' status says so, when there is none.
    ''' </summary>
    Friend Function bFindNext() As Boolean
        Dim iPos As Integer
        If cboFind.Text = "" Then Return False
        Remember(cboFind.Text, strFind, iFindCt)
        With CTLe(iActiveDoc).rtbEditor
            iPos = .Find(cboFind.Text, .SelectionStart + .SelectionLength, fOptions)
            If iPos < 0 Then
                lblStatus.Text = """" & cboFind.Text & """ not found"
                Return False
            End If
            .Select(iPos, cboFind.Text.Length)
            .ScrollToCaret()
        End With
        lblStatus.Text = ""
        Return True
    End Function

    ''' <summary>Puts the replacing text over the selection when it is the text searched for.</summary>
    Private Function bReplaceSelection() As Boolean
        Remember(cboReplace.Text, strReplace, iReplaceCt)
        With CTLe(iActiveDoc).rtbEditor
            If .SelectionLength = 0 Or String.Compare(.SelectedText, cboFind.Text, Not ckbMatchCase.Checked) <> 0 Then Return False
            .SelectedText = cboReplace.Text
            .Modified = True
        End With
        Return True
    End Function

    Private Sub btnFindNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
        bFindNext()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        bReplaceSelection()
        bFindNext()
    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click
        Dim iCt As Integer = 0
        CTLe(iActiveDoc).rtbEditor.Select(0, 0)
        Do While bFindNext()
            If bReplaceSelection() Then iCt += 1
        Loop
        lblStatus.Text = iCt & " replaced"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
