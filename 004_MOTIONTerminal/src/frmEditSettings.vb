''' <summary>
''' Program editor settings for the active editor (userctlEditor.Get_Set_Editor_Settings): font,
''' tabs and indent, the colours and styles of each kind of word, the device the program is for,
''' and where the view applies (iApplyTo: 1 default, 2 this kind of program, 4 all programs). OK
''' puts them in the editor's DOCView and sets DOCView.Changed; the device goes to Doc_Win.
''' </summary>
Public Class frmEditSettings
    Inherits System.Windows.Forms.Form

    ' Each kind of word and the EDITOR_WINDOW fields of its foreground, background, bold and italic.
    Private ReadOnly strItems() As String = {"Text", "Variables", "Comments", "Keywords", "Numbers", "Strings", "Symbols"}
    ''' <summary>
    ''' Row i holds the fields for strItems(i), and the columns are foreground, background, bold and
    ''' italic. fiField finds a field by its name, so every name here must match an EDITOR_WINDOW
    ''' field exactly, or GetField returns Nothing and the GetValue or SetValue call fails.
    ''' </summary>
    Private ReadOnly strFields(,) As String = {{"ForeColor", "BackColor", "Bold", "Italic"}, {"VarFGnd", "VarBGnd", "VarBold", "VarItalic"}, _
                                               {"CmtFGnd", "CmtBGnd", "CmtBold", "CmtItalic"}, {"KWdFGnd", "KWdBGnd", "KWdBold", "KWdItalic"}, _
                                               {"NumFGnd", "NumBGnd", "NumBold", "NumItalic"}, {"TxtFGnd", "TxtBGnd", "TxtBold", "TxtItalic"}, _
                                               {"SymFGnd", "SymBGnd", "SymBold", "SymItalic"}}
    ' Device - 1, as userctlEditor.ShowDevice names them.
    Private ReadOnly strDevices() As String = {"LMDxM", "LMDAM", "LMDxP", "LMMxM", "MAI", "MDI", "MAMs", "LYNX"}
    ''' <summary>
    ''' Working copy of the editor view. Load fills it from DOCView with Set_View, every edit goes
    ''' here, and only OK copies it back, so Cancel leaves DOCView as it was.
    ''' </summary>
    Private View As New EDITOR_WINDOW
    ''' <summary>
    ''' Setting ckbBold.Checked raises CheckedChanged before ckbItalic is updated. Without this
    ''' flag, Style_Changed would write the previous item's italic setting into the newly chosen
    ''' item.
    ''' </summary>
    Private bShowing As Boolean     ' set while a kind of word's style is put in the check boxes

    Friend lblFont As New Label With {.Text = "Font:", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents cboFont As New ComboBox With {.Location = New Point(90, 12), .Width = 180}
    ''' <summary>
    ''' Setting Value outside Minimum and Maximum throws, so Load clamps the stored font size into 6
    ''' to 36 before assigning it. For example, a stored size of 40 is shown as 36.
    ''' </summary>
    Friend WithEvents nudSize As New NumericUpDown With {.Location = New Point(280, 12), .Width = 50, .Minimum = 6, .Maximum = 36, .DecimalPlaces = 0}
    Friend lblTab As New Label With {.Text = "Tab size:", .Location = New Point(12, 45), .AutoSize = True}
    Friend WithEvents nudTab As New NumericUpDown With {.Location = New Point(90, 42), .Width = 50, .Minimum = 1, .Maximum = 16}
    Friend WithEvents ckbTabEn As New CheckBox With {.Text = "Tab indents", .Location = New Point(150, 44), .AutoSize = True}
    Friend WithEvents ckbAIndnt As New CheckBox With {.Text = "Auto indent", .Location = New Point(250, 44), .AutoSize = True}
    Friend WithEvents lstItems As New ListBox With {.Location = New Point(12, 76), .Size = New Size(120, 110)}
    Friend WithEvents btnFore As New Button With {.Text = "Foreground...", .Location = New Point(145, 76), .Width = 100}
    Friend WithEvents btnBack As New Button With {.Text = "Background...", .Location = New Point(145, 106), .Width = 100}
    Friend WithEvents ckbBold As New CheckBox With {.Text = "Bold", .Location = New Point(255, 80), .AutoSize = True}
    Friend WithEvents ckbItalic As New CheckBox With {.Text = "Italic", .Location = New Point(255, 110), .AutoSize = True}
    Friend lblSample As New Label With {.Text = "VM = 2000 'Sample", .Location = New Point(145, 140), .Size = New Size(185, 46), .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleCenter}
    Friend lblDevice As New Label With {.Text = "Device:", .Location = New Point(12, 199), .AutoSize = True}
    Friend WithEvents cboDevice As New ComboBox With {.Location = New Point(90, 196), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents ckbDefault As New CheckBox With {.Text = "Make default", .Location = New Point(12, 230), .AutoSize = True}
    Friend WithEvents radActive As New RadioButton With {.Text = "This kind of program", .Location = New Point(120, 230), .AutoSize = True, .Checked = True}
    Friend WithEvents radAll As New RadioButton With {.Text = "All programs", .Location = New Point(265, 230), .AutoSize = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(170, 262), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(255, 262), .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' The form builds its layout in code. Because btnOK has DialogResult OK, a modal dialog closes
    ''' after btnOK_Click has run.
    ''' </summary>
    Public Sub New()
        Text = "Editor Settings"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 296)
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblFont, cboFont, nudSize, lblTab, nudTab, ckbTabEn, ckbAIndnt, lstItems, btnFore, btnBack, ckbBold, ckbItalic, lblSample, lblDevice, cboDevice, ckbDefault, radActive, radAll, btnOK, btnCancel})
    End Sub

    ''' <summary>
    ''' i is the row in strItems and j is the column (0 to 3) in strFields. Both public and
    ''' non-public instance fields are found.
    ''' </summary>
    Private Function fiField(ByVal i As Integer, ByVal j As Integer) As Reflection.FieldInfo
        Return GetType(EDITOR_WINDOW).GetField(strFields(i, j), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
    End Function

    Private Sub frmEditSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With CTLe(iActiveDoc)
            ' Changed is cleared here so that it stays False unless OK sets it.
            .DOCView.Changed = False
            Set_View(View, .DOCView)
            cboFont.Items.Clear()
            For Each ff As FontFamily In FontFamily.Families
                cboFont.Items.Add(ff.Name)
            Next
            ' This raises TextChanged, and nudSize raises ValueChanged. lstItems has no selection
            ' yet, so Style_Changed exits without writing anything.
            cboFont.Text = View.Font.Font
            nudSize.Value = Math.Max(nudSize.Minimum, Math.Min(nudSize.Maximum, CDec(View.Font.Size)))
            nudTab.Value = Math.Max(nudTab.Minimum, Math.Min(nudTab.Maximum, View.TabSize))
            ckbTabEn.Checked = View.TabEn
            ckbAIndnt.Checked = View.AIndnt
            lstItems.Items.Clear()
            lstItems.Items.AddRange(strItems)
            ' Selecting the first item loads its bold and italic settings and draws the sample.
            ' This runs after the font and size are set so the sample uses them.
            lstItems.SelectedIndex = 0
            cboDevice.Items.Clear()
            cboDevice.Items.AddRange(strDevices)
            ' Devices are numbered from 1 and clamped into the list. Device 3 selects index 2
            ' (LMDxP), and device 0 or 9 falls to index 0 or 7.
            cboDevice.SelectedIndex = Math.Max(0, Math.Min(strDevices.Length - 1, Doc_Win(.iDocNum).Device - 1))
        End With
    End Sub

    ''' <summary>Shows the chosen kind of word's style and colours in the sample.</summary>
    Private Sub lstItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        Dim i As Integer = lstItems.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected.
        If i < 0 Then Exit Sub
        bShowing = True
        ckbBold.Checked = fiField(i, 2).GetValue(View)
        ckbItalic.Checked = fiField(i, 3).GetValue(View)
        bShowing = False
        ShowSample()
    End Sub

    Private Sub ShowSample()
        Dim i As Integer = lstItems.SelectedIndex
        ' FontStyle.Regular is zero, so the Or adds only the flags that are checked. Both boxes
        ' checked gives Bold Or Italic.
        Dim fs As FontStyle = If(ckbBold.Checked, FontStyle.Bold, FontStyle.Regular) Or If(ckbItalic.Checked, FontStyle.Italic, FontStyle.Regular)
        lblSample.ForeColor = fiField(i, 0).GetValue(View)
        lblSample.BackColor = fiField(i, 1).GetValue(View)
        lblSample.Font = New Font(cboFont.Text, CSng(nudSize.Value), fs)
    End Sub

    ''' <summary>
    ''' Bold and italic are stored for each kind of word at once. The font name and size stay in
    ''' their controls until OK writes them into View.Font.
    ''' </summary>
    Private Sub Style_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbBold.CheckedChanged, ckbItalic.CheckedChanged, cboFont.TextChanged, nudSize.ValueChanged
        If lstItems.SelectedIndex < 0 Or bShowing Then Exit Sub
        fiField(lstItems.SelectedIndex, 2).SetValue(View, ckbBold.Checked)
        fiField(lstItems.SelectedIndex, 3).SetValue(View, ckbItalic.Checked)
        ShowSample()
    End Sub

    Private Sub btnColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFore.Click, btnBack.Click
        ' Column 0 is the foreground colour and column 1 is the background colour.
        Dim j As Integer = If(sender Is btnFore, 0, 1)
        Using cd As New ColorDialog With {.Color = fiField(lstItems.SelectedIndex, j).GetValue(View)}
            If cd.ShowDialog(Me) = DialogResult.OK Then
                ' The alpha channel is forced to 255 so the stored colour is opaque.
                fiField(lstItems.SelectedIndex, j).SetValue(View, Color.FromArgb(255, cd.Color))
                ShowSample()
            End If
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        View.Font.Font = cboFont.Text
        View.Font.Size = nudSize.Value
        View.TabSize = nudTab.Value
        View.TabEn = ckbTabEn.Checked
        View.AIndnt = ckbAIndnt.Checked
        With CTLe(iActiveDoc)
            Set_View(.DOCView, View)
            .DOCView.Changed = True
            ' A new device takes the first motor of its family, as a new document does.
            If Doc_Win(.iDocNum).Device <> cboDevice.SelectedIndex + 1 Then
                Doc_Win(.iDocNum).Device = cboDevice.SelectedIndex + 1
                ' This runs only when the device changes, so reselecting the same device keeps its
                ' LMD_Device. For example, choosing LMDxP (index 2) gives Device 3 and LMD_Device
                ' 10.
                Doc_Win(.iDocNum).LMD_Device = If(Doc_Win(.iDocNum).Device = 3, 10, If(Doc_Win(.iDocNum).Device = 2, 7, 1))
            End If
        End With
        ' Sum of flags. Make default plus This kind of program gives 3, and All programs alone
        ' gives 4. The radio buttons never give 2 and 4 together.
        iApplyTo = If(ckbDefault.Checked, 1, 0) + If(radActive.Checked, 2, 0) + If(radAll.Checked, 4, 0)
    End Sub
End Class
