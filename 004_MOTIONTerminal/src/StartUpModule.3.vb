' Sets up the file dialogs for program, capture, upgrade and preference files, and prompts to save
' a changed editor document after backing up the file on disk. It also copies editor view settings
' and terminal window settings from a source record into a destination. SetupDialog reads shared
' state (iActiveCom, iActiveDoc, ANSI_Win, Doc_Win, strCAPT_FileName, strUpgd_File, bFactory), so
' the active terminal or document must be selected before it is called. QuerySaveEdit calls
' Backup_File before it overwrites an existing file, so the earlier content is kept under a .bak
' name.
Imports System.IO
Partial Friend Module StartUpModule
    '
    '
    ' indicates which is the active MDI window with focus
    '
    '--------------------- global variables for file operations ---------------------------

#Region "    ' dialog setup module "
    ''' <summary>
    ''' Dialog is late-bound, so it accepts any object with Title, DefaultExt, FileName, FilterIndex
    ''' and Filter members. The program-file defaults are set first, and each iDest case overrides
    ''' only what it needs. An iDest not listed below keeps the defaults. FilterIndex is 1-based
    ''' over the filter pairs: 1 .ixt, 2 .mxt, 3 .axt, 4 .ast, 5 .lxt, 6 all program files, 7 .txt,
    ''' 8 all files.
    ''' </summary>
    Friend Sub SetupDialog(ByVal Dialog As Object, ByVal iDest As Integer, ByVal strFileName As String)
        With Dialog
            .Title = "Select Program File"
            .DefaultExt = ".ixt"
            .filename = strFileName
            .FilterIndex = 1
            ' default filter
            .Filter = "LMD Files(*.ixt)|*.ixt|CyriRio Files(*.mxt)|*.mxt|" & _
            "ASDrive Files(*.axt)|*.axt|MAMs Files(*.ast)|*.ast|uLYNX Files(*.lxt)|*.lxt|" & _
            "All Program Files (*.ixt;*.mxt;*.axt;*.ast;*.lxt)|*.ixt;*.mxt;*.axt;*.ast;*.lxt|" & _
            "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            '---------------------
            Select Case iDest
                ' Capture file: strFileName is ignored in favour of the stored capture name, and
                ' the dialog opens on the Text filter, which is entry 7.
                Case 1
                    .FileName = strCAPT_FileName
                    .Title = "Select Capture File"
                    .DefaultExt = ".txt"
                    .FilterIndex = 7
                Case 7
                    .FileName = strFileName
                    ' The active terminal's device code picks the extension and filter entry. A
                    ' device code not listed here keeps the .ixt and index 1 defaults set above.
                    Select Case ANSI_Win(iActiveCom).Device
                        Case MAMs
                            .DefaultExt = ".ast"
                            .FilterIndex = 4
                        Case 6
                            .DefaultExt = ".mxt"
                            .FilterIndex = 2
                        Case 5
                            .DefaultExt = ".axt"
                            .FilterIndex = 3
                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                        Case 8
                            .DefaultExt = ".lxt"
                            .FilterIndex = 5
                    End Select
                Case 5
                    ' Unlike cases 6 and 7, this case takes both the name and the device from the
                    ' active editor document rather than from the terminal.
                    .FileName = Doc_Win(iActiveDoc).Name
                    Select Case Doc_Win(iActiveDoc).Device
                        Case 6
                            .DefaultExt = ".mxt"
                            .FilterIndex = 2
                        Case 5
                            .DefaultExt = ".axt"
                            .FilterIndex = 3
                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                        Case MAMs
                            .DefaultExt = ".ast"
                            .FilterIndex = 4
                        Case 8
                            .DefaultExt = ".lxt"
                            .FilterIndex = 5
                    End Select
                Case 6
                    .FileName = strFileName
                    Select Case ANSI_Win(iActiveCom).Device
                        Case 6
                            .DefaultExt = ".mxt"
                            .FilterIndex = 2
                        Case 5
                            .DefaultExt = ".axt"
                            .FilterIndex = 3
                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                        Case MAMs
                            .DefaultExt = ".ast"
                            .FilterIndex = 4
                        Case 8
                            .DefaultExt = ".lxt"
                            .FilterIndex = 5
                    End Select
                ' Plain text file with the caller's name; the dialog opens on entry 7.
                Case 2
                    .DefaultExt = ".txt"
                    .FilterIndex = 7
                    .FileName = strFileName
                ' Upgrade files: the title depends on the terminal device, with codes other than 6
                ' and 5 getting the LMDxx title. The whole filter string is replaced here, so the
                ' FilterIndex of 1 left from the defaults selects the single upgrade entry.
                Case 4
                    Select Case ANSI_Win(iActiveCom).Device
                        Case 6
                            .Title = "Select CyriRio Upgrade File"

                        Case 5
                            .Title = "Select ASDrive Upgrade File"
                        Case Else
                            .Title = "Select LMDxx Upgrade File"

                    End Select
                    .DefaultExt = ".lmd"
                    ' In factory mode every upgrade type is offered. Otherwise device codes 1 to 4
                    ' see .sem, .lmd and .lmm, and any other code sees only .velleno.
                    If bFactory Then
                        .Filter = "UPGRADE Files (*.sem;*.velleno;*.hex;*.mot)|*.sem;*.velleno;*.hex;*.mot"
                    Else
                        Select Case ANSI_Win(iActiveCom).Device
                            Case 1, 2, 3, 4
                                .filter = "UPGRADE Files (*.sem;*.lmd;*.lmm)|*.sem;*.lmd;*.lmm"
                            Case Else
                                .Filter = "UPGRADE Files (*.velleno)|*.velleno"
                        End Select

                    End If
                    .FileName = strUpgd_File
                ' Preferences also replace the filter with one entry, which the inherited
                ' FilterIndex of 1 selects.
                Case 3
                    .FileName = strFileName
                    .Title = "Select Motion Terminal Preferences File"
                    .DefaultExt = ".ltmx"
                    .Filter = "Preference Files (*.ltmx;*.ltm)|*.ltmx;*.ltm"
            End Select
        End With
    End Sub
#End Region

    '
    'save changes if document changes
    Friend Sub QuerySaveEdit(ByVal iDocPtr As Integer, ByVal strFileName As String)
        Dim iAns As MsgBoxResult
        ' Every failure here, including a bad index or a failed save, is passed to the caller, so
        ' an unsaved document is not taken as saved.
        On Error GoTo 0
        ' The prompt appears only when the document's Changed flag is set. This routine never
        ' clears that flag, even after a save.
        If Doc_Win(iDocPtr).Changed Then
            iAns = MDMsgBox("Save changes to Document?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Document Changed", False, "")
            If iAns = MsgBoxResult.Yes Then
                ' An existing file is first renamed to its .bak name by Backup_File, and then the
                ' editor text is written as plain text under the original name.
                If File.Exists(strFileName) Then
                    Backup_File(strFileName)
                    Call CTLe(iDocPtr).rtbEditor.SaveFile(strFileName, RichTextBoxStreamType.PlainText)
                Else
                    ' When no file exists yet, a name is requested through drGet_File, and the
                    ' text is saved only if that call returns DialogResult.Yes.
                    If drGet_File(1, 5, strFileName) = System.Windows.Forms.DialogResult.Yes Then Call CTLe(iDocPtr).rtbEditor.SaveFile(strFileName, RichTextBoxStreamType.PlainText)

                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    '
    Friend Sub Backup_File(ByRef strFile As String)
        Dim iPtr As Short
        Dim strBuff As String
        ' Failures from Kill or Rename are skipped silently, so a backup that fails does not stop
        ' the caller's save that follows.
        On Error Resume Next
        '
        If strFile.Length > 0 Then
            '
            If File.Exists(strFile) Then
                '
                If InStr(1, strFile, ".") > 0 Then
                    ' Scans backwards, so the first position where InStr finds a dot at or after
                    ' iPtr is the last dot. For "prog.ixt" (length 8), positions 8, 7 and 6 find
                    ' nothing, position 5 matches, and Mid$ keeps "prog.", giving "prog.bak".
                    For iPtr = Len(strFile) To 1 Step -1
                        If InStr(iPtr, strFile, ".") > 0 Then
                            '
                            strBuff = Mid$(strFile, 1, iPtr) & "bak"
                            ' create a back file and overwrite it
                            If File.Exists(strBuff) Then Kill(strBuff)
                            'save to backup file
                            Rename(strFile, strBuff)
                            ' Leaves after the first match, so only the extension after the last
                            ' dot is replaced.
                            Exit Sub
                        End If
                    Next
                    '
                Else
                    'save to backup file
                    Rename(strFile, strFile & ".bak")
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    '

#Region " editor views "
    ''' <summary>
    ''' Applies one source window's settings to all five device editor views, so every device type
    ''' shares the same tab, font and colour styling.
    ''' </summary>
    Friend Sub Set_Views(ByRef SRCVW As EDITOR_WINDOW)
        Set_View(CYRIRIOView, SRCVW)
        Set_View(ASDRIVEView, SRCVW)
        Set_View(MAMsView, SRCVW)
        Set_View(LMDView, SRCVW)
        Set_View(LYNXView, SRCVW)

    End Sub
    '
    '
    Friend Sub Set_View(ByRef VIEW As EDITOR_WINDOW, ByRef vwSRC As EDITOR_WINDOW)
        ' Copies field by field. If an exception occurs partway, the fields already assigned stay
        ' changed, and the error text is shown in a message box instead of being passed to the
        ' caller.
        Try
            With VIEW
                .CmtStrt = vwSRC.CmtStrt
                .TabSize = vwSRC.TabSize
                .TabEn = vwSRC.TabEn
                .AIndnt = vwSRC.AIndnt
                .Font.Font = vwSRC.Font.Font
                .Font.Size = vwSRC.Font.Size
                .Italic = vwSRC.Italic
                .Bold = vwSRC.Bold
                .ForeColor = vwSRC.ForeColor
                .BackColor = vwSRC.BackColor
                .VarFGnd = vwSRC.VarFGnd
                .VarBGnd = vwSRC.VarBGnd
                .VarItalic = vwSRC.VarItalic
                .VarBold = vwSRC.VarBold
                .CmtFGnd = vwSRC.CmtFGnd
                .CmtBGnd = vwSRC.CmtBGnd
                .CmtItalic = vwSRC.CmtItalic
                .CmtBold = vwSRC.CmtBold
                .KWdFGnd = vwSRC.KWdFGnd
                .KWdBGnd = vwSRC.KWdBGnd
                .KWdItalic = vwSRC.KWdItalic
                .KWdBold = vwSRC.KWdBold
                .NumFGnd = vwSRC.NumFGnd
                .NumBGnd = vwSRC.NumBGnd
                .NumItalic = vwSRC.NumItalic
                .NumBold = vwSRC.NumBold
                .TxtFGnd = vwSRC.TxtFGnd
                .TxtBGnd = vwSRC.TxtBGnd
                .TxtItalic = vwSRC.TxtItalic
                .TxtBold = vwSRC.TxtBold
                .SymFGnd = vwSRC.SymFGnd
                .SymBGnd = vwSRC.SymBGnd
                .SymItalic = vwSRC.SymItalic
                .SymBold = vwSRC.SymBold
                .BrkFGnd = vwSRC.BrkFGnd
                .BrkBGnd = vwSRC.BrkBGnd
                .BrkNFGnd = vwSRC.BrkNFGnd
                .BrkNBGnd = vwSRC.BrkNBGnd
                .ExPtFGnd = vwSRC.ExPtFGnd
                .ExPtBGnd = vwSRC.ExPtBGnd
            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub
#End Region
    '
    Friend Sub Set_Term(ByRef ANSI As VELLENO_ANSI_WINDOW, ByRef awSRC As VELLENO_ANSI_WINDOW)
        Dim iPtr As Integer
        ANSI.Window.State = awSRC.Window.State
        ANSI.Window.Top = awSRC.Window.Top
        ANSI.Window.Left = awSRC.Window.Left
        ANSI.Window.Height = awSRC.Window.Height
        ANSI.Window.Width = awSRC.Window.Width
        ANSI.Window.WinPtr = awSRC.Window.WinPtr
        ANSI.Window.Name = awSRC.Window.Name
        ANSI.Window.Pgm = awSRC.Window.Pgm
        ANSI.Window.Device = awSRC.Window.Device
        ANSI.Window.LMD_Device = awSRC.Window.LMD_Device
        ANSI.Window.WatchCt = awSRC.Window.WatchCt
        ' ReDim gives an upper bound of WatchCt, so the array holds WatchCt + 1 entries. The loop
        ' copies indices 0 through WatchCt. When WatchCt is 0 the loop is skipped and one default
        ' entry is left.
        ReDim ANSI.Window.WatchList(awSRC.Window.WatchCt)
        If awSRC.Window.WatchCt > 0 Then
            For iPtr = 0 To awSRC.Window.WatchCt
                ANSI.Window.WatchList(iPtr).Name = awSRC.Window.WatchList(iPtr).Name
                ANSI.Window.WatchList(iPtr).Value = awSRC.Window.WatchList(iPtr).Value
                ANSI.Window.WatchList(iPtr).EditWin = awSRC.Window.WatchList(iPtr).EditWin

            Next
        End If
        ANSI.Window.Changed = awSRC.Window.Changed
        ANSI.Window.NewDoc = awSRC.Window.NewDoc
        ANSI.WinPtr = awSRC.WinPtr
        ANSI.Font.Font = awSRC.Font.Font
        ANSI.Font.Size = awSRC.Font.Size
        ANSI.Font.Bold = awSRC.Font.Bold
        ANSI.Font.Italic = awSRC.Font.Italic
        ANSI.TabSize = awSRC.TabSize
        ANSI.ForeColor = awSRC.ForeColor
        ANSI.BackColor = awSRC.BackColor
        ANSI.AutoName = awSRC.AutoName
        ANSI.ScrollBars = awSRC.ScrollBars
        ANSI.ScrollRows = awSRC.ScrollRows
        ANSI.WordWrap = awSRC.WordWrap
        ANSI.BlockCursor = awSRC.BlockCursor
        ANSI.Port = awSRC.Port
        ANSI.Connected = awSRC.Connected
        ANSI.Settings = awSRC.Settings
        ANSI.TranslateCR = awSRC.TranslateCR
        ANSI.CRTranslate = awSRC.CRTranslate
        ANSI.ControlHEX = awSRC.ControlHEX
        ANSI.NotCRLF = awSRC.NotCRLF
        ANSI.DisplayHEX = awSRC.DisplayHEX
        ANSI.RTSActive = awSRC.RTSActive
        ANSI.DTRActive = awSRC.DTRActive
        ANSI.CharMode = awSRC.CharMode
        ANSI.CharDelay = awSRC.CharDelay
        ANSI.LineDelay = awSRC.LineDelay
        ANSI.TCP_LineDelay = awSRC.TCP_LineDelay
        ANSI.Device = awSRC.Device
        ANSI.CANEnabled = awSRC.CANEnabled
        ANSI.TCPIPEnabled = awSRC.TCPIPEnabled
        ANSI.NICIPAddress = awSRC.NICIPAddress
        ANSI.IPAddress = awSRC.IPAddress
        ANSI.FKey_En = awSRC.FKey_En
        ANSI.FButtons = awSRC.FButtons
        ANSI.FuncGrp = awSRC.FuncGrp
        ANSI.FuncGrpCt = awSRC.FuncGrpCt
        ' Clone gives the destination its own array of group names, so replacing an element in one
        ' array does not change the other.
        ANSI.FuncGrpName = CType(awSRC.FuncGrpName.Clone(), String())

        ' The upper bound is FuncGrpCt * 10, so there are ten keys per group plus one extra slot.
        ' The loop copies indices 0 to FuncGrpCt * 10 - 1; with 3 groups, 31 slots exist, 30 are
        ' copied and slot 30 keeps its new default.
        ReDim ANSI.FuncKey(awSRC.FuncGrpCt * 10)
        For iPtr = 0 To awSRC.FuncGrpCt * 10 - 1
            ANSI.FuncKey(iPtr) = New VELLENO_FUNC_KEY
            ANSI.FuncKey(iPtr) = awSRC.FuncKey(iPtr)
        Next
        ' The repeat state is started fresh rather than copied from the source.
        ANSI.FuncRepeat = New VELLENO_FUNC_REPEAT
        ANSI.Time = awSRC.Time
    End Sub
    '
End Module
