''' <summary>
''' Error list viewer (View > Error List, tsbtnErrorList): the error codes of a device, as its
''' *_ECs.txt file loaded them, starting with the device of the active window.
''' </summary>
Public Class frmErrorLists
    Inherits System.Windows.Forms.Form

    ' Device - 1, as userctlEditor.ShowDevice names them.
    Private ReadOnly strDevices() As String = {"LMDxM", "LMDAM", "LMDxP", "LMMxM", "MAI", "MDI", "MAMs", "LYNX"}

    Friend lblDevice As New Label With {.Text = "Device:", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents cboDevice As New ComboBox With {.Location = New Point(70, 12), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents lvErrors As New ListView With {.Location = New Point(12, 42), .Size = New Size(456, 300), .View = View.Details, .FullRowSelect = True, .GridLines = True, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}

    Public Sub New()
        Text = "Error List"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(480, 354)
        lvErrors.Columns.Add("Code", 50)
        lvErrors.Columns.Add("Name", 60)
        lvErrors.Columns.Add("Description", 320)
        Controls.AddRange(New Control() {lblDevice, cboDevice, lvErrors})
    End Sub

    Private Sub frmErrorLists_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim iDevice As Integer = If(ActiveWindow.Type = WinType.Editor, Doc_Win(iActiveDoc).Device, ANSI_Win(iActiveCom).Device)
        cboDevice.Items.AddRange(strDevices)
        cboDevice.SelectedIndex = Math.Max(0, Math.Min(strDevices.Length - 1, iDevice - 1))
    End Sub

    ''' <summary>The codes the reserved-word loader read from the chosen device's *_ECs.txt.</summary>
    Private Sub cboDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDevice.SelectedIndexChanged
        Dim ECs() As ErrCode = {IECs, IAECs, PECs, LMECs, AECs, MECs, MMECs, LECs}(cboDevice.SelectedIndex)
        lvErrors.Items.Clear()
        If IsNothing(ECs) Then Exit Sub
        For i As Integer = 1 To UBound(ECs)
            lvErrors.Items.Add(New ListViewItem(New String() {ECs(i).Code, ECs(i).Name, ECs(i).Description}))
        Next
    End Sub

    ' The menu's check mark shows whether the list is open.
    Private Sub frmErrorLists_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmVELLENOTerminal.mnuErrList.Checked = False
    End Sub
End Class
