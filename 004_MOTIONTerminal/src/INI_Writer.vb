Option Strict Off
Option Explicit On

Imports System.Xml.Linq

Partial Module INI_Routines

    ''' <summary>
    ''' Writes the settings to strINI_FileName as the INI file that ReadSetupInfo reads back: the
    ''' same sections, keys and units, with a version 5 Ver key so that no position is rescaled.
    ''' An .ltmx file is then turned into the XML that ReadSetupData reads (WriteSetupXML).
    ''' </summary>
    Friend Sub WriteSetupInfo()
        Dim Ct As Integer
        Dim Ax As Integer
        ' The extension test is case-insensitive through LCase, so "Setup.LTMX" also takes the XML
        ' path.
        Dim bXML As Boolean = LCase(IO.Path.GetExtension(strINI_FileName)) = ".ltmx"

        ' strIniFileName takes the target name before any key is written below.
        strIniFileName = strINI_FileName
        ' Only an .ltmx file is emptied first. It may still hold XML from an earlier save, and
        ' WriteSetupXML reads every line of the file back, so it should find only the INI sections
        ' this call writes.
        If bXML Then IO.File.WriteAllText(strINI_FileName, "")
        strSecName = "VELLENO Terminal VERSION"
        ' Ver is Major.Minor of the running application; for example, Major 5 and Minor 2 give
        ' "5.2".
        WriteIniString(strSecName, "Ver", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)

        strSecName = "Setup"
        WriteIniString(strSecName, "State", CStr(iSEMTerm_WindowState))
        WriteIniString(strSecName, "Left", CStr(lSEMTerm_Left))
        WriteIniString(strSecName, "Top", CStr(lSEMTerm_Top))
        WriteIniString(strSecName, "Width", CStr(lSEMTerm_Width))
        WriteIniString(strSecName, "Height", CStr(lSEMTerm_Height))
        WriteIniString(strSecName, "FullName", CStr(iSEMTerm_Full_Name))
        WriteIniString(strSecName, "UseFileName", CStr(iSEMTerm_Use_FileName))
        WriteIniString(strSecName, "RemFileHistory", CStr(iSEMTerm_Rem_FileHistory))
        WriteIniString(strSecName, "MaxFileHistoryCt", CStr(iSEMTerm_Max_FileHistory))
        WriteIniString(strSecName, "FileHistoryCt", CStr(iFile_History_Ct))
        WriteIniString(strSecName, "RememberDir", CStr(iRemDirectory))
        WriteIniString(strSecName, "LastDir", strLastDirectory)
        WriteIniString(strSecName, "DocCt", CStr(iDoc_Ct))
        WriteIniString(strSecName, "CommCt", CStr(iComm_Ct))
        ' CInt of a Boolean gives -1 for True and 0 for False, so every flag written this way is
        ' stored as -1 or 0.
        WriteIniString(strSecName, "ShowBaudChange", CStr(CInt(bShowBaudChange)))
        WriteIniString(strSecName, "AW_Type", CStr(PreviousActiveWindow.Type))
        WriteIniString(strSecName, "AW_Ptr", CStr(PreviousActiveWindow.Pointer))
        WriteIniString(strSecName, "HT", CStr(CInt(bHideToolBar)))
        WriteIniString(strSecName, "HG", CStr(CInt(bHideGreenPnl)))
        WriteIniString(strSecName, "HS", CStr(CInt(bHideStatusBar)))
        WriteIniString(strSecName, "Opacity", CStr(dOpacity))

        ' The seven editor views each get their own section with the same key set from
        ' WriteViewSettings.
        WriteViewSettings("Documents", TXTView)
        WriteViewSettings("DFLT Settings", DFLTView)
        WriteViewSettings("LMD Programs", LMDView)
        WriteViewSettings("MAI Programs", ASDRIVEView)
        WriteViewSettings("MDI Programs", CYRIRIOView)
        WriteViewSettings("MAM Programs", MAMsView)
        WriteViewSettings("LYNX Programs", LYNXView)
        ' The loop runs from 0 through iDoc_Ct inclusive, so iDoc_Ct = 2 writes the sections
        ' PGM_0, PGM_1 and PGM_2. Format(Ct, "") gives the plain number.
        For Ct = 0 To iDoc_Ct
            With Doc_Win(Ct)
                strSecName = "PGM_" & Format(Ct, "")
                WriteIniString(strSecName, "State", CStr(.State))
                WriteIniString(strSecName, "Left", CStr(.Left))
                WriteIniString(strSecName, "Top", CStr(.Top))
                WriteIniString(strSecName, "Width", CStr(.Width))
                WriteIniString(strSecName, "Height", CStr(.Height))
                WriteIniString(strSecName, "Name", CStr(.Name))
                WriteIniString(strSecName, "NewDoc", CStr(.NewDoc))
                WriteIniString(strSecName, "Device", CStr(.Device))
                WriteIniString(strSecName, "LMDx", CStr(.LMD_Device))
                WriteIniString(strSecName, "WatchCt", CStr(.WatchCt))
                ' Watch entries are numbered from 1, giving keys WLName1, WLValue1, WLEWin1 and so
                ' on. A WatchCt of 0 writes none.
                For Ax = 1 To .WatchCt
                    WriteIniString(strSecName, "WLName" & Format(Ax, ""), CStr(.WatchList(Ax).Name))
                    WriteIniString(strSecName, "WLValue" & Format(Ax, ""), CStr(.WatchList(Ax).Value))
                    WriteIniString(strSecName, "WLEWin" & Format(Ax, ""), CStr(.WatchList(Ax).EditWin))
                Next
            End With
        Next Ct
        ' As with the documents, the terminals run from index 0 through iComm_Ct, so there are
        ' iComm_Ct + 1 sections named Comm_0 onward.
        For Ct = 0 To iComm_Ct
            strSecName = "Comm_" & Format(Ct, "")
            With ANSI_Win(Ct)
                WriteIniString(strSecName, "State", CStr(.Window.State))
                WriteIniString(strSecName, "NewTerm", CStr(CInt(.Window.NewDoc)))
                WriteIniString(strSecName, "Name", CStr(.Window.Name))
                WriteIniString(strSecName, "Left", CStr(.Window.Left))
                WriteIniString(strSecName, "Top", CStr(.Window.Top))
                WriteIniString(strSecName, "Width", CStr(.Window.Width))
                WriteIniString(strSecName, "Height", CStr(.Window.Height))
                WriteIniString(strSecName, "Font", CStr(.Font.Font))
                WriteIniString(strSecName, "Size", CStr(.Font.Size))
                WriteIniString(strSecName, "Bold", CStr(CInt(.Font.Bold)))
                WriteIniString(strSecName, "Italic", CStr(CInt(.Font.Italic)))
                WriteIniString(strSecName, "TabSize", CStr(.TabSize))
                WriteIniString(strSecName, "ForeColor", CStr(.ForeColor))
                WriteIniString(strSecName, "Backcolor", CStr(.BackColor))
                WriteIniString(strSecName, "AutoName", CStr(CInt(.AutoName)))
                WriteIniString(strSecName, "ScrollBars", CStr(.ScrollBars))
                WriteIniString(strSecName, "ScrollRows", CStr(.ScrollRows))
                WriteIniString(strSecName, "WordWrap", CStr(CInt(.WordWrap)))
                WriteIniString(strSecName, "BlockCursor", CStr(.BlockCursor))
                WriteIniString(strSecName, "Port", CStr(.Port))
                WriteIniString(strSecName, "Connected", CStr(CInt(.Connected)))
                WriteIniString(strSecName, "Settings", CStr(.Settings))
                WriteIniString(strSecName, "TranslateCR", CStr(.TranslateCR))
                WriteIniString(strSecName, "CRTranslate", CStr(.CRTranslate))
                WriteIniString(strSecName, "ControlHEX", CStr(.ControlHEX))
                WriteIniString(strSecName, "NotCRLF", CStr(.NotCRLF))
                WriteIniString(strSecName, "DisplayHEX", CStr(.DisplayHEX))
                WriteIniString(strSecName, "RTSActive", CStr(CInt(.RTSActive)))
                WriteIniString(strSecName, "DTRActive", CStr(CInt(.DTRActive)))
                WriteIniString(strSecName, "CharDelay", CStr(.CharDelay))
                WriteIniString(strSecName, "LineDelay", CStr(.LineDelay))
                WriteIniString(strSecName, "TCP_LineDelay", CStr(.TCP_LineDelay))
                WriteIniString(strSecName, "Device", CStr(.Device))
                ' The .CANEnabled flag is stored under the key CANInterface, which is the name a
                ' reader must look for.
                WriteIniString(strSecName, "CANInterface", CStr(CInt(.CANEnabled)))
                WriteIniString(strSecName, "TCPIPEnabled", CStr(CInt(.TCPIPEnabled)))
                WriteIniString(strSecName, "NICAddress", CStr(.NICIPAddress))
                WriteIniString(strSecName, "TCPAddress", CStr(.IPAddress))
                WriteIniString(strSecName, "FKeyEn", CStr(CInt(.FKey_En)))
                WriteIniString(strSecName, "FButtons", CStr(.FButtons))
                WriteIniString(strSecName, "FGroup", CStr(.FuncGrp))
                WriteIniString(strSecName, "FGroupCt", CStr(.FuncGrpCt))
                ' Function keys are saved only while enabled, in groups of ten. With FuncGrpCt =
                ' 2, Ax runs 0 to 19: FGrpName0 is written at Ax 0, FGrpName1 at Ax 10, and the
                ' keys are F1 to F20.
                If .FKey_En Then
                    For Ax = 0 To ((.FuncGrpCt * 10) - 1)
                        If ((Ax Mod 10) = 0) Then
                            ' Ax / 10 is a Double division, but it is only reached when Ax is a
                            ' multiple of 10. The quotient is therefore whole, and CInt and the
                            ' array index both get the exact group number.
                            WriteIniString(strSecName, "FGrpName" & CInt(Ax / 10).ToString, CStr(.FuncGrpName(Ax / 10)))
                        End If
                        ' Each key's caption and data share one value, separated by a tab.
                        WriteIniString(strSecName, "F" & Format(Ax + 1, ""), .FuncKey(Ax).Caption & vbTab & .FuncKey(Ax).Data)
                    Next
                End If
            End With
        Next
        ' The Motion Analyzer section is written every time, whatever the windows hold.
        strSecName = "Motion Analyzer"
        WriteIniString(strSecName, "Left", CStr(MA_LEFT))
        WriteIniString(strSecName, "Top", CStr(MA_TOP))
        WriteIniString(strSecName, "A", CStr(MA_A))
        WriteIniString(strSecName, "D", CStr(MA_D))
        WriteIniString(strSecName, "VI", CStr(MA_VI))
        WriteIniString(strSecName, "VM", CStr(MA_VM))
        WriteIniString(strSecName, "VS", CStr(MA_VS))
        WriteIniString(strSecName, "S", CStr(MA_S))
        WriteIniString(strSecName, "AT", CStr(MA_AT))
        WriteIniString(strSecName, "AJ", CStr(MA_AJ))
        WriteIniString(strSecName, "DT", CStr(MA_DT))
        WriteIniString(strSecName, "DJ", CStr(MA_DJ))
        WriteIniString(strSecName, "SC", CStr(MA_SC))
        WriteIniString(strSecName, "SA", CStr(MA_SA))
        WriteIniString(strSecName, "MS", CStr(MA_MS))
        WriteIniString(strSecName, "UNITS", CStr(MA_UNITS))
        WriteIniString(strSecName, "GRAPH", CStr(MA_GRAPH))
        WriteIniString(strSecName, "ENCLINES", CStr(MA_ENCLINES))
        WriteIniString(strSecName, "ENCEN", CStr(MA_ENCEN))
        WriteIniString(strSecName, "COLOR", CStr(MA_COLOR))
        WriteIniString(strSecName, "SEPS", CStr(MA_SEPS))
        ' The RAM Viewer and Device Settings sections are written only in factory mode, so a
        ' normal save leaves them out.
        If bFactory Then
            strSecName = "RAM Viewer"
            WriteIniString(strSecName, "Left", CStr(lRV_Left))
            WriteIniString(strSecName, "Top", CStr(lRV_Top))
            WriteIniString(strSecName, "Height", CStr(lRV_Height))
            WriteIniString(strSecName, "Width", CStr(lRV_Width))
            WriteIniString(strSecName, "Eyes", CStr(iRV_Eyes))
            WriteIniString(strSecName, "TTs", CStr(iRV_TT_Type))
            WriteIniString(strSecName, "Bytes", CStr(iRV_ColBytes))
            WriteIniString(strSecName, "Endian", CStr(iRV_Endian))
            strSecName = "Device Settings"
            WriteIniString(strSecName, "Top", CStr(DS_Top))
            WriteIniString(strSecName, "Left", CStr(DS_Left))
            ' Colours here are stored by Color.Name: a known colour keeps its name, and any other
            ' colour is stored as its hex ARGB text.
            WriteIniString(strSecName, "FColor", DS_FColor.Name)
            WriteIniString(strSecName, "BColor", DS_BColor.Name)
        End If
        ' The XML conversion must come last, because it reads back all the INI text written above.
        If bXML Then WriteSetupXML()
    End Sub

    ''' <summary>
    ''' Turns the INI text just written into the XML that ReadSetupData reads: one element per
    ''' section (blanks as underscores, PGM_n as Pgm_n, a terminal's TabSize as Tab) with its keys as
    ''' attributes. GetSetupInfo reads any file under 9440 bytes as INI text, so a shorter result
    ''' keeps the INI text.
    ''' </summary>
    Private Sub WriteSetupXML()
        Dim xeRoot As New XElement("VELLENO_Terminal")
        Dim xeSection As XElement = Nothing
        Dim iPos As Integer
        ' Each line of the file just written is visited in order, so every key lands in the most
        ' recent section element.
        For Each strLine As String In IO.File.ReadAllLines(strINI_FileName)
            ' InStr returns 0 when the line has no "=", and such a line adds no attribute.
            iPos = InStr(strLine, "=")
            If strLine.StartsWith("[") Then
                ' Mid strips the brackets, spaces become underscores, and PGM_ becomes Pgm_. For
                ' example, "[MAI Programs]" becomes MAI_Programs, "[PGM_3]" becomes Pgm_3, and
                ' "[VELLENO Terminal VERSION]" becomes VELLENO_Terminal_VERSION.
                xeSection = New XElement(Replace(Replace(Mid(strLine, 2, Len(strLine) - 2), " ", "_"), "PGM_", "Pgm_"))
                xeRoot.Add(xeSection)
            ElseIf iPos > 1 Then
                ' The attribute name is the text before the first "=", and the value is everything
                ' after it. For example, "Left=120" gives Left="120", and a value containing "="
                ' stays whole. In a Comm_ section, TabSize is renamed Tab. SetAttributeValue
                ' overwrites an attribute of the same name, so if a key appears twice in a
                ' section, its last value is kept.
                xeSection.SetAttributeValue(If(xeSection.Name.LocalName.StartsWith("Comm_") And Left(strLine, iPos - 1) = "TabSize", "Tab", Left(strLine, iPos - 1)), Mid(strLine, iPos + 1))
            End If
        Next
        ' The length tested is that of the XML text, not of the INI file. An XML string of, say,
        ' 9000 characters is not saved, and the INI text written above stays as the file.
        If xeRoot.ToString.Length >= 9440 Then xeRoot.Save(strINI_FileName)
    End Sub

    ''' <summary>One editor view's font, layout and colours, under the keys ReadSetupInfo reads.</summary>
    Private Sub WriteViewSettings(ByVal strSecName As String, ByVal View As EDITOR_WINDOW)
        With View
            WriteIniString(strSecName, "Font", CStr(.Font.Font))
            WriteIniString(strSecName, "Size", CStr(.Font.Size))
            ' Editor views store their tab width under Tab, while terminals use TabSize in their
            ' INI section.
            WriteIniString(strSecName, "Tab", CStr(.TabSize))
            WriteIniString(strSecName, "TabEn", CStr(CInt(.TabEn)))
            WriteIniString(strSecName, "AIndent", CStr(CInt(.AIndnt)))
            ' Masking with &HFFFFFF drops the alpha byte and keeps red, green and blue. Opaque
            ' red, ARGB &HFFFF0000 (the Integer -65536), is therefore stored as 16711680, and
            ' every stored colour is non-negative.
            WriteIniString(strSecName, "ForeColor", CStr((.ForeColor.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "Backcolor", CStr((.BackColor.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "Bold", CStr(CInt(.Bold)))
            WriteIniString(strSecName, "Italic", CStr(CInt(.Italic)))
            WriteIniString(strSecName, "VarFGnd", CStr((.VarFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "VarBGnd", CStr((.VarBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "VarBold", CStr(CInt(.VarBold)))
            WriteIniString(strSecName, "VarItalic", CStr(CInt(.VarItalic)))
            WriteIniString(strSecName, "CmtFGnd", CStr((.CmtFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "CmtBGnd", CStr((.CmtBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "CmtBold", CStr(CInt(.CmtBold)))
            WriteIniString(strSecName, "CmtItalic", CStr(CInt(.CmtItalic)))
            WriteIniString(strSecName, "KWdFGnd", CStr((.KWdFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "KWdBGnd", CStr((.KWdBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "KWdBold", CStr(CInt(.KWdBold)))
            WriteIniString(strSecName, "KWdItalic", CStr(CInt(.KWdItalic)))
            WriteIniString(strSecName, "NumFGnd", CStr((.NumFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "NumBGnd", CStr((.NumBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "NumBold", CStr(CInt(.NumBold)))
            WriteIniString(strSecName, "NumItalic", CStr(CInt(.NumItalic)))
            WriteIniString(strSecName, "TxtFGnd", CStr((.TxtFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "TxtBGnd", CStr((.TxtBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "TxtBold", CStr(CInt(.TxtBold)))
            WriteIniString(strSecName, "TxtItalic", CStr(CInt(.TxtItalic)))
            WriteIniString(strSecName, "SymFGnd", CStr((.SymFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "SymBGnd", CStr((.SymBGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "SymBold", CStr(CInt(.SymBold)))
            WriteIniString(strSecName, "SymItalic", CStr(CInt(.SymItalic)))
            ' The ExPt colours have no bold or italic keys, unlike the other colour groups.
            WriteIniString(strSecName, "ExPtFGnd", CStr((.ExPtFGnd.ToArgb And &HFFFFFF)))
            WriteIniString(strSecName, "ExPtBGnd", CStr((.ExPtBGnd.ToArgb And &HFFFFFF)))
        End With
    End Sub
End Module
