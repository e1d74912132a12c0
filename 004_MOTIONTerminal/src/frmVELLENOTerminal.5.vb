Imports System.IO
Imports RTBExVB
Partial Public Class frmVELLENOTerminal

    Inherits System.Windows.Forms.Form


    Private Sub mnuSaveAs_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAs.MouseUp
        Dim Win_Ptr As Integer = ActiveWindow.WinPtr
        If Windows(Win_Ptr).Type = WinType.Document Then     'This is a document (vs. a communication port)
            Dim strFilepath As String
            Dim strBareFilename As String
            Dim strFileextension As String
            Dim directoryInfo As System.IO.FileInfo

            ' The old path is kept so the window and file lists can be renamed from the old name
            ' to the new one.
            strFilepath = Doc_Win(iActiveDoc).Name
            directoryInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
            strBareFilename = directoryInfo.Name
            strFileextension = directoryInfo.Extension
            If drGet_File(1, 5, Doc_Win(iActiveDoc).Name) = DialogResult.Yes Then
                directoryInfo = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
                CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, RichTextBoxStreamType.PlainText)
                CTLe(iActiveDoc).rtbEditor.Modified = False
                NE(iActiveDoc).Text = directoryInfo.Name ' Change the window title
                ' The window list must hold the new name before FindWindow, which matches by name.
                Windows(Win_Ptr).Name = directoryInfo.Name 'Upd8 win list
                ActiveWindow = FindWindow(directoryInfo.Name) 'Upd8 active window info
                Rename_WindowList_Item(strFilepath, directoryInfo.Name)
                Rename_FileList_Item(strFilepath, Doc_Win(iActiveDoc).Name)
                strLastDirectory = directoryInfo.DirectoryName ' Change current default directory
                strUser_Dir = directoryInfo.DirectoryName
                ' The device type is re-derived only when the extension changed. An unknown
                ' extension falls back to IONI.
                If directoryInfo.Extension <> strFileextension Then
                    Select Case directoryInfo.Extension
                        Case ".lxt"
                            Doc_Win(iActiveDoc).Device = DeviceType.Phoenix_LDN
                        Case ".ixt"
                            Doc_Win(iActiveDoc).Device = DeviceType.IONI
                        Case ".mxt"
                            Doc_Win(iActiveDoc).Device = DeviceType.MOTION
                        Case ".axt"
                            Doc_Win(iActiveDoc).Device = DeviceType.ACE
                        Case Else
                            Doc_Win(iActiveDoc).Device = DeviceType.IONI
                    End Select

                    ' The editor is cleared and reloaded from the saved file so the new device
                    ' settings apply to the text.
                    CTLe(iActiveDoc).SetDeviceSettings(True)
                    With CTLe(iActiveDoc).rtbEditor
                        .Text = ""
                        LoadProgram(iActiveDoc, Doc_Win(iActiveDoc).Name)
                        .SelectionStart = .Text.Length
                        ' Reloading marks the text as changed, so Modified is cleared again.
                        .Modified = False
                    End With
                End If
            End If
        Else ' This is communications window
            ' The port log is saved in the user directory as the window name plus ".txt".
            strCOMM_FileName = strUser_Dir & "\" & ANSI_Win(iActiveCom).Window.Name & ".txt"
            Dim directoryInfo = My.Computer.FileSystem.GetFileInfo(strCOMM_FileName)
            Dim strBareFilename As String = directoryInfo.Name
            Dim strFileextension As String = directoryInfo.Extension
            If drGet_File(3, 2, strCOMM_FileName) = DialogResult.Yes Then
                directoryInfo = My.Computer.FileSystem.GetFileInfo(strCOMM_FileName) ' Does file exist?
                ' An existing log is backed up before SaveFile overwrites it.
                If directoryInfo.Exists Then Backup_File(strCOMM_FileName)
                SaveFile()
            End If
        End If
    End Sub


    Private Sub mnuPrint_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbtnPrint.MouseUp
        With PrintDialog1
            '  Allow selection if it's a document, not if it's a communications window
            If ActiveWindow.Type = WinType.Document Then
                .AllowSelection = False
                .AllowCurrentPage = False
                .AllowSomePages = False
            Else
                .AllowSelection = True
                .AllowCurrentPage = False
                .AllowSomePages = False
            End If
            'Call the ShowDialog method. This method returns a DialogResult.OK value
            'when a user clicks OK, the OK button.
            Dim result = .ShowDialog()
            ' Test these results.
            If result = System.Windows.Forms.DialogResult.OK Then
                ' Copies the dialog's settings so the printer chosen there is the one used.
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                PrintDocument1.Print()
            End If
        End With
    End Sub


    Private Sub PrintRamViewer(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuGraphic.MouseUp, mnuText.MouseUp
        With PrintDialog1
            .AllowSelection = True
            .AllowCurrentPage = False
            .AllowSomePages = False
            'Call the ShowDialog method. This method returns a DialogResult.OK value
            'when a user clicks OK, the OK button.
            Dim result = .ShowDialog(Me)
            If result = System.Windows.Forms.DialogResult.OK Then
                ' The menu item Tag picks the mode: 0 is the picture, anything else is the text
                ' grid.
                If sender.tag = 0 Then ' Picture
                    bPrintRVPic = True
                    PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                    PrintDocument1.Print()
                Else ' Text
                    bPrintRVTxt = True
                    PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                    PrintDocument1.Print()
                End If
            End If
        End With
    End Sub


    Private Sub Preview(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuGraphicPreview.MouseUp, mnuTextPreview.MouseUp
        Dim dlgPrintPreview As New PrintPreviewDialog
        If sender.tag = 0 Then ' Picture
            bPrintRVPic = True
        Else ' Text
            bPrintRVTxt = True
        End If
        dlgPrintPreview.Document = PrintDocument1
        dlgPrintPreview.WindowState = FormWindowState.Normal
        dlgPrintPreview.Height = Height
        dlgPrintPreview.Width = Width
        dlgPrintPreview.ShowDialog(Me)
        dlgPrintPreview.Dispose()
    End Sub


    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        If bPrintRVTxt Then 'Text

            Dim grid As DataGridView = frmRamViewer.dgRamViewer
            pages = New Dictionary(Of Integer, pageDetails) 'create a new dictionary

            ' The margins reserved are 40 across and 100 down from the printable area.
            Dim availableWidth As Integer = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width) - 40
            Dim availableHeight As Integer = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Height) - 100

            Dim currentPageNumber As Integer = 0                         ' Keep the current page number.
            pages.Add(currentPageNumber, New pageDetails)

            Dim columnCount As Integer = 0
            ' The running width starts at column 0's width before column 0 is added. Example: with
            ' 100-pixel columns and 360 available, page 0 takes 2 columns (200, 300), and column 2
            ' (400) starts page 1.
            Dim columnPixels As Integer = grid.Columns(0).Width
            'create pages for the dgv according to its columns, go across the columns first
            For col = 0 To grid.Columns.Count - 1
                If columnPixels + grid.Columns(col).Width < availableWidth Then                             ' this column fits!
                    columnPixels += grid.Columns(col).Width                                                 ' add on its width to the current width
                    columnCount += 1                                                                        ' and add the column
                Else                                                                                        ' doesn't fit
                    pages(currentPageNumber) = New pageDetails With {.columns = columnCount,
                                                                 .rows = 0,
                                                                 .startCol = pages(currentPageNumber).startCol}
                    columnPixels = grid.Columns(col).Width                                                  ' new page, so reset the current width
                    columnCount = 1                                                                         ' and set columnCount to 1
                    currentPageNumber += 1                                                                  ' increment the page number

                    pages.Add(currentPageNumber, New pageDetails With {.startCol = col})                    ' add the new page to the collection
                End If

                ' A final page that never hit the Else branch still has 0 columns and gets its
                ' count here.
                If col = grid.Columns.Count - 1 Then                                                        'at last column
                    'add missing col.count
                    If pages(currentPageNumber).columns = 0 Then
                        pages(currentPageNumber) = New pageDetails With {.columns = columnCount,
                                                                         .rows = 0,
                                                                         .startCol = pages(currentPageNumber).startCol}
                    End If
                End If

            Next 'col


            ' The dictionary always holds key 0, so Max is safe. Example: keys 0 to 2 give 3 pages
            ' wide.
            Dim maxPageNumber As Integer = pages.Keys.Max
            maxPagesWide = maxPageNumber + 1

            currentPageNumber = 0
            Dim thisRow As Integer = 0
            ' The first band reserves 100 extra beyond the first row. Later bands reset to the
            ' header height instead.
            Dim rowHeight As Integer = grid.Rows(0).Height + 100

            'next deal with pages going down
            For row = 0 To grid.Rows.Count - 1 'create pages for the dgv according to its rows, go down the rows first
                If rowHeight + grid.Rows(row).Height < availableHeight Then 'this row fits!
                    rowHeight += grid.Rows(row).Height 'add on its height to the current height
                    thisRow += 1 'and add the row
                Else 'doesn't fit
                    pages(currentPageNumber) = New pageDetails With {.columns = pages(currentPageNumber).columns,
                                                                     .rows = thisRow,
                                                                     .startCol = pages(currentPageNumber).startCol,
                                                                     .startRow = pages(currentPageNumber).startRow} 'now fill in the rows of the page just completed
                    ' When a band is closed, its sibling column pages get the same row count. They
                    ' also get the start row of the band's first page.
                    For i As Integer = 1 To (maxPagesWide - 1) 'if this page is 2 wide, add an extra page for this as well
                        pages(currentPageNumber + i) = New pageDetails With {.columns = pages(currentPageNumber + i).columns,
                                                                             .rows = thisRow,
                                                                             .startCol = pages(currentPageNumber + i).startCol,
                                                                             .startRow = pages(currentPageNumber).startRow}
                    Next
                    ' Pages are keyed row by row across the grid. Column page c of row band k is
                    ' key k * maxPagesWide + c. With 3 pages wide, band 1 uses keys 3, 4 and 5.
                    currentPageNumber += maxPagesWide 'increment the page number by the width

                    For c = 0 To maxPagesWide - 1

                        ' A new band copies its column split from band 0 (keys 0 to maxPagesWide -
                        ' 1). Every band then shows the same columns in the same order.
                        pages.Add(currentPageNumber + c, New pageDetails With {.columns = pages(c).columns,
                                                            .rows = 0,
                                                            .startCol = pages(c).startCol,
                                                          .startRow = row}) 'add the new page to the collection
                    Next
                    rowHeight = grid.ColumnHeadersHeight + grid.Rows(row).Height 'reset the row height
                    thisRow = 1 'and set row Count to 1
                End If

                ' Open pages of the last band are closed at the last grid row.
                If row = grid.Rows.Count - 1 Then 'at last row
                    'complete last rows
                    For lr As Integer = 0 To maxPagesWide - 1
                        ' Only pages that were not closed by a page break take the rows counted so
                        ' far.
                        If pages(currentPageNumber + lr).rows = 0 Then
                            pages(currentPageNumber + lr) = New pageDetails With {.columns = pages(currentPageNumber + lr).columns,
                                                                     .rows = thisRow,
                                                                     .startCol = pages(currentPageNumber + lr).startCol,
                                                                     .startRow = pages(currentPageNumber + lr).startRow}
                        End If
                    Next
                End If

            Next 'row
            ' Every band adds exactly maxPagesWide pages, so this division has no remainder.
            maxPagesTall = pages.Count \ maxPagesWide
            grid = Nothing

        Else 'window is graphic do nothing

        End If

        ' Reset on every job so document printing starts at character 0.
        iFirstCharOnPage = 0

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If bPrintRVPic Then 'graphic
            ' Prints the grid as drawn at its current on-screen size, on a single page.
            Dim picture As New Bitmap(frmRamViewer.dgRamViewer.Width, frmRamViewer.dgRamViewer.Height)
            frmRamViewer.dgRamViewer.DrawToBitmap(picture, New Rectangle(0, 0, frmRamViewer.dgRamViewer.Width, frmRamViewer.dgRamViewer.Height))

            e.Graphics.DrawImage(picture, 0, 0)
            picture.Dispose()

        ElseIf bPrintRVTxt Then 'text
            Dim grid As DataGridView = frmRamViewer.dgRamViewer
            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            Dim pixelX As Integer = grid.RowHeadersWidth                                        ' after row headers
            Dim pixelY As Integer = 50
            Dim cellpos As Rectangle
            Static iStartPage As Integer = 0                                                    'Determine whether to print again

            ' iStartPage is Static, so it survives between PrintPage calls. Each call draws one
            ' page and then returns with HasMorePages set. It goes back to 0 on the last page, so
            ' the next job starts at page 0.
            For page = iStartPage To pages.Count - 1                                    '  top of the page structure

                cellpos = New Rectangle(pixelX, pixelY, grid.Columns(0).Width, grid.ColumnHeadersHeight)    ' horiz reset on new line
                pixelY += grid.ColumnHeadersHeight                                              '  move down
                'draw column headings
                For col = pages(page).startCol To pages(page).startCol + pages(page).columns - 1
                    cellpos = New Rectangle(pixelX, pixelY, grid.Columns(col).Width, grid.ColumnHeadersHeight)
                    e.Graphics.FillRectangle(SystemBrushes.ControlLight, cellpos)
                    e.Graphics.DrawRectangle(Pens.Black, cellpos)
                    e.Graphics.DrawString(grid.Columns(col).HeaderCell.Value.ToString, grid.Font, _
                    Brushes.Black, cellpos, sf)
                    pixelX += grid.Columns(col).Width
                Next 'col
                pixelY += cellpos.Height
                pixelX += grid.RowHeadersWidth
                For row = pages(page).startRow To pages(page).startRow + pages(page).rows - 1
                    pixelX = grid.RowHeadersWidth
                    For col = pages(page).startCol To pages(page).startCol + pages(page).columns - 1

                        cellpos = New Rectangle(pixelX, pixelY, grid.Columns(col).Width, grid.Rows(row).Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellpos)
                        e.Graphics.DrawString(frmRamViewer.dgRamViewer.Item(col, row).Value.ToString, grid.Font, _
                              Brushes.Black, cellpos, sf)
                        pixelX += grid.Columns(col).Width

                    Next 'col
                    pixelY += grid.Rows(row).Height
                Next 'row

                '  need to get the next page and go through logic
                If page <> pages.Count - 1 Then
                    iStartPage = page + 1                                           ' to print again, increment page
                    e.HasMorePages = True                                           ' signal to print again
                    Exit Sub
                Else
                    iStartPage = 0                                                              'don't print again
                End If
            Next 'page

            grid = Nothing

        Else
            If ActiveWindow.Type = WinType.Document Then 'document

                With CTLe(ActiveWindow.Pointer).rtbEditor
                    ' FormatRange returns the index of the first character that did not fit. Pages
                    ' continue until that reaches TextLength.
                    iFirstCharOnPage = .FormatRange(False, e, iFirstCharOnPage, .TextLength)
                    If iFirstCharOnPage < .TextLength Then
                        e.HasMorePages = True
                    Else
                        e.HasMorePages = False
                    End If
                End With

            Else 'window is comms window no print action

            End If
        End If
    End Sub

    Private Sub PrintDocument1_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ' Runs once after the last page, which is why it is not in PrintPage.
        CTLe(iActiveDoc).rtbEditor.FormatRangeDone()
        ' The flags are cleared after every job, including preview rendering. A later print
        ' without a menu choice then takes the document path.
        bPrintRVPic = False
        bPrintRVTxt = False
    End Sub

    ' If this is a communications window, determine where to upload the file to
    Friend Function Find_SrcDst_Ptr(ByVal strWin As String) As ACTIVEWIN
        Dim Win_Ptr As Integer
        Dim chPos As Integer
        Dim strName As String
        With Find_SrcDst_Ptr
            ' The name starts 2 characters after ": ". If ": " is missing, InStr gives 0 and this
            ' becomes 2.
            Win_Ptr = InStr(strWin, ": ") + 2 '  Sending window name
            ' If no name follows, the function returns without assigning a result.
            If Win_Ptr < strWin.Length Then
                ' Searches the whole text, not only after the name start.
                chPos = InStr(1, strWin, " ::")
                If chPos > 0 Then
                    strName = Mid(strWin, Win_Ptr, chPos - Win_Ptr)
                Else
                    strName = Mid(strWin, Win_Ptr)
                End If
                ' Drops the last two characters whenever a "*" appears anywhere. Example:
                ' "prog.mxt *" becomes "prog.mxt".
                If InStrRev(strName, "*") > 0 Then strName = Mid(strName, 1, strName.Length - 2) 'Remove any unsaved symbol (*)
                Find_SrcDst_Ptr = FindWindow(strName) ' find the window info
            End If
        End With
    End Function
    ' Find window on window list box
    Friend Function FindWindow(ByVal strWin As String) As ACTIVEWIN
        Dim strfilename As String
        FindWindow = New ACTIVEWIN
        With FindWindow     'LB is all the window names
            ' Windows is scanned from 1 to WindowCt. The first exact, case-sensitive match wins.
            ' With no match, the result is never assigned.
            For Win_Ptr = 1 To WindowCt
                strfilename = Windows(Win_Ptr).Name
                If strfilename = strWin Then 'if it is there then point to it and get the pointer value 
                    .Pointer = Windows(Win_Ptr).Pointer
                    .WinPtr = Win_Ptr
                    .Type = Windows(Win_Ptr).Type
                    .Name = strfilename
                    Exit For
                End If
            Next
        End With
    End Function

    Private Sub Upload(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Doc As New ACTIVEWIN
        strFrom = "" : strTo = "" ' Init the source & destination window names
        Dim strWin As String = sender.text
        bUpLd = True ' Set the flag to indicate upload/download

        ' The menu text decides direction. "From: " means the text came from a port window, "To: "
        ' means it is going to one.
        Dim src_ptr As Integer = InStr(strWin, "From: ")
        Dim dst_ptr As Integer = InStr(strWin, "To: ")
        If src_ptr > 0 Then 'uploaded from serial port communications window
            Doc = Find_SrcDst_Ptr(strWin)
            iActvCom = Doc.Pointer
            strFrom = Doc.Name
            strTo = NE(iActiveDoc).Text
            iActvDoc = iActiveDoc                       'Send to same window
        ElseIf dst_ptr > 0 Then   'to port (we have a file name)
            ' Searches for "File..." only from the "To: " position onward.
            If InStr(dst_ptr, strWin, "File...") > 0 Then 'to file: check if file has been selected in the download menu
                'if not ask for one
                If drGet_File(1, 7, strSrcDestFile) = DialogResult.Yes Then 'UPLOAD
                    strFrom = ANSI_Win(iActiveCom).Window.Name
                Else
                    Exit Sub
                End If
            Else 'window has been selected
                Doc = Find_SrcDst_Ptr(strWin) ' find the window info
                iActvDoc = Doc.Pointer
                strTo = Doc.Name
            End If
            ' Set after both branches, so the active port is always the source here.
            strFrom = ANSI_Win(iActiveCom).Window.Name             'The source is the serial comm port
            iActvCom = iActiveCom                                  'This is the port upload on
        End If
        ' The transfer reads strFrom, strTo, iActvCom, iActvDoc and bUpLd, so all must be set
        ' before this call.
        frmUpDnLoad.ShowDialog(Me) ' Open the file transfer dialog and transfer file
        frmUpDnLoad.Dispose()
    End Sub

    Private Sub Download(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Doc As New ACTIVEWIN
        strFrom = "" : strTo = "" ' Init the source & destination window names
        Dim strWin As String : strWin = sender.text 'get the selected window
        bUpLd = False ' Set the flag to indicate download

        Dim src_ptr As Integer = InStr(strWin, "From: ")
        Dim dst_ptr As Integer = InStr(strWin, "To: ")
        'source from serial port to file or window
        If InStr(strWin, "From: ") > 0 Then 'go to this if serial port
            ' Searches for "File..." only from the "From: " position onward.
            If InStr(src_ptr, strWin, "File...") > 0 Then
                'if not ask for one
                If drGet_File(2, 7, strSrcDestFile) = DialogResult.Yes Then 'DOWNLOAD 
                    strTo = ANSI_Win(iActiveCom).Window.Name
                    iActvCom = iActiveCom
                Else
                    Exit Sub
                End If
            Else 'destination is a window so find info on it
                ' If a port window is active, the named window is the source and the active port
                ' the destination. Otherwise the active window is the source and the named one the
                ' port.
                If ActiveWindow.Type = WinType.CommPort Then
                    Doc = Find_SrcDst_Ptr(strWin) ' find the window info
                    strFrom = Doc.Name
                    iActvDoc = Doc.Pointer
                    strTo = ANSI_Win(iActiveCom).Window.Name
                    iActvCom = iActiveCom
                Else
                    strFrom = ActiveWindow.Name
                    Doc = Find_SrcDst_Ptr(strWin)
                    strTo = Doc.Name
                    iActvCom = Doc.Pointer
                End If
            End If

        ElseIf InStr(strWin, "To: ") > 0 Then 'source is a window so it points to the serial port
            Doc = Find_SrcDst_Ptr(strWin) ' find the comm win info
            iActvCom = Doc.Pointer
            strTo = Doc.Name 'the name of the communications window this goes to
            strFrom = ActiveWindow.Name
            iActvDoc = iActiveDoc 'the name of the document window
        End If
        frmUpDnLoad.ShowDialog(Me) 'NOW do the transfer
        frmUpDnLoad.Dispose()
    End Sub

End Class
