' Loads the terminal's saved settings from its INI file into shared module globals and newly
' created window objects in one pass. ReadSetupInfo first reads the version key to choose divisors
' that rescale positions and sizes stored by older files. It then reads the main window setup, the
' Documents editor view, five syntax-coloured program views, the PGM_n document windows, the
' Comm_n communication windows with their function keys and the motion analyzer values, plus the
' RAM viewer and device settings when bFactory is set. Every read goes through a GetIni helper
' with a default, using the shared strSecName as the current section, and any runtime error shows
' a message and resumes at the next statement.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module INI_Routines

    '===================================================================
    ' NAME: ReadSetupInfo
    ' DESC: This routine will read in information for the setupdlg
    '       box from the init file
    ' Date: February 11, 1998
    '===================================================================
    Friend Sub ReadSetupInfo()
        ' Ct indexes the PGM_n and Comm_n sections, Dev holds a window state before it is
        ' range-checked, Ax walks watch entries and function keys, and FNums is used only to probe
        ' the F100 key.
        Dim Ct As Integer
        Dim Dev As Integer
        Dim Ax As Integer
        ' Horz and Vert divide every stored left/top and width/height read through them, so values
        ' from old files scale down; X divides only the FGroup value of each communication window.
        Dim Horz As Long
        Dim Vert As Long
        Dim X As Long
        Dim FNums As String

        'Init some basic values
        Horz = 1 'Reduce Left value by 1
        Vert = 1 'Reduce Top by 1
        ' Starting at 1 makes the divisions no-ops for current files; a major version other than
        ' 4, 904 or 5 also leaves them at 1.
        X = 1

        ' Any error from here on jumps to NoInfoFileFound, which shows a message and resumes after
        ' the failing statement, so the remaining settings still load.
        On Error GoTo NoInfoFileFound
        ' Assigned ahead of every GetIni call in this routine, since those calls pass only a
        ' section and a key.
        strIniFileName = strINI_FileName

        ' strSecName is shared state reassigned before each block; a read added to a block must
        ' come after that block sets its section.
        strSecName = "VELLENO Terminal VERSION"
        ' An empty result means the key is absent, and that case gets the same divisors as a 4.x
        ' file.
        Dim strTempComp As String = GetIniString(strSecName, "Ver", "")

        If strTempComp = "" Then
            'The INI file is older than 4.0
            Horz = 15 'Reduce Left value by 15
            Vert = 13 'Reduce Top by 13
            X = 10   'Reduce Widths by 10
        Else
            ' The major number is the text before the first dot: "5.02" gives Mid(...,1,1) = "5"
            ' and Val 5, while "4.10" gives 4 and picks the 15/13/10 divisors. A version with no
            ' dot makes InStr return 0 and Mid get a length of -1, which raises an error and goes
            ' to the handler.
            Select Case Val(Mid(strTempComp, 1, InStr(strTempComp, ".") - 1))
                ' 904 shares the older-layout divisors with 4.
                Case 4, 904
                    Horz = 15 'Reduce Left value by 15
                    Vert = 13 'Reduce Top by 13
                    X = 10   'Reduce Widths by 10
                ' Version 5 sets the same values as the initial defaults, so stored values are
                ' used unchanged.
                Case 5
                    Horz = 1 'Reduce Left value by 1
                    Vert = 1 'Reduce Top by 1
                    X = 1
            End Select
        End If

        ' Setup feeds the main form and global flags; only the window state is pushed to the form
        ' here, while left, top and size are kept in globals.
        strSecName = "Setup"
        With frmVELLENOTerminal
            iSEMTerm_WindowState = GetIniInt(strSecName, "State", 0)
            ' Applies the state straight to frmVELLENOTerminal, unlike the geometry values below
            ' which are only stored.
            .WindowState = iSEMTerm_WindowState
            ' Example for an old file: Left=3000 gives 3000 / 15 = 200; when the key is missing
            ' the -1 default is divided as well.
            lSEMTerm_Left = GetIniLng(strSecName, "Left", -1) / Horz
            lSEMTerm_Top = GetIniLng(strSecName, "Top", -1) / Vert
            ' The defaults are multiplied by the same divisor so they come back unchanged: 1024 *
            ' 15 / 15 = 1024 wide and 768 * 13 / 13 = 768 high.
            lSEMTerm_Width = GetIniLng(strSecName, "Width", (1024 * Horz)) / Horz
            lSEMTerm_Height = GetIniLng(strSecName, "Height", (768 * Vert)) / Vert
            iSEMTerm_Full_Name = GetIniInt(strSecName, "FullName", 0)
            ' Defaults of -1 here and in the GetIniBol calls follow the VB convention that True is
            ' -1, so these options are on when their key is missing.
            iSEMTerm_Use_FileName = GetIniInt(strSecName, "UseFileName", -1)
            iSEMTerm_Rem_FileHistory = GetIniInt(strSecName, "RemFileHistory", -1)
            iSEMTerm_Max_FileHistory = GetIniInt(strSecName, "MaxFileHistoryCt", 5)
            iFile_History_Ct = 0 ' the history and its count come from the PGM_n sections below
            iRemDirectory = GetIniInt(strSecName, "RememberDir", 0)
            strLastDirectory = GetIniString(strSecName, "LastDir", "")
            ' DocCt and CommCt are the upper bounds of inclusive loops below, so the default of 1
            ' creates two document windows and two communication windows.
            iDoc_Ct = GetIniInt(strSecName, "DocCt", 1)
            iComm_Ct = GetIniInt(strSecName, "CommCt", 1)
            bShowBaudChange = GetIniBol(strSecName, "ShowBaudChange", -1)
            ' The previously active window is restored from a type and an index, both 0 when
            ' absent.
            PreviousActiveWindow.Type = GetIniInt(strSecName, "AW_Type", 0)
            PreviousActiveWindow.Pointer = GetIniInt(strSecName, "AW_Ptr", 0)
            bHideToolBar = GetIniBol(strSecName, "HT", 0)
            bHideGreenPnl = GetIniBol(strSecName, "HG", 0)
            bHideStatusBar = GetIniBol(strSecName, "HS", 0)
            ' Opacity is read as text and converted on assignment, which Option Strict Off
            ' permits; the default text is "1.0".
            dOpacity = GetIniString(strSecName, "Opacity", "1.0")
        End With

        ' Each call replaces TXTView with a new object, so nothing from an earlier read survives.
        TXTView = New EDITOR_WINDOW
        ' The font object is created separately because every font setting below is written
        ' through .Font.
        TXTView.Font = New EDITOR_FONT
        With TXTView
            strSecName = "Documents"
            .Font.Font = GetIniString(strSecName, "Font", "Courier New")
            ' Size is read as a string and converted on assignment to the font property.
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            ' Unlike the program views, Documents turns tab insertion on by default (-1), uses
            ' Courier New and reads no syntax-category colours.
            .TabEn = GetIniBol(strSecName, "TabEn", -1)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            ' Colour path: the stored integer goes through iConvertVB6Color, Color.FromArgb(Int32)
            ' builds a colour from it, and FromArgb(255, colour) then forces full opacity whatever
            ' the top byte held.
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            ' The &HFFFFFF default is given in the same stored form as file values, so it passes
            ' through the same conversion.
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
        End With

        'Added 1/19/04
        DFLTView = New EDITOR_WINDOW
        DFLTView.Font = New EDITOR_FONT
        ' The five program views from here on read the same keys in the same order with the same
        ' defaults and differ only in the section they read.
        With DFLTView
            strSecName = "DFLT Settings"
            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            ' Tab insertion defaults off here, the reverse of the Documents section.
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            'Added to make backward compatible with LYNX v2.00
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            ' 32768 is the decimal form of &H8000, in the same stored colour form as the other
            ' defaults.
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            ' The four Brk colours are fixed and not read from the file, so editing the INI cannot
            ' change them; all five program views set the same four.
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            ' ExPt colours are read from the file with defaults &HFFFF00 and &H80, unlike the
            ' fixed Brk colours above.
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        ' LMD Programs uses the same key set and defaults as DFLT Settings.
        LMDView = New EDITOR_WINDOW
        LMDView.Font = New EDITOR_FONT
        With LMDView
            strSecName = "LMD Programs"
            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        ' The "MAI Programs" section loads into ASDRIVEView; the variable and section names
        ' differ, so searching by one will not find the other.
        ASDRIVEView = New EDITOR_WINDOW
        ASDRIVEView.Font = New EDITOR_FONT
        With ASDRIVEView
            strSecName = "MAI Programs"

            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        ' The "MDI Programs" section loads into CYRIRIOView.
        CYRIRIOView = New EDITOR_WINDOW
        CYRIRIOView.Font = New EDITOR_FONT
        With CYRIRIOView
            strSecName = "MDI Programs"

            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        ' The "MAM Programs" section loads into MAMsView.
        MAMsView = New EDITOR_WINDOW
        MAMsView.Font = New EDITOR_FONT
        With MAMsView
            strSecName = "MAM Programs"

            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        ' The "LYNX Programs" section loads into LYNXView, the last of the five program views.
        LYNXView = New EDITOR_WINDOW
        LYNXView.Font = New EDITOR_FONT
        With LYNXView
            strSecName = "LYNX Programs"

            'Default font is Lucida Console
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)
            .TabEn = GetIniBol(strSecName, "TabEn", 0)
            .AIndnt = GetIniBol(strSecName, "AIndent", -1)
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))))
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))))
            .Bold = GetIniBol(strSecName, "Bold", 0)
            .Italic = GetIniBol(strSecName, "Italic", 0)
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarFGnd", &HFF0000))))
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "VarBGnd", &HFFFFFF))))
            .VarBold = GetIniBol(strSecName, "VarBold", 0)
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtFGnd", 32768))))
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "CmtBGnd", &HFFFFFF))))
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdFGnd", 128))))
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "KWdBGnd", &HFFFFFF))))
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumFGnd", &H808000))))
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "NumBGnd", &HFFFFFF))))
            .NumBold = GetIniBol(strSecName, "NumBold", 0)
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtFGnd", &H800000))))
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "TxtBGnd", &HFFFFFF))))
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymFGnd", 200))))
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "SymBGnd", &HFFFFFF))))
            .SymBold = GetIniBol(strSecName, "SymBold", 0)
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)
            .BrkFGnd = System.Drawing.Color.White
            .BrkBGnd = System.Drawing.Color.Red
            .BrkNFGnd = System.Drawing.Color.Black
            .BrkNBGnd = System.Drawing.Color.Pink
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtFGnd", &HFFFF00))))
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(iConvertVB6Color(GetIniInt(strSecName, "ExPtBGnd", &H80))))
        End With

        'First get all new documents
        For Ct = 0 To iDoc_Ct
            ' ReDim Preserve grows the array by one slot each pass while keeping earlier windows;
            ' with iDoc_Ct = 1 it ends with indices 0 and 1.
            ReDim Preserve Doc_Win(Ct)
            Doc_Win(Ct) = New VELLENO_WINDOW
            With Doc_Win(Ct)
                Dim tempComp As String

                ' Format(Ct, "") turns the index into plain digits, so Ct = 2 reads section
                ' "PGM_2".
                strSecName = "PGM_" & Format(Ct, "")
                Dev = GetIniInt(strSecName, "State", 0)
                ' A negative stored state falls back to Normal; zero or positive values are passed
                ' through without a range check.
                If Dev >= 0 Then
                    .State = Dev
                Else
                    .State = System.Windows.Forms.FormWindowState.Normal
                End If
                ' Document geometry uses the same divisors as the main form; the default 400 by
                ' 600 size survives the division unchanged.
                .Left = GetIniLng(strSecName, "Left", 0) / Horz
                .Top = GetIniLng(strSecName, "Top", 0) / Vert
                .Width = GetIniLng(strSecName, "Width", (400 * Horz)) / Horz
                .Height = GetIniLng(strSecName, "Height", (600 * Vert)) / Vert
                ' PGM_0 is never entered into the file history, its name is not trimmed, and its
                ' default is "Program".
                If Ct = 0 Then
                    .Name = GetIniString(strSecName, "Name", "Program")
                Else
                    ' A missing Name in PGM_3 gives "Program3"; Trim removes surrounding spaces
                    ' before the name is stored.
                    tempComp = GetIniString(strSecName, "Name", "Program" & Format(Ct, ""))
                    .Name = Trim(tempComp)

                    ' Each later section overwrites iFile_History_Ct with its own index, so after
                    ' the loop it equals iDoc_Ct when iDoc_Ct is at least 1, and stays 0
                    ' otherwise.
                    iFile_History_Ct = Ct
                    ' Preserve keeps the names stored on earlier passes; slot 0 of strFile_History
                    ' is not written here.
                    ReDim Preserve strFile_History(Ct)
                    strFile_History(Ct) = .Name
                End If
                ' NewDoc is read as the text "0" by default and converted on assignment.
                .NewDoc = GetIniString(strSecName, "NewDoc", "0")

                .Device = GetIniInt(strSecName, "Device", 1)
                .LMD_Device = GetIniInt(strSecName, "LMDx", 1)

                ' Watch entries are 1-based: WatchCt = 2 reads WLName1, WLValue1, WLEWin1 and then
                ' the keys ending in 2; a count of 0 skips the loop and leaves WatchList as the
                ' new window left it.
                .WatchCt = GetIniInt(strSecName, "WatchCt", 0)
                For Ax = 1 To .WatchCt
                    ' Preserve keeps entries filled on earlier passes; index 0 is never filled by
                    ' this loop.
                    ReDim Preserve .WatchList(Ax)
                    .WatchList(Ax) = New WATCH
                    .WatchList(Ax).Name = GetIniString(strSecName, "WLName" & Format(Ax, ""), "")
                    .WatchList(Ax).Value = GetIniString(strSecName, "WLValue" & Format(Ax, ""), "0")
                    .WatchList(Ax).EditWin = GetIniInt(strSecName, "WLEWin" & Format(Ax, ""), 0)
                Next
            End With
        Next Ct

        'Now Get the Comm Windows
        For Ct = 0 To iComm_Ct
            ' Same growth pattern as Doc_Win; sections Comm_0 through Comm_ plus iComm_Ct are
            ' read, inclusive.
            ReDim Preserve ANSI_Win(Ct)
            ANSI_Win(Ct) = New VELLENO_ANSI_WINDOW
            strSecName = "Comm_" & Format(Ct, "")

            With ANSI_Win(Ct)
                ' State is handled as for documents but stored on the nested .Window.
                Dev = GetIniInt(strSecName, "State", 0)
                If Dev >= 0 Then
                    .Window.State = Dev
                Else
                    .Window.State = System.Windows.Forms.FormWindowState.Normal
                End If
                ' NewTerm goes through GetIniBol with a string default, which Option Strict Off
                ' converts.
                .Window.NewDoc = GetIniBol(strSecName, "NewTerm", "0")
                If Ct = 0 Then
                    .Window.Name = GetIniString(strSecName, "Name", "Terminal")
                Else
                    .Window.Name = GetIniString(strSecName, "Name", "Terminal" & Format(Ct, ""))
                End If
                ' The default Left of 405 places a fresh communication window 5 units right of a
                ' default document window at Left 0 and 400 wide; 405 * Horz / Horz returns 405
                ' for every divisor.
                .Window.Left = GetIniLng(strSecName, "Left", (405 * Horz)) / Horz
                .Window.Top = GetIniLng(strSecName, "Top", 0) / Vert
                .Window.Width = GetIniLng(strSecName, "Width", (400 * Horz)) / Horz
                .Window.Height = GetIniLng(strSecName, "Height", (600 * Vert)) / Vert

                ' Font settings are held per communication window, not in an EDITOR_WINDOW.
                .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")
                .Font.Size = GetIniString(strSecName, "Size", "8")
                .Font.Bold = GetIniBol(strSecName, "Bold", 0)
                .Font.Italic = GetIniBol(strSecName, "Italic", 0)

                .TabSize = GetIniInt(strSecName, "TabSize", 2)

                ' These colours keep the converted integer without the FromArgb and forced-alpha
                ' step used for the editor views.
                .ForeColor = iConvertVB6Color(GetIniInt(strSecName, "ForeColor", 0))
                .BackColor = iConvertVB6Color(GetIniInt(strSecName, "Backcolor", &HFFFFFF))

                .AutoName = GetIniBol(strSecName, "AutoName", -1)
                .ScrollBars = GetIniInt(strSecName, "ScrollBars", 3)
                ' ScrollRows is capped at 5000 only from above, so 0 or negative values pass
                ' through.
                .ScrollRows = GetIniInt(strSecName, "ScrollRows", 2000)
                If (.ScrollRows > 5000) Then .ScrollRows = 5000
                .WordWrap = GetIniBol(strSecName, "WordWrap", 0)
                .BlockCursor = GetIniInt(strSecName, "BlockCursor", 0)

                .Port = GetIniInt(strSecName, "Port", 33)
                .Connected = GetIniBol(strSecName, "Connected", 0)
                ' Settings uses the baud,parity,data bits,stop bits string form, defaulting to
                ' "9600,N,8,1".
                .Settings = GetIniString(strSecName, "Settings", "9600,N,8,1")
                .TranslateCR = GetIniInt(strSecName, "TranslateCR", 0)
                ' A stored -1 (VB True) is normalized to 1 here and in the three checks below, so
                ' these values end up 0 or positive; values above 1 are kept.
                If .TranslateCR < 0 Then .TranslateCR = 1
                .CRTranslate = GetIniInt(strSecName, "CRTranslate", 0)
                If .CRTranslate < 0 Then .CRTranslate = 1
                .ControlHEX = GetIniInt(strSecName, "ControlHEX", 0)
                If .ControlHEX < 0 Then .ControlHEX = 1
                .NotCRLF = GetIniInt(strSecName, "NotCRLF", 0)
                If .NotCRLF < 0 Then .NotCRLF = 1
                .DisplayHEX = GetIniInt(strSecName, "DisplayHEX", 0)
                If (.DisplayHEX < 0) Then .DisplayHEX = 1
                .RTSActive = GetIniBol(strSecName, "RTSActive", 0)
                .DTRActive = GetIniBol(strSecName, "DTRActive", 0)
                .CharDelay = GetIniLng(strSecName, "CharDelay", 0)
                .LineDelay = GetIniLng(strSecName, "LineDelay", 50)
                .TCP_LineDelay = GetIniLng(strSecName, "TCP_LineDelay", 100)
                .Device = GetIniInt(strSecName, "Device", 1)
                .CANEnabled = GetIniBol(strSecName, "CANInterface", 0)
                .TCPIPEnabled = GetIniBol(strSecName, "TCPIPEnabled", 0)
                .NICIPAddress = GetIniString(strSecName, "NICAddress", "")
                .IPAddress = GetIniString(strSecName, "TCPAddress", "")
                .FKey_En = GetIniBol(strSecName, "FKeyEn", -1)
                .FButtons = GetIniInt(strSecName, "FButtons", 10)
                ' Only this value is divided by X: an old file storing 10 gives 10 / 10 = 1, a
                ' current one keeps 10.
                .FuncGrp = GetIniInt(strSecName, "FGroup", 10) / X
                ' -1 marks a file that has no FGroupCt key.
                .FuncGrpCt = GetIniInt(strSecName, "FGroupCt", -1)
                If .FuncGrpCt = -1 Then
                    ' The F100 key decides the count: any non-empty text there selects 10 groups
                    ' (100 keys), otherwise a single group.
                    FNums = GetIniString(strSecName, "F100", "")
                    ' Len is used as the condition, so any nonzero length counts as True.
                    If Len(FNums) Then
                        .FuncGrpCt = 10 'Default
                    Else
                        .FuncGrpCt = 1  'Set to 1 if F100 is empty
                    End If
                End If
                ' ReDim without Preserve discards earlier names and keys; FuncGrpName gets indices
                ' 0 to FuncGrpCt and FuncKey 0 to FuncGrpCt * 10, one slot more than the loop
                ' fills.
                ReDim .FuncGrpName(.FuncGrpCt)
                ReDim .FuncKey((.FuncGrpCt * 10))
                ' Only the extra top slot gets an empty VELLENO_FUNC_KEY here; slots 0 to
                ' FuncGrpCt * 10 - 1 are filled only when FKey_En is set and stay Nothing
                ' otherwise.
                .FuncKey((.FuncGrpCt * 10)) = New VELLENO_FUNC_KEY
                If .FKey_En Then
                    ' Example with FuncGrpCt = 2: Ax runs 0 to 19, reading key numbers 1 to 20,
                    ' with group names read at Ax 0 and 10.
                    For Ax = 0 To ((.FuncGrpCt * 10) - 1)
                        ' Ax Mod 10 = 0 picks the first key of each group, so Ax / 10 is a whole
                        ' number when used as an index.
                        If ((Ax Mod 10) = 0) Then
                            ' Ax = 20 reads FGrpName2 with default "Group3": key names count from
                            ' 0, default labels from 1.
                            .FuncGrpName(Ax / 10) = GetIniString(strSecName, "FGrpName" & CInt(Ax / 10).ToString, "Group" & Format((CInt(Ax / 10) + 1), ""))
                        End If
                        ' The key number passed is Ax + 1, so array slot 0 holds key 1.
                        .FuncKey(Ax) = fkGet_INI_Func_Key(strSecName, (Ax + 1))
                    Next
                End If

            End With

        Next

        'Then Get the analyzer
        strSecName = "Motion Analyzer"
        ' Analyzer position is stored as read, without the Horz/Vert divisors.
        MA_LEFT = GetIniLng(strSecName, "Left", 0)
        MA_TOP = GetIniLng(strSecName, "Top", 0)
        ' These values are read as text and parsed by Val, which takes leading numeric characters
        ' and yields 0 for text that does not start with a number.
        MA_A = Val(GetIniString(strSecName, "A", "1000000"))
        MA_D = Val(GetIniString(strSecName, "D", "1000000"))
        MA_VI = Val(GetIniString(strSecName, "VI", "1000"))
        MA_VM = Val(GetIniString(strSecName, "VM", "768000"))
        MA_VS = Val(GetIniString(strSecName, "VS", "0"))
        MA_S = Val(GetIniString(strSecName, "S", "51200"))
        MA_AT = GetIniInt(strSecName, "AT", 1)
        MA_AJ = GetIniInt(strSecName, "AJ", 0)
        MA_DT = GetIniInt(strSecName, "DT", 1)
        MA_DJ = GetIniInt(strSecName, "DJ", 0)
        MA_SC = GetIniInt(strSecName, "SC", 0)
        ' SA keeps its fraction, since Val returns a Double.
        MA_SA = Val(GetIniString(strSecName, "SA", "1.8"))
        MA_MS = GetIniInt(strSecName, "MS", 19)
        MA_UNITS = GetIniInt(strSecName, "UNITS", 0)
        MA_GRAPH = GetIniInt(strSecName, "GRAPH", 0)
        MA_ENCLINES = GetIniInt(strSecName, "ENCLINES", 1000)
        MA_ENCEN = GetIniInt(strSecName, "ENCEN", 0)
        MA_COLOR = GetIniInt(strSecName, "COLOR", 0)
        MA_SEPS = GetIniInt(strSecName, "SEPS", 0)

        ' When bFactory is False the RAM Viewer and Device Settings globals are not touched and
        ' keep whatever values they had.
        If bFactory Then
            strSecName = "RAM Viewer"
            lRV_Left = GetIniLng(strSecName, "Left", 0)
            lRV_Top = GetIniLng(strSecName, "Top", 0)
            ' The viewer defaults to 441 wide by 350 high, with no scaling applied.
            lRV_Height = GetIniLng(strSecName, "Height", 350)
            lRV_Width = GetIniLng(strSecName, "Width", 441)
            iRV_Eyes = GetIniInt(strSecName, "Eyes", 0)
            iRV_TT_Type = GetIniInt(strSecName, "TTs", 0)
            iRV_ColBytes = GetIniInt(strSecName, "Bytes", 0)
            iRV_Endian = GetIniInt(strSecName, "Endian", 0)

            'MAI Settings
            strSecName = "Device Settings"
            DS_Top = GetIniLng(strSecName, "Top", 0)
            DS_Left = GetIniLng(strSecName, "Left", 0)
            ' Colours here are stored by name; Color.FromName does not raise an error for an
            ' unrecognized name, so a misspelt value does not reach the handler.
            DS_FColor = System.Drawing.Color.FromName(GetIniString(strSecName, "FColor", "Black")) 'ForeColor
            DS_BColor = System.Drawing.Color.FromName(GetIniString(strSecName, "BColor", "White")) 'BackColor
        End If

        ' Turns the handler off at the end of the normal path.
        On Error GoTo 0
        ' Leaves before the label so the normal path never runs the error message.
        Exit Sub

NoInfoFileFound:
        ' The message does not say which read failed, and each failing statement shows its own
        ' box.
        MsgBox("Error")
        ' Resume Next continues after the failing statement, so that one value keeps whatever it
        ' held before, and the remaining reads and loop passes still run.
        Resume Next
    End Sub

End Module
