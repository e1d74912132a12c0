Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Windows.Forms

Partial Module INI_Routines

#Region "Read Setup Data"
    ''' <summary>
    ''' Reads strINI_FileName as XML and fills module-level settings element by element. Elements
    ''' may come in any order, except program and terminal entries, which must ascend by number. Any
    ''' exception falls back to ReadSetupInfo.
    ''' </summary>
    Friend Sub ReadSetupData()
        'read INI file and setup terminal
        Dim iIndex As Integer
        ' Takes the Setup element's DocCt value first, but each program element later reassigns it
        ' from the number in its own name. By the time it is compared with iDoc_Ct, it holds the
        ' number parsed from the current element.
        Dim iDocCt As Integer
        ' Works the same way for terminal elements. The CommCt attribute sets it, and every
        ' element whose name starts with "Com" overwrites it with the number parsed from that
        ' name.
        Dim iCommCt As Integer
        ' Working reference for the program slot being filled. It is taken from Doc_Win after the
        ' slot is created, and set to Nothing once that element's attributes are read.
        Dim ftrDocWin As VELLENO_WINDOW
        ' Working reference for the terminal slot being filled. It is taken from ANSI_Win after
        ' the slot is created, and cleared at the end of each terminal element.
        Dim ftrCommWin As VELLENO_ANSI_WINDOW
        ' Starts as Nothing so that the checks in Catch and Finally skip Close if the constructor
        ' below throws before the reader exists.
        Dim xrXMLTextReader As XmlTextReader = Nothing
        Dim xrXMLReader As XmlReader = Nothing
        ' These scratch objects are reused for every program and terminal element. Only their
        ' Width and Height are used, and they are overwritten each time.
        Dim ftrTempWin As New VELLENO_WINDOW
        ' Its Window member receives Width and Height for each terminal element before the code
        ' decides whether to keep that element.
        Dim ftrTempComm As New VELLENO_ANSI_WINDOW
        ' A second name for the same reader object. The loop advances through this name, while
        ' every attribute read passes xrXMLTextReader. Because both names refer to one reader, the
        ' attribute reads see the element the loop has just reached.
        Dim xtrTextReader As XmlTextReader

        ' Everything from opening the file to the end of the element loop sits inside this Try. A
        ' single failure anywhere therefore ends the XML pass and hands control to ReadSetupInfo.
        Try ' open and parse it

            ' A missing or malformed file raises an exception inside the Try, which triggers the
            ' fallback.
            xrXMLTextReader = New XmlTextReader(strINI_FileName)
            ' With whitespace nodes suppressed, Read returns only markup nodes, and of those the
            ' loop below acts on element nodes alone.
            xrXMLTextReader.WhitespaceHandling = WhitespaceHandling.None

            ' From this point both variables reach the same reader. This one is cleared only after
            ' the loop runs to the end of the document.
            xtrTextReader = xrXMLTextReader
            ' Option Strict is Off, so every value from strGetAttribute is converted implicitly to
            ' the type of its target. A value that does not convert throws, which abandons the
            ' rest of the file and goes to the Catch.
            While xtrTextReader.Read
                ' Holds the current element's name for two purposes: the outer Select, and in Case
                ' Else the three-character prefix test and the number parsing.
                Dim sElementName As String

                ' Only start elements are handled. Attributes are read while the reader sits on
                ' the element, so all reads for it must finish before the next Read.
                If xtrTextReader.NodeType = XmlNodeType.Element Then
                    ' The element name is matched against the labels below exactly as it was read
                    ' from the file.
                    sElementName = xtrTextReader.Name
                    ' Each label handles one kind of section. A name that matches none of them
                    ' falls to Case Else, where its first three characters decide whether it is a
                    ' program window, a terminal window or ignored.
                    Select Case sElementName
                        ' Each attribute of this element sets one module-level value. A repeated
                        ' Setup element is read again and overwrites them all, and any attribute
                        ' it lacks takes the default given here.
                        Case "Setup"
                            'get general setup of application
                            '-----------------------------------
                            iSEMTerm_WindowState = strGetAttribute("State", 0.ToString, xrXMLTextReader)
                            ' Left and Top default to -1 when missing, which differs from a stored
                            ' zero position. The size defaults to 1024 by 768.
                            lSEMTerm_Left = strGetAttribute("Left", (-1), xrXMLTextReader)
                            ' Top follows the same rule as Left and becomes -1 when missing, so
                            ' code using these values can tell "no position stored" apart from a
                            ' window at zero.
                            lSEMTerm_Top = strGetAttribute("Top", (-1), xrXMLTextReader)
                            ' Example: an element with Width="800" and no Height gives
                            ' lSEMTerm_Width 800 and lSEMTerm_Height 768.
                            lSEMTerm_Width = strGetAttribute("Width", (1024), xrXMLTextReader)
                            lSEMTerm_Height = strGetAttribute("Height", (768), xrXMLTextReader)
                            ' FullName defaults to 0, while UseFileName and RemFileHistory on the
                            ' next lines default to -1, the VB True value.
                            iSEMTerm_Full_Name = strGetAttribute("FullName", 0, xrXMLTextReader)
                            iSEMTerm_Use_FileName = strGetAttribute("UseFileName", (-1), xrXMLTextReader)
                            iSEMTerm_Rem_FileHistory = strGetAttribute("RemFileHistory", (-1), xrXMLTextReader)
                            ' MaxFileHistoryCt defaults to 5 when the attribute is missing.
                            iSEMTerm_Max_FileHistory = strGetAttribute("MaxFileHistoryCt", (5), xrXMLTextReader)
                            ' FileHistoryCt defaults to 0. It is only a count here, and
                            ' strFile_History itself is filled from the program elements further
                            ' down.
                            iFile_History_Ct = strGetAttribute("FileHistoryCt", 0, xrXMLTextReader)
                            ' RememberDir defaults to 0, and LastDir defaults to an empty string.
                            iRemDirectory = strGetAttribute("RememberDir", 0, xrXMLTextReader)
                            strLastDirectory = strGetAttribute("LastDir", "", xrXMLTextReader)

                            ' Both counts default to the string "1", which is converted to Integer
                            ' on assignment like a stored value would be.
                            iDocCt = strGetAttribute("DocCt", "1", xrXMLTextReader)
                            iCommCt = strGetAttribute("CommCt", "1", xrXMLTextReader)

                            ' ShowBaudChange defaults to -1 when missing.
                            bShowBaudChange = strGetAttribute("ShowBaudChange", (-1), xrXMLTextReader)

                            ' Type and Pointer are stored exactly as read. Nothing in this method
                            ' checks them against the number of program or terminal slots it
                            ' creates.
                            PreviousActiveWindow.Type = strGetAttribute("AW_Type", "0", xrXMLTextReader)
                            PreviousActiveWindow.Pointer = strGetAttribute("AW_Ptr", "0", xrXMLTextReader) 'needs window details to be set before retrieval

                            ' All three hide flags default to 0 when their attribute is missing.
                            bHideToolBar = strGetAttribute("HT", 0, xrXMLTextReader)
                            bHideGreenPnl = strGetAttribute("HG", 0, xrXMLTextReader)
                            bHideStatusBar = strGetAttribute("HS", 0, xrXMLTextReader)

                            ' Opacity defaults to the string "1.0", which is converted to the type
                            ' of dOpacity on assignment.
                            dOpacity = strGetAttribute("Opacity", "1.0", xrXMLTextReader)

                        ' The object for this view is created before any of its attributes is
                        ' read. If a later attribute in the block fails to convert, TXTView has
                        ' already been replaced by a partly filled object when the Catch runs.
                        Case "Documents"
                            'get editor settings
                            '-----------------------
                            TXTView = New EDITOR_WINDOW
                            ' Each element of this name builds a new view object. If the element
                            ' appears twice, the later one replaces everything, and attributes it
                            ' lacks revert to defaults rather than keeping earlier values.
                            TXTView.Font = New EDITOR_FONT
                            ' The view reads only the base font, tab, indent, colour and style
                            ' attributes. It has none of the per-token colour groups filled for
                            ' the device views below.
                            With TXTView
                                ' A missing Font attribute gives "Courier New".
                                .Font.Font = strGetAttribute("Font", "Courier New", xrXMLTextReader)
                                ' Size and Tab below default to the strings "8" and "2", converted
                                ' on assignment.
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                ' TabSize takes whatever number is stored, and nothing here limits
                                ' its range.
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' -1 is VB True. This view defaults tabs and auto-indent on, while
                                ' the device views below default TabEn to off.
                                .TabEn = strGetAttribute("TabEn", (-1), xrXMLTextReader)
                                ' AIndent defaults to -1 in this view and in every device view
                                ' below.
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                ' Color.FromArgb(Integer) reads the value as AARRGGBB. The
                                ' defaults carry no alpha byte, and the outer call replaces any
                                ' stored alpha with 255. Without it these colours would come out
                                ' fully transparent. Example: &HFFFFFF gives A=0, R=255, G=255,
                                ' B=255, which then becomes opaque white.
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                ' Backcolor defaults to &HFFFFFF. After the outer call forces
                                ' alpha to 255, a missing attribute gives opaque white.
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                ' Bold and Italic both default to 0.
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                ' Italic is the last attribute this view reads. Any other
                                ' attribute on the element is ignored.
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)
                            End With
                            '=======================================================
                        Case "DFLT_Settings"
                            ' This block and each device block below use the same attribute names
                            ' and defaults; only the target view differs. The default font here is
                            ' Lucida Console, where the Documents view uses Courier New.
                            DFLTView = New EDITOR_WINDOW
                            ' The font object is replaced along with the view, so a repeated
                            ' DFLT_Settings element leaves nothing from the earlier one.
                            DFLTView.Font = New EDITOR_FONT
                            With DFLTView
                                ' The device views start from the same base attributes as
                                ' Documents, then add the colour groups that follow.
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0 here, the reverse of the Documents view's
                                ' -1.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                ' ForeColor defaults to 0, which becomes opaque black once alpha
                                ' is forced to 255.
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                ' Bold and Italic apply to the base text. Each colour group below
                                ' has its own Bold and Italic pair.
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                ' With AARRGGBB decoding, the default &HFF0000 gives R=255, G=0,
                                ' B=0.
                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                ' VarBGnd defaults to &HFFFFFF, opaque white, like every other
                                ' background in this block except ExPtBGnd.
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                ' &H8000 decodes as R=0, G=128, B=0.
                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                ' &H80 decodes as R=0, G=0, B=128.
                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                ' &H808000 decodes as R=128, G=128, B=0.
                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                ' &H800000 decodes as R=128, G=0, B=0.
                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                ' The default 200 decodes as R=0, G=0, B=200.
                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                ' SymBGnd keeps the white default shared by the other backgrounds.
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                ' Breakpoint colours are fixed here and never read from the file,
                                ' so stored values for them have no effect. The same holds in each
                                ' editor block below.
                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                ' &HFFFF00 decodes as R=255, G=255, B=0.
                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                ' ExPtBGnd reuses &H80, so by default it is R=0, G=0, B=128, the
                                ' same value as the keyword foreground.
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "LMD_Programs"
                            ' Fills LMDView with the same attribute list and defaults as
                            ' DFLT_Settings, line for line. A default changed in one block is not
                            ' picked up by the others, so such edits have to be repeated in each
                            ' block.
                            LMDView = New EDITOR_WINDOW
                            LMDView.Font = New EDITOR_FONT
                            With LMDView
                                ' The default font is "Lucida Console", as in the other device
                                ' views.
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0 here too.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                ' Var colours default to &HFF0000 foreground on white.
                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                ' The breakpoint colours are assigned fixed values here as in
                                ' DFLT_Settings.
                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                ' ExPt defaults are &HFFFF00 on &H80, matching DFLT_Settings.
                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "MAI_Programs"
                            ' The MAI_Programs element fills ASDRIVEView. The label and the
                            ' variable name differ, so searching for one will not find the other.
                            ASDRIVEView = New EDITOR_WINDOW
                            ASDRIVEView.Font = New EDITOR_FONT
                            With ASDRIVEView
                                ' The font and base text defaults are identical to those of
                                ' LMD_Programs.
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                ' Cmt colours default to &H8000 on white.
                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                ' Sym foreground defaults to 200, the same as in the other device
                                ' views.
                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                ' The last two attributes read for ASDRIVEView are the ExPt pair,
                                ' and nothing in the element beyond these is consulted.
                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "MDI_Programs"
                            ' The MDI_Programs element fills CYRIRIOView. Again the label and the
                            ' variable name differ.
                            CYRIRIOView = New EDITOR_WINDOW
                            CYRIRIOView.Font = New EDITOR_FONT
                            With CYRIRIOView
                                ' Every default in this block matches the other device views.
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                ' KWd colours default to &H80 on white.
                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                ' The ExPt pair closes the block, as in the other device views.
                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "MAM_Programs"
                            ' The MAM_Programs element fills MAMsView with the same attribute list
                            ' and defaults as the other device views.
                            MAMsView = New EDITOR_WINDOW
                            MAMsView.Font = New EDITOR_FONT
                            With MAMsView
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                ' Num colours default to &H808000 on white.
                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                ' The ExPt pair closes the block.
                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "LYNX_Programs"
                            ' The LYNX_Programs element fills LYNXView, the last of the device
                            ' views. It follows the same pattern as the previous blocks.
                            LYNXView = New EDITOR_WINDOW
                            LYNXView.Font = New EDITOR_FONT
                            With LYNXView
                                .Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                .Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                .TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)
                                ' TabEn defaults to 0.
                                .TabEn = strGetAttribute("TabEn", 0, xrXMLTextReader)
                                .AIndnt = strGetAttribute("AIndent", (-1), xrXMLTextReader)
                                .ForeColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ForeColor", 0, xrXMLTextReader)))
                                .BackColor = Color.FromArgb(255, Color.FromArgb(strGetAttribute("Backcolor", &HFFFFFF, xrXMLTextReader)))
                                .Bold = strGetAttribute("Bold", 0, xrXMLTextReader)
                                .Italic = strGetAttribute("Italic", 0, xrXMLTextReader)

                                .VarFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarFGnd", &HFF0000, xrXMLTextReader)))
                                .VarBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("VarBGnd", &HFFFFFF, xrXMLTextReader)))
                                .VarBold = strGetAttribute("VarBold", 0, xrXMLTextReader)
                                .VarItalic = strGetAttribute("VarItalic", 0, xrXMLTextReader)

                                .CmtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtFGnd", &H8000, xrXMLTextReader)))
                                .CmtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("CmtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .CmtBold = strGetAttribute("CmtBold", 0, xrXMLTextReader)
                                .CmtItalic = strGetAttribute("CmtItalic", 0, xrXMLTextReader)

                                .KWdFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdFGnd", &H80, xrXMLTextReader)))
                                .KWdBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("KWdBGnd", &HFFFFFF, xrXMLTextReader)))
                                .KWdBold = strGetAttribute("KWdBold", 0, xrXMLTextReader)
                                .KWdItalic = strGetAttribute("KWdItalic", 0, xrXMLTextReader)

                                .NumFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumFGnd", &H808000, xrXMLTextReader)))
                                .NumBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("NumBGnd", &HFFFFFF, xrXMLTextReader)))
                                .NumBold = strGetAttribute("NumBold", 0, xrXMLTextReader)
                                .NumItalic = strGetAttribute("NumItalic", 0, xrXMLTextReader)

                                ' Txt colours default to &H800000 on white.
                                .TxtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtFGnd", &H800000, xrXMLTextReader)))
                                .TxtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("TxtBGnd", &HFFFFFF, xrXMLTextReader)))
                                .TxtBold = strGetAttribute("TxtBold", 0, xrXMLTextReader)
                                .TxtItalic = strGetAttribute("TxtItalic", 0, xrXMLTextReader)

                                .SymFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymFGnd", 200, xrXMLTextReader)))
                                .SymBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("SymBGnd", &HFFFFFF, xrXMLTextReader)))
                                .SymBold = strGetAttribute("SymBold", 0, xrXMLTextReader)
                                .SymItalic = strGetAttribute("SymItalic", 0, xrXMLTextReader)

                                .BrkFGnd = Color.White
                                .BrkBGnd = Color.Red
                                .BrkNFGnd = Color.Black
                                .BrkNBGnd = Color.Pink

                                .ExPtFGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtFGnd", &HFFFF00, xrXMLTextReader)))
                                ' ExPtBGnd defaults to &H80 as in every device view.
                                .ExPtBGnd = Color.FromArgb(255, Color.FromArgb(strGetAttribute("ExPtBGnd", &H80, xrXMLTextReader)))
                            End With
                            '=======================================================
                        Case "LastOpened"
                            ' No attributes are read from this element here.
                            Exit Select
                            '========================================================
                        Case "Motion_Analyzer"
                            'Get Information for the Motion_Analyzer
                            'Motion_Analyzer doesn't have a Window - 
                            'have to add Motion_Analyzer window code in this setup
                            '------------------------------------------
                            'get location
                            MA_LEFT = strGetAttribute("Left", "0", xrXMLTextReader)
                            ' The position defaults to "0","0" when missing, unlike the main
                            ' window, whose Left and Top default to -1.
                            MA_TOP = strGetAttribute("Top", "0", xrXMLTextReader)

                            'get Setup
                            MA_A = strGetAttribute("A", "1000000", xrXMLTextReader)
                            ' A and D both default to "1000000".
                            MA_D = strGetAttribute("D", "1000000", xrXMLTextReader)
                            ' VI defaults to "1000", VM to "768000", VS to "0" and S to "51200".
                            MA_VI = strGetAttribute("VI", "1000", xrXMLTextReader)
                            MA_VM = strGetAttribute("VM", "768000", xrXMLTextReader)
                            MA_VS = strGetAttribute("VS", "0", xrXMLTextReader)
                            MA_S = strGetAttribute("S", "51200", xrXMLTextReader)

                            ' AT and DT default to "1", while AJ and DJ default to "0".
                            MA_AT = strGetAttribute("AT", "1", xrXMLTextReader)
                            MA_AJ = strGetAttribute("AJ", "0", xrXMLTextReader)
                            MA_DT = strGetAttribute("DT", "1", xrXMLTextReader)
                            MA_DJ = strGetAttribute("DJ", "0", xrXMLTextReader)

                            ' SC is the only value in this group whose default is the number 0
                            ' rather than a string.
                            MA_SC = strGetAttribute("SC", 0, xrXMLTextReader)
                            ' SA defaults to "1.8", a fractional value, so MA_SA must be a type
                            ' that can hold it.
                            MA_SA = strGetAttribute("SA", "1.8", xrXMLTextReader)
                            ' MS defaults to "19", UNITS and GRAPH to "0".
                            MA_MS = strGetAttribute("MS", "19", xrXMLTextReader)
                            MA_UNITS = strGetAttribute("UNITS", "0", xrXMLTextReader)
                            MA_GRAPH = strGetAttribute("GRAPH", "0", xrXMLTextReader)

                            ' DRVTYP defaults to "1" and ENCLINES to "1000". The ENCLINES
                            ' attribute fills MA_LMMENCLINES, so the attribute name and the
                            ' variable name differ.
                            MA_DRVTYP = strGetAttribute("DRVTYP", "1", xrXMLTextReader)
                            MA_LMMENCLINES = strGetAttribute("ENCLINES", "1000", xrXMLTextReader)
                            MA_ENCEN = strGetAttribute("ENCEN", 0, xrXMLTextReader)
                            ' COLOR and SEPS default to 0.
                            MA_COLOR = strGetAttribute("COLOR", 0, xrXMLTextReader)
                            MA_SEPS = strGetAttribute("SEPS", 0, xrXMLTextReader)

                            ' Working reference to the stored-settings slot currently being
                            ' filled. It is set per pass and cleared at the end of each pass.
                            Dim MA_Settings As MTN_ANALYZER

                            ' Saved_CT controls how many numbered groups of Saved_ attributes are
                            ' read from this same element.
                            MA_SS_Ct = strGetAttribute("Saved_CT", "0", xrXMLTextReader)
                            ' With Saved_CT at 0 or missing, neither MA_SS_Ptr nor
                            ' MA_StoredSettings is touched, and both keep their previous contents.
                            If MA_SS_Ct > 0 Then
                                ' Saved_PTR is read only inside this branch, so a zero count
                                ' leaves MA_SS_Ptr unchanged.
                                MA_SS_Ptr = strGetAttribute("Saved_PTR", "0", xrXMLTextReader)

                                ' Example: Saved_CT="2" creates slots 1 and 2, reading Saved_VM1
                                ' and so on for the first and Saved_VM2 and so on for the second.
                                For iIndex = 1 To MA_SS_Ct
                                    ' MA_StoredSettings is 1-based and grows by one slot per pass.
                                    ' Index 0 is not filled here.
                                    ReDim Preserve MA_StoredSettings(iIndex)
                                    ' Each pass puts a fresh object into the slot, so values from
                                    ' an earlier read of this element do not carry over.
                                    MA_StoredSettings(iIndex) = New MTN_ANALYZER
                                    ' The fields below are filled through this reference after it
                                    ' is taken from the array slot.
                                    MA_Settings = MA_StoredSettings(iIndex)

                                    ' The attribute name is the prefix plus the slot number, so
                                    ' slot 3 reads Saved_VM3, Saved_VS3 and so on.
                                    MA_Settings.VM = strGetAttribute("Saved_VM" & iIndex.ToString, "768000", xrXMLTextReader)
                                    MA_Settings.VS = strGetAttribute("Saved_VS" & iIndex.ToString, "0", xrXMLTextReader)
                                    MA_Settings.VI = strGetAttribute("Saved_VI" & iIndex.ToString, "1000", xrXMLTextReader)
                                    MA_Settings.A = strGetAttribute("Saved_A" & iIndex.ToString, "1000000", xrXMLTextReader)
                                    MA_Settings.D = strGetAttribute("Saved_D" & iIndex.ToString, "1000000", xrXMLTextReader)
                                    ' Saved_SC fills the field named SCurve, unlike the top-level
                                    ' SC, which fills MA_SC.
                                    MA_Settings.SCurve = strGetAttribute("Saved_SC" & iIndex.ToString, 0, xrXMLTextReader)

                                    ' The saved defaults for AJ and DJ are "1", while the
                                    ' top-level AJ and DJ default to "0".
                                    MA_Settings.AT = strGetAttribute("Saved_AT" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.DT = strGetAttribute("Saved_DT" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.AJ = strGetAttribute("Saved_AJ" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.DJ = strGetAttribute("Saved_DJ" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.S = strGetAttribute("Saved_S" & iIndex.ToString, "51200", xrXMLTextReader)
                                    ' The saved defaults for MS, UNITS and GRAPH are "1", where
                                    ' the top-level values default to "19", "0" and "0".
                                    MA_Settings.MS = strGetAttribute("Saved_MS" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.UNITS = strGetAttribute("Saved_UNITS" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.GRAPH = strGetAttribute("Saved_GRAPH" & iIndex.ToString, "1", xrXMLTextReader)

                                    ' Saved_ENCLINES fills LMMENCLINES and defaults to "1000", the
                                    ' same as the top-level ENCLINES.
                                    MA_Settings.LMMENCLINES = strGetAttribute("Saved_ENCLINES" & iIndex.ToString, "1000", xrXMLTextReader)
                                    MA_Settings.ENCEN = strGetAttribute("Saved_ENCEN" & iIndex.ToString, 0, xrXMLTextReader)

                                    ' Saved_DRVTYP defaults to "1" and Saved_SA to "1.8", as at
                                    ' the top level.
                                    MA_Settings.DRVTYP = strGetAttribute("Saved_DRVTYP" & iIndex.ToString, "1", xrXMLTextReader)
                                    MA_Settings.SA = strGetAttribute("Saved_SA" & iIndex.ToString, "1.8", xrXMLTextReader)

                                    ' Saved_COLOR and Saved_SEPS default to 0.
                                    MA_Settings.COLOR = strGetAttribute("Saved_COLOR" & iIndex.ToString, 0, xrXMLTextReader)
                                    MA_Settings.SEPS = strGetAttribute("Saved_SEPS" & iIndex.ToString, 0, xrXMLTextReader)
                                    ' Clears the working reference before the next pass takes a
                                    ' new slot.
                                    MA_Settings = Nothing
                                Next
                            End If
                            ' The tweak values are read only when bTweaks is set. Otherwise
                            ' MA_ATweak and MA_DTweak keep their current contents. Only indices 1
                            ' to 3 are filled.
                            If bTweaks Then
                                'record end points
                                MA_ATweak(1) = strGetAttribute("ATweak1", "0.0", xrXMLTextReader)
                                ' Each tweak defaults to "0.0", converted to the array's element
                                ' type on assignment.
                                MA_ATweak(2) = strGetAttribute("ATweak2", "0.0", xrXMLTextReader)
                                MA_ATweak(3) = strGetAttribute("ATweak3", "0.0", xrXMLTextReader)

                                ' The D tweaks follow the same 1 to 3 pattern as the A tweaks.
                                MA_DTweak(1) = strGetAttribute("DTweak1", "0.0", xrXMLTextReader)
                                MA_DTweak(2) = strGetAttribute("DTweak2", "0.0", xrXMLTextReader)
                                MA_DTweak(3) = strGetAttribute("DTweak3", "0.0", xrXMLTextReader)
                            End If
                        ' Only the Left and Top attributes of this element are read.
                        Case "Motor_PWM_Settings"
                            'Motor PWM settings 
                            'Get Information for the Motor_PWM_settings
                            'Motor_PWM_Settings doesn't have a Window - 
                            'have to add Motor_PWM_settings window code in this setup
                            '------------------------------------------
                            'get location
                            PWM_LEFT = strGetAttribute("Left", "0", xrXMLTextReader)
                            ' Top, like Left, defaults to "0".
                            PWM_TOP = strGetAttribute("Top", "0", xrXMLTextReader)
                        ' strSecName is assigned only when this branch runs. With bFactory off it
                        ' keeps whatever value it had before.
                        Case "RAM_Viewer"
                            ' This element is read only when bFactory is set. Otherwise it is
                            ' skipped and these values keep their current contents.
                            If bFactory Then
                                'RAM_Viewer doesn't have a Window - 
                                'have to add RAM_Viewer window code in this setup
                                '------------------------------------------
                                'get location
                                strSecName = "RAM Viewer"
                                ' Left and Top default to "0".
                                lRV_Left = strGetAttribute("Left", "0", xrXMLTextReader)
                                lRV_Top = strGetAttribute("Top", "0", xrXMLTextReader)

                                'get Setup
                                lRV_Height = strGetAttribute("Height", "350", xrXMLTextReader)
                                ' The default size is 441 wide by 350 high.
                                lRV_Width = strGetAttribute("Width", "441", xrXMLTextReader)

                                ' Eyes, TTs, Bytes and Endian each default to "0" and are stored
                                ' without range checks.
                                iRV_Eyes = strGetAttribute("Eyes", "0", xrXMLTextReader)
                                iRV_TT_Type = strGetAttribute("TTs", "0", xrXMLTextReader)
                                iRV_ColBytes = strGetAttribute("Bytes", "0", xrXMLTextReader)
                                iRV_Endian = strGetAttribute("Endian", "0", xrXMLTextReader)
                            End If
                        ' This block and RAM_Viewer both write strSecName. After the pass it holds
                        ' the name of whichever of the two was read last with bFactory set.
                        Case "Drive_Settings"
                            ' Like RAM_Viewer, this is read only when bFactory is set.
                            If bFactory Then
                                'get location
                                strSecName = "Drive Settings"
                                ' Top is read before Left here. Both default to "0".
                                DS_Top = strGetAttribute("Top", "0", xrXMLTextReader)
                                DS_Left = strGetAttribute("Left", "0", xrXMLTextReader)
                                ' Unlike the editor colours, these are not forced opaque, so a
                                ' stored value must include its own alpha byte. The defaults do:
                                ' -16777216 is &HFF000000, opaque black, and -1 is &HFFFFFFFF,
                                ' opaque white.
                                DS_FColor = Color.FromArgb(strGetAttribute("DS_FColor", "-16777216", xrXMLTextReader))
                                DS_BColor = Color.FromArgb(strGetAttribute("DS_BColor", "-1", xrXMLTextReader))
                            End If
                        ' Elements that match no label above arrive here. Only their first three
                        ' characters are looked at before the number parsing in each branch.
                        Case Else
                            'check root of name
                            Dim sRoot As String

                            ' The first three characters of the element name pick the handler. Any
                            ' element beginning with "Pgm" or "Com" is treated as a window entry,
                            ' and all other unlisted elements are ignored.
                            sRoot = Mid(sElementName, 1, 3) ' get root of name

                            ' On a name shorter than three characters, Mid returns the whole name,
                            ' which matches neither label, so the element is ignored.
                            Select Case sRoot
                                ' The slot number comes from Val over the characters from position
                                ' 5 onward. Example: if those characters are "12", iDocCt is 12.
                                ' If the name has four characters or fewer, Mid gives an empty
                                ' string, Val gives 0, and the element goes to slot 0. Val stops
                                ' at the first character that cannot be part of a number, so "3x"
                                ' gives 3.
                                Case "Pgm" 'process program window 
                                    'Get Information for a (Program Editor Like) Window
                                    '------------------------------------------
                                    iDocCt = Val(Mid(sElementName, 5))

                                    ' Width defaults to 400 and Height to 600.
                                    ftrTempWin.Width = strGetAttribute("Width", 400, xrXMLTextReader)
                                    ftrTempWin.Height = strGetAttribute("Height", 600, xrXMLTextReader)

                                    ' Width and Height go into a scratch object first. Their
                                    ' defaults of 400 and 600 apply only when an attribute is
                                    ' missing, so only an explicit zero skips the entry. A skipped
                                    ' entry leaves the counters and arrays untouched.
                                    If ftrTempWin.Height <> 0 And ftrTempWin.Width <> 0 Then

                                        ' The slot used below is iDoc_Ct, not iDocCt, and iDoc_Ct
                                        ' only ever grows, so program elements must appear in
                                        ' ascending number order. An element numbered lower than
                                        ' one already read is written into the highest slot
                                        ' reached so far. Example: elements numbered 2 and then 1
                                        ' both land in slot 2, and the second replaces the first.
                                        If iDocCt >= iDoc_Ct Then iDoc_Ct = iDocCt

                                        ' iDoc_Ct is not reset in this method, so its value on
                                        ' entry sets the lowest slot a new element can take.
                                        ' Preserve keeps the slots below the new bound. When
                                        ' numbers are skipped, the slots in between receive no
                                        ' element here. Example: elements numbered 1 and then 4
                                        ' leave slots 2 and 3 unfilled.
                                        ReDim Preserve Doc_Win(iDoc_Ct)
                                        ' The slot gets a new object, so a lower-numbered element
                                        ' that reuses the slot loses every value of the earlier
                                        ' one, not only those it stores itself.
                                        Doc_Win(iDoc_Ct) = New VELLENO_WINDOW
                                        ' Height and Width are copied from the scratch object
                                        ' because they were read before this slot was known to be
                                        ' needed.
                                        Doc_Win(iDoc_Ct).Height = ftrTempWin.Height
                                        Doc_Win(iDoc_Ct).Width = ftrTempWin.Width

                                        ' State, position, name, device and watches below are
                                        ' filled through this reference.
                                        ftrDocWin = Doc_Win(iDoc_Ct)

                                        ' State defaults to 0, and Left and Top to "0", so a
                                        ' window without a stored position opens at the origin.
                                        ftrDocWin.State = strGetAttribute("State", 0, xrXMLTextReader)
                                        ftrDocWin.Left = strGetAttribute("Left", "0", xrXMLTextReader)
                                        ftrDocWin.Top = strGetAttribute("Top", "0", xrXMLTextReader)

                                        ' Slot 0 gets a plain default name and is not added to the
                                        ' file history. Every other slot also becomes file history
                                        ' entry iDoc_Ct and sets iFile_History_Ct. That replaces
                                        ' the FileHistoryCt value if the Setup element was read
                                        ' first.
                                        If iDoc_Ct = 0 Then
                                            ' Slot 0 uses the plain name "Program" and keeps any
                                            ' surrounding spaces of a stored name.
                                            ftrDocWin.Name = strGetAttribute("Name", "Program", xrXMLTextReader)
                                        Else
                                            ' Example: slot 3 with no Name attribute becomes
                                            ' "Program3". A stored name has its leading and
                                            ' trailing spaces removed before it is used here and
                                            ' in the history.
                                            ftrDocWin.Name = Trim(strGetAttribute("Name", "Program" & iDoc_Ct.ToString, xrXMLTextReader))
                                            ' iDoc_Ct never decreases, so the last value written
                                            ' here is the highest program slot filled in this
                                            ' pass.
                                            iFile_History_Ct = iDoc_Ct
                                            ' Preserve keeps earlier history entries. History
                                            ' entry n and Doc_Win slot n carry the same name.
                                            ReDim Preserve strFile_History(iDoc_Ct)
                                            strFile_History(iDoc_Ct) = ftrDocWin.Name
                                        End If

                                        ' NewDoc defaults to -1 and Device to 1.
                                        ftrDocWin.NewDoc = strGetAttribute("NewDoc", (-1), xrXMLTextReader)
                                        ftrDocWin.Device = strGetAttribute("Device", 1, xrXMLTextReader)
                                        ' The LMDx default is the integer value of
                                        ' LMD_DEVICE.LMDCM57 in text form, converted back on
                                        ' assignment.
                                        ftrDocWin.LMD_Device = strGetAttribute("LMDx", CInt(LMD_DEVICE.LMDCM57).ToString, xrXMLTextReader)
                                        'get watches list 
                                        ftrDocWin.WatchCt = strGetAttribute("WatchCt", 0, xrXMLTextReader)
                                        ' The watch list is 1-based and slot 0 is never filled
                                        ' here. A WatchCt of 0 skips the loop and leaves WatchList
                                        ' unsized.
                                        For iIndex = 1 To ftrDocWin.WatchCt
                                            ' The list grows by one slot per watch, keeping the
                                            ' watches already read.
                                            ReDim Preserve ftrDocWin.WatchList(iIndex)
                                            ftrDocWin.WatchList(iIndex) = New WATCH
                                            ' Example: the third watch reads WLName3, WLValue3 and
                                            ' WLEWin3, with defaults "", "0" and 0.
                                            ftrDocWin.WatchList(iIndex).Name = strGetAttribute("WLName" & iIndex.ToString, "", xrXMLTextReader)
                                            ftrDocWin.WatchList(iIndex).Value = strGetAttribute("WLValue" & iIndex.ToString, "0", xrXMLTextReader)
                                            ftrDocWin.WatchList(iIndex).EditWin = strGetAttribute("WLEWin" & iIndex.ToString, 0, xrXMLTextReader)

                                        Next
                                        ' Clears the working reference before the next element is
                                        ' read.
                                        ftrDocWin = Nothing
                                    End If
                                    'delay reading of edit window until show, so that Font and size can be set with syntax text

                                Case "Com"
                                    'process Terminal window 
                                    'Get Information for a Communications Window 
                                    '---------------------------------------------
                                    iCommCt = Val(Mid(sElementName, 6))

                                    ' Terminal numbers start at position 6 of the name, one place
                                    ' later than program numbers. A name of five characters or
                                    ' fewer gives an empty string, which Val turns into 0, so the
                                    ' terminal goes to slot 0. Width defaults to 400 here.
                                    ftrTempComm.Window.Width = strGetAttribute("Width", 400, xrXMLTextReader) 'check for entry
                                    ' Height defaults to 600. The same scratch object is reused
                                    ' for every terminal element, and only these two values on it
                                    ' matter.
                                    ftrTempComm.Window.Height = strGetAttribute("Height", 600, xrXMLTextReader) 'check for entry

                                    ' As for program windows, only a stored zero Width or Height
                                    ' drops the entry.
                                    If ftrTempComm.Window.Height <> 0 And ftrTempComm.Window.Width <> 0 Then
                                        'ignore if no values for height or width
                                        If iCommCt >= iComm_Ct Then iComm_Ct = iCommCt
                                        ' The slot follows the same one-way rule as program
                                        ' windows. Example: terminals numbered 3 and then 1 both
                                        ' land in slot 3. iComm_Ct is not reset in this method.
                                        ReDim Preserve ANSI_Win(iComm_Ct)
                                        ' A new object replaces anything already in the slot.
                                        ANSI_Win(iComm_Ct) = New VELLENO_ANSI_WINDOW

                                        ' All remaining terminal attributes are written through
                                        ' this reference.
                                        ftrCommWin = ANSI_Win(iComm_Ct)

                                        ' State defaults to 0.
                                        ftrCommWin.Window.State = strGetAttribute("State", 0, xrXMLTextReader) ' For NewDoc Only

                                        'Get document (pgm/md) Settings/ Setup
                                        ftrCommWin.Window.NewDoc = strGetAttribute("NewTerm", (-1), xrXMLTextReader)

                                        ' Slot 0 defaults to "Terminal". Any other slot defaults
                                        ' to "Terminal" plus its number, for example "Terminal2".
                                        ' Unlike program names, terminal names are not trimmed.
                                        If iComm_Ct = 0 Then
                                            ftrCommWin.Window.Name = strGetAttribute("Name", "Terminal", xrXMLTextReader)
                                        Else
                                            ftrCommWin.Window.Name = strGetAttribute("Name", "Terminal" & iComm_Ct.ToString, xrXMLTextReader)
                                        End If
                                        ' Left defaults to 405 and Top to "0", where program
                                        ' windows default Left to "0".
                                        ftrCommWin.Window.Left = strGetAttribute("Left", 405, xrXMLTextReader)
                                        ftrCommWin.Window.Top = strGetAttribute("Top", "0", xrXMLTextReader)
                                        ' Width and Height come from the scratch object, because
                                        ' they were read before this slot existed.
                                        ftrCommWin.Window.Width = ftrTempComm.Window.Width
                                        ' Width and Height both come from the scratch values that
                                        ' passed the zero test.
                                        ftrCommWin.Window.Height = ftrTempComm.Window.Height

                                        ' Font name, size and style go into the Font member.
                                        ' Defaults are "Lucida Console", "8", 0 and 0.
                                        ftrCommWin.Font.Font = strGetAttribute("Font", "Lucida Console", xrXMLTextReader)
                                        ftrCommWin.Font.Size = strGetAttribute("Size", "8", xrXMLTextReader)
                                        ftrCommWin.Font.Bold = strGetAttribute("Bold", (0), xrXMLTextReader)
                                        ftrCommWin.Font.Italic = strGetAttribute("Italic", (0), xrXMLTextReader)

                                        ' Tab defaults to "2", as in the editor views.
                                        ftrCommWin.TabSize = strGetAttribute("Tab", "2", xrXMLTextReader)

                                        ' ForeColor and BackColor are stored as read, with no
                                        ' Color.FromArgb conversion or alpha forcing like the
                                        ' editor views use. They default to 0 and &HFFFFFF.
                                        ftrCommWin.ForeColor = strGetAttribute("ForeColor", (&H0&), xrXMLTextReader) 'default foreground
                                        ftrCommWin.BackColor = strGetAttribute("Backcolor", (&HFFFFFF), xrXMLTextReader) 'default background color
                                        ' AutoName defaults to -1.
                                        ftrCommWin.AutoName = strGetAttribute("AutoName", (-1), xrXMLTextReader)

                                        ' The ScrollBars default is RichTextBoxScrollBars.Both
                                        ' converted to its integer text.
                                        ftrCommWin.ScrollBars = strGetAttribute("ScrollBars", CInt(RichTextBoxScrollBars.Both).ToString, xrXMLTextReader)
                                        ' ScrollRows defaults to 2000. Example: a stored 9000
                                        ' becomes 5000, and a stored 5000 is kept.
                                        ftrCommWin.ScrollRows = strGetAttribute("ScrollRows", 2000, xrXMLTextReader)
                                        ' Only the upper bound is enforced. Zero or negative
                                        ' values pass through unchanged.
                                        If ftrCommWin.ScrollRows > 5000 Then ftrCommWin.ScrollRows = 5000
                                        ' WordWrap defaults to 0.
                                        ftrCommWin.WordWrap = strGetAttribute("WordWrap", (0), xrXMLTextReader)

                                        ' BlockCursor defaults to "0".
                                        ftrCommWin.BlockCursor = strGetAttribute("BlockCursor", "0", xrXMLTextReader) ' 0=off 1=on
                                        ' Port defaults to "1".
                                        ftrCommWin.Port = strGetAttribute("Port", "1", xrXMLTextReader) 'com port
                                        ' Connected defaults to 0.
                                        ftrCommWin.Connected = strGetAttribute("Connected", (0), xrXMLTextReader)
                                        ' Settings is stored as one string and is not split or
                                        ' checked here.
                                        ftrCommWin.Settings = strGetAttribute("Settings", "9600,N,8,1", xrXMLTextReader)

                                        ' TranslateCR defaults to "0".
                                        ftrCommWin.TranslateCR = strGetAttribute("TranslateCR", "0", xrXMLTextReader)
                                        ' Stored flags may be -1, which is VB True. Any negative
                                        ' value is normalised to 1, so these five fields end up 0
                                        ' or 1 when a numeric value is stored.
                                        If ftrCommWin.TranslateCR < 0 Then ftrCommWin.TranslateCR = 1
                                        ' Example: a stored -1 becomes 1, and 0 stays 0.
                                        ftrCommWin.CRTranslate = strGetAttribute("CRTranslate", "0", xrXMLTextReader)
                                        If ftrCommWin.CRTranslate < 0 Then ftrCommWin.CRTranslate = 1
                                        ftrCommWin.ControlHEX = strGetAttribute("ControlHEX", "0", xrXMLTextReader) 'show control characters as HEX (default)
                                        If ftrCommWin.ControlHEX < 0 Then ftrCommWin.ControlHEX = 1
                                        ftrCommWin.NotCRLF = strGetAttribute("NotCRLF", "0", xrXMLTextReader)
                                        If ftrCommWin.NotCRLF < 0 Then ftrCommWin.NotCRLF = 1
                                        ftrCommWin.DisplayHEX = strGetAttribute("DisplayHEX", "0", xrXMLTextReader)
                                        If ftrCommWin.DisplayHEX < 0 Then ftrCommWin.DisplayHEX = 1

                                        ' RTSActive and DTRActive default to 0.
                                        ftrCommWin.RTSActive = strGetAttribute("RTSActive", 0, xrXMLTextReader)
                                        ftrCommWin.DTRActive = strGetAttribute("DTRActive", 0, xrXMLTextReader)
                                        ' CharDelay, LineDelay and TCP_LineDelay default to "0",
                                        ' "50" and "100", stored without range checks.
                                        ftrCommWin.CharDelay = strGetAttribute("CharDelay", "0", xrXMLTextReader)
                                        ftrCommWin.LineDelay = strGetAttribute("LineDelay", "50", xrXMLTextReader)
                                        ftrCommWin.TCP_LineDelay = strGetAttribute("TCP_LineDelay", "100", xrXMLTextReader)

                                        'get device selection
                                        ftrCommWin.Device = strGetAttribute("Device", 1, xrXMLTextReader)
                                        ' Three attribute names differ from their field names:
                                        ' CANInterface fills CANEnabled, NICAddress fills
                                        ' NICIPAddress, and TCPAddress fills IPAddress.
                                        ftrCommWin.CANEnabled = strGetAttribute("CANInterface", 0, xrXMLTextReader)
                                        ftrCommWin.TCPIPEnabled = strGetAttribute("TCPIPEnabled", 0, xrXMLTextReader)
                                        ' Both addresses default to an empty string and are stored
                                        ' without parsing.
                                        ftrCommWin.NICIPAddress = strGetAttribute("NICAddress", "", xrXMLTextReader)
                                        ftrCommWin.IPAddress = strGetAttribute("TCPAddress", "", xrXMLTextReader)
                                        'get function key settings/macros
                                        ftrCommWin.FKey_En = strGetAttribute("FKeyEn", (-1), xrXMLTextReader)
                                        ' FButtons defaults to 10 and is read independently of the
                                        ' group count below.
                                        ftrCommWin.FButtons = strGetAttribute("FButtons", 10, xrXMLTextReader)

                                        ' FGroup defaults to "1".
                                        ftrCommWin.FuncGrp = strGetAttribute("FGroup", "1", xrXMLTextReader)
                                        ' A stored group number of zero or less becomes group 1.
                                        If ftrCommWin.FuncGrp < 1 Then ftrCommWin.FuncGrp = 1

                                        ' The -1 default marks a missing attribute. A stored -1 is
                                        ' treated the same way.
                                        ftrCommWin.FuncGrpCt = strGetAttribute("FGroupCt", -1, xrXMLTextReader)

                                        ' A FGroupCt of -1 means the attribute is missing. In that
                                        ' case a non-empty F100 attribute selects 10 groups, and
                                        ' its absence selects 1 group.
                                        If ftrCommWin.FuncGrpCt = -1 Then 'old version
                                            ' Holds the F100 attribute only to test whether it is
                                            ' present.
                                            Dim sTmp As String

                                            ' The value itself is not kept. Only its length is
                                            ' used.
                                            sTmp = strGetAttribute("F100", "", xrXMLTextReader)
                                            ' A non-zero length converts to True, so any non-empty
                                            ' F100 counts as present.
                                            If Len(sTmp) Then
                                                ftrCommWin.FuncGrpCt = 10
                                            Else
                                                ' Without F100, one group of ten keys is assumed.
                                                ftrCommWin.FuncGrpCt = 1
                                            End If
                                        End If
                                        ' ReDim without Preserve discards any earlier arrays. VB
                                        ' bounds are upper indices, hence the sizes count+1 and
                                        ' count*10+1. Example: 10 groups give FuncGrpName(0..10)
                                        ' and FuncKey(0..100). The loop fills names 0 to 9 and
                                        ' keys 0 to 99.
                                        ReDim ftrCommWin.FuncGrpName(ftrCommWin.FuncGrpCt)
                                        ' The key array is sized from the group count whether or
                                        ' not function keys are enabled.
                                        ReDim ftrCommWin.FuncKey(ftrCommWin.FuncGrpCt * 10)

                                        ' When FKey_En is false the arrays still get their new
                                        ' size, but no key or group name is read into them.
                                        If ftrCommWin.FKey_En Then
                                            ' The loop runs FuncGrpCt times 10 passes. A stored
                                            ' FGroupCt of 0 gives no passes and arrays with only
                                            ' index 0.
                                            For iIndex = 0 To ftrCommWin.FuncGrpCt * 10 - 1
                                                ' The group name is read at the first key of each
                                                ' group, that is at iIndex 0, 10, 20 and so on.
                                                If iIndex Mod 10 = 0 Then
                                                    ' iIndex / 10 is floating-point division, but this
                                                    ' only runs at multiples of 10, so the result is
                                                    ' exact. Group n reads FGrpName n and defaults to
                                                    ' "Group" n+1. Example: iIndex 20 reads FGrpName2
                                                    ' with the default "Group3".
                                                    ftrCommWin.FuncGrpName(iIndex / 10) = strGetAttribute("FGrpName" & CInt(iIndex / 10).ToString, "Group" & (CInt(iIndex / 10) + 1).ToString, xrXMLTextReader)
                                                End If
                                                ' Each key slot receives its own object before
                                                ' fkGet_INI_Func_KeyX reads that key's attributes
                                                ' from the current element.
                                                ftrCommWin.FuncKey(iIndex) = New VELLENO_FUNC_KEY
                                                ' Keys are numbered from 1 in the file while the
                                                ' array starts at 0, so slot iIndex is filled from
                                                ' key iIndex+1.
                                                ftrCommWin.FuncKey(iIndex) = fkGet_INI_Func_KeyX(iIndex + 1, xrXMLTextReader)
                                            Next
                                        End If

                                        ' Clears the working reference before the next element is
                                        ' read.
                                        ftrCommWin = Nothing
                                    End If
                            End Select
                    End Select
                End If
            End While

            ' Reached only when Read reports the end of the document. The reader is still open
            ' here and is closed in Finally.
            xtrTextReader = Nothing

        Catch

            ' The reader is closed first, so the file is released while ReadSetupInfo runs.
            If Not xrXMLTextReader Is Nothing Then xrXMLTextReader.Close()

            ' Any failure anywhere in the loop ends up here, including a single bad attribute
            ' value. Globals assigned before the failure are not reset before the older reader
            ' runs.
            ReadSetupInfo()     ' read the INI the old way

        Finally

            ' Finally runs after the Catch as well, so on the failure path Close is called a
            ' second time. On the success path this is the only close.
            If Not xrXMLTextReader Is Nothing Then xrXMLTextReader.Close()

        End Try

    End Sub
#End Region

End Module
