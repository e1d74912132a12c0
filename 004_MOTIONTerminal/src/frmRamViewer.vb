''' <summary>
''' RAM viewer (T17, factory): the bytes of the last RAM read (strRAM_View_Response) in a grid, 16
''' to a row, each row headed by its address and each column holding iRV_ColBytes (0 = 1, 1 = 2,
''' 2 = 4) bytes, in the order iRV_Endian gives (0 = as read, 1 = reversed). While it is open the
''' main window's File menu prints or previews the grid as a picture or as text.
''' </summary>
Public Class frmRamViewer
    Inherits System.Windows.Forms.Form
    Friend WithEvents dgRamViewer As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                            .RowHeadersWidth = 60, .Font = New Font("Courier New", 9)}

    Public Sub New()
        Text = "Ram Viewer"
        Controls.Add(dgRamViewer)
    End Sub

    Private Sub frmRamViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iBytes As Integer = 1 << iRV_ColBytes
        Dim bytRam() As Byte = System.Text.Encoding.Default.GetBytes(If(strRAM_View_Response, ""))
        ' At least 256 bytes are shown, the rest of the last row filled with zeros.
        ReDim Preserve bytRam(Math.Max(256, (bytRam.Length + 15) \ 16 * 16) - 1)

        If lRV_Width > 0 Then
            StartPosition = FormStartPosition.Manual
            SetBounds(lRV_Left, lRV_Top, lRV_Width, lRV_Height)
        End If
        For iCol As Integer = 0 To 16 \ iBytes - 1
            dgRamViewer.Columns.Add("c" & iCol, Hex(iCol * iBytes).PadLeft(2, "0"c))
            dgRamViewer.Columns(iCol).Width = 22 * iBytes
            dgRamViewer.Columns(iCol).HeaderCell.Value = dgRamViewer.Columns(iCol).HeaderText
        Next
        For iAddr As Integer = 0 To bytRam.Length - 1 Step 16
            Dim row As Integer = dgRamViewer.Rows.Add()
            dgRamViewer.Rows(row).HeaderCell.Value = Hex(iAddr).PadLeft(4, "0"c)
            For iCol As Integer = 0 To 16 \ iBytes - 1
                Dim strCell As String = ""
                For iB As Integer = 0 To iBytes - 1
                    Dim strByte As String = Hex(bytRam(iAddr + iCol * iBytes + iB)).PadLeft(2, "0"c)
                    strCell = If(iRV_Endian = 1, strByte & strCell, strCell & strByte)
                Next
                dgRamViewer.Item(iCol, row).Value = strCell
            Next
        Next

        frmVELLENOTerminal.tssRamViewerSep.Visible = True
        frmVELLENOTerminal.mnuPrintRamVwrPreview.Visible = True
        frmVELLENOTerminal.mnuPrintRamViewer.Visible = True
    End Sub

    ' Closing the viewer keeps its place for the settings file and takes its print items away.
    Private Sub frmRamViewer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        lRV_Left = Left : lRV_Top = Top : lRV_Width = Width : lRV_Height = Height
        frmVELLENOTerminal.mnuRamViewer.Checked = False
        frmVELLENOTerminal.tssRamViewerSep.Visible = False
        frmVELLENOTerminal.mnuPrintRamVwrPreview.Visible = False
        frmVELLENOTerminal.mnuPrintRamViewer.Visible = False
    End Sub

    Private Sub frmRamViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
