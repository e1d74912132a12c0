''' <summary>
''' Program simulator and debugger window (T16), opened by the Simulator menu for the active editor
''' (iSimActDoc) beside it. It shows the program's labels, the watch list with the values read back
''' through the debug terminal (a double-click edits one in frmWatchEdit), and the result window
''' with the run's replies and error log. While it is open the editor shows its debugger toolbar.
''' </summary>
Public Class frmSimulator
    Inherits System.Windows.Forms.Form
    Friend bIniting As Boolean

    Friend lblLabels As New Label With {.Text = "Program Labels", .Location = New Point(6, 4), .AutoSize = True}
    Friend lvLabels As New ListView With {.Location = New Point(6, 20), .Size = New Size(248, 110), .View = View.Details, .FullRowSelect = True, .GridLines = True}
    Friend lblWatch As New Label With {.Text = "Watch", .Location = New Point(6, 136), .AutoSize = True}
    Friend WithEvents lvWatch As New ListView With {.Location = New Point(6, 152), .Size = New Size(248, 110), .View = View.Details, .FullRowSelect = True, .GridLines = True, .MultiSelect = False}
    Friend lblResult As New Label With {.Text = "Results", .Location = New Point(6, 268), .AutoSize = True}
    Friend txtResult As New TextBox With {.Location = New Point(6, 284), .Size = New Size(248, 130), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left}

    Public Sub New()
        Text = "Simulator"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        ClientSize = New Size(260, 420)
        ' An MDI child from the start: made one in Load, Mono keeps its first window after it closes.
        MdiParent = frmVELLENOTerminal
        lvLabels.Columns.Add("Label", 90)
        lvLabels.Columns.Add("Line", 40)
        lvLabels.Columns.Add("Comment", 110)
        lvWatch.Columns.Add("Variable", 90)
        lvWatch.Columns.Add("Value", 150)
        Controls.AddRange(New Control() {lblLabels, lvLabels, lblWatch, lvWatch, lblResult, txtResult})
    End Sub

    ' Opens just right of the editor it debugs, top-aligned with it.
    Private Sub frmSimulator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        bIniting = True
        iSimActDoc = ActiveWindow.Pointer
        Left = NE(iSimActDoc).Left + NE(iSimActDoc).Width
        Top = NE(iSimActDoc).Top
        CTLe(iSimActDoc).Show_Debugger(True)
        bIniting = False
        Init_Result_Window(True)
        Fill_Program_Labels()
        FillWatchWindow()
    End Sub

    ' Closed or disposed by the menu, the editor's debugger stops and the menu is unchecked.
    Private Sub frmSimulator_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If bDisposing Or IsNothing(MdiParent) Then Exit Sub
        frmVELLENOTerminal.mnuSimulator.Checked = False
        If Not CTLe(iSimActDoc).IsDisposed Then CTLe(iSimActDoc).Show_Debugger(False)
    End Sub

    Friend Sub Fill_Program_Labels()
        If bIniting Or Not IsHandleCreated Then Exit Sub
        lvLabels.Items.Clear()
        With CTLe(iSimActDoc)
            For i As Integer = 1 To .iProgUV_Ct
                lvLabels.Items.Add(New ListViewItem(New String() {.ProgUV(i).UV_Name, .ProgUV(i).UV_Value, .ProgUV(i).UV_Comment}))
            Next
        End With
    End Sub

    Friend Sub FillWatchWindow()
        If bIniting Or Not IsHandleCreated Then Exit Sub
        lvWatch.Items.Clear()
        With Doc_Win(iSimActDoc)
            For i As Integer = 1 To .WatchCt
                lvWatch.Items.Add(New ListViewItem(New String() {.WatchList(i).Name, .WatchList(i).Value}))
            Next
        End With
    End Sub

    ''' <summary>bClear empties the result window; it then names the program and its device.</summary>
    Friend Sub Init_Result_Window(ByVal bClear As Boolean)
        If bIniting Or Not IsHandleCreated Then Exit Sub
        If bClear Then txtResult.Clear()
        Write_Result(Doc_Win(iSimActDoc).Name & " (" & CTLe(iSimActDoc).tsslDevice.Text & ")")
    End Sub

    Friend Sub Write_Result(ByVal strText As String)
        If Not IsHandleCreated Then Exit Sub
        txtResult.AppendText(strText.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ") & vbCrLf)
    End Sub

    ''' <summary>
    ''' The chosen watch is edited in frmWatchEdit; an accepted change is written through the
    ''' debug terminal and read back.
    ''' </summary>
    Private Sub lvWatch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWatch.DoubleClick
        If lvWatch.SelectedIndices.Count = 0 Then Exit Sub
        Dim w As WATCH = Doc_Win(iSimActDoc).WatchList(lvWatch.SelectedIndices(0) + 1)
        wWatchEdit = New WATCH With {.Name = w.Name, .Value = w.Value, .EditWin = w.EditWin}
        If frmWatchEdit.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            CTLe(iSimActDoc).Write_Watch(w)
            FillWatchWindow()
        End If
        frmWatchEdit.Dispose()
    End Sub
End Class
