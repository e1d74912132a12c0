Imports System.IO
Imports System.Reflection
Imports MT = MOTION_Terminal

''' <summary>004 MOTIONTerminal: start and message boxes (T1), preferences (T14), windows (T15).</summary>
Public Class MOTIONTerminalTests
    ' The main window as the program starts it (its default instance), shown once for all tests.
    Private Shared Function MainWindow() As MT.frmVELLENOTerminal
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If Not f.Visible Then
            ' The program reads its reserved-word files from the entry program's folder, which here
            ' is the test host's: load them from the test's folder first (the start keeps them).
            MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
            MT.bSCurves = True
            MT.bSet_EditorSettings(1)
            f.Show()
        End If
        WaitFor(Function() f.MdiChildren.Length >= 2, 20)
        Return f
    End Function

    ' A menu item's MouseUp, which is where the program handles its Window menu.
    Private Shared Sub MouseUpOn(item As ToolStripItem)
        GetType(ToolStripItem).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Application.DoEvents()
    End Sub

    ' Start: the settings load, the main window opens one editor and one terminal window.
    <Fact>
    Public Sub StartOpensOneEditorAndOneTerminal()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Assert.Single(f.MdiChildren.OfType(Of MT.frmEdit))
        Assert.Single(f.MdiChildren.OfType(Of MT.frmTerm))
    End Sub

    ' Window menu: tile side by side, cascade, and the list of open windows.
    <Fact>
    Public Sub WindowMenuTilesCascadesAndListsTheWindows()
        Dim f As MT.frmVELLENOTerminal = MainWindow()
        Dim w() As Form = f.MdiChildren
        MouseUpOn(f.mnuCascade)
        Assert.NotEqual(w(0).Top, w(1).Top)
        MouseUpOn(f.mnuTileVert)
        Assert.Equal(w(0).Top, w(1).Top)
        Assert.NotEqual(w(0).Left, w(1).Left)
        Dim names = f.mnuWindow.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) IsNumeric(i.Name)).Select(Function(i) i.Text).ToList()
        Assert.Equal(2, names.Count)
        Assert.Contains("Program1", names)
    End Sub
    ' The message box MDMsgBox shows: buttons from the style, the default button, the button pressed.
    <Fact>
    Public Sub MessageBoxOffersTheStylesButtonsAndReturnsThePressedOne()
        MT.strMessage = "Save Current Settings?"
        MT.iMsgBoxStyle = MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2
        MT.strTitle = "Load Preference File"
        MT.bCheckBox = False
        Dim f As New MT.frmMDMsgBox()
        f.Show()
        Assert.Equal("Load Preference File", f.Text)
        Assert.Equal(3, f.flpButtons.Controls.Count)
        Dim btn As Button = CType(f.AcceptButton, Button)
        Assert.Equal("&No", btn.Text)
        btn.PerformClick()
        Assert.Equal(DialogResult.No, f.DialogResult)
        f.Dispose()
    End Sub

    ' Save Prefs then a restart: what WriteSetupInfo writes, ReadSetupInfo reads back.
    <Fact>
    Public Sub SavedPreferencesComeBack()
        MT.strINI_FileName = Path.Combine(Path.GetTempPath(), "prefs_" & Guid.NewGuid.ToString("N") & ".ltm")
        MT.ReadSetupInfo()
        MT.lSEMTerm_Width = 900 : MT.lSEMTerm_Height = 700 : MT.bHideToolBar = True
        MT.ANSI_Win(0).Settings = "19200,N,8,1"
        MT.WriteSetupInfo()
        MT.lSEMTerm_Width = 1 : MT.lSEMTerm_Height = 1 : MT.bHideToolBar = False
        MT.ANSI_Win(0).Settings = ""
        MT.ReadSetupInfo()
        Assert.Equal(900L, MT.lSEMTerm_Width)
        Assert.Equal(700L, MT.lSEMTerm_Height)
        Assert.True(MT.bHideToolBar)
        Assert.Equal("19200,N,8,1", MT.ANSI_Win(0).Settings)
        File.Delete(MT.strINI_FileName)
    End Sub

    ' An .ltmx settings file big enough to be read as XML is written as the XML that ReadSetupData
    ' reads, and GetSetupInfo brings the state back from it.
    <Fact>
    Public Sub SavedPreferencesComeBackFromTheXmlFile()
        Dim strBase As String = Path.Combine(Path.GetTempPath(), "prefs_" & Guid.NewGuid.ToString("N"))
        File.WriteAllLines(strBase & ".ltm", {"[VELLENO Terminal VERSION]", "Ver=5.0", "[Setup]", "CommCt=12"})
        MT.strINI_FileName = strBase & ".ltm"
        MT.ReadSetupInfo()
        MT.lSEMTerm_Width = 800 : MT.ANSI_Win(12).Settings = "115200,N,8,1" : MT.ANSI_Win(3).TabSize = 7
        MT.strINI_FileName = strBase & ".ltmX"
        MT.WriteSetupInfo()
        Assert.Contains("<Comm_12 ", File.ReadAllText(MT.strINI_FileName))
        MT.lSEMTerm_Width = 1 : MT.ANSI_Win(12).Settings = "" : MT.ANSI_Win(3).TabSize = 1
        MT.iDoc_Ct = 0 : MT.iComm_Ct = 0         ' as at a start or Load Preferences
        MT.GetSetupInfo()
        Assert.Equal(800L, MT.lSEMTerm_Width)
        Assert.Equal("115200,N,8,1", MT.ANSI_Win(12).Settings)
        Assert.Equal(7, MT.ANSI_Win(3).TabSize)
        File.Delete(strBase & ".ltm") : File.Delete(MT.strINI_FileName)
    End Sub

    ' Preferences saved after the program editor was closed (DocCt=0, FileHistoryCt=1) come back
    ' with no recent file, as their programs name none (the File menu would index a missing one).
    <Fact>
    Public Sub PreferencesSavedWithoutAnEditorHaveNoRecentFile()
        MT.strINI_FileName = Path.Combine(Path.GetTempPath(), "prefs_" & Guid.NewGuid.ToString("N") & ".ltm")
        File.WriteAllLines(MT.strINI_FileName, {"[VELLENO Terminal VERSION]", "Ver=5.0", "[Setup]", "FileHistoryCt=1", "DocCt=0"})
        MT.strFile_History = Nothing            ' as in a new process
        MT.ReadSetupInfo()
        Assert.Equal(0, MT.iFile_History_Ct)
        File.Delete(MT.strINI_FileName)
    End Sub

    ' A settings file with bad values: text where a number belongs reads as 0, and the reader
    ' clamps scroll rows to 5000 and turns a negative translate flag into 1.
    <Fact>
    Public Sub BadValuesInTheSettingsFileAreReadAsTheCodeSays()
        MT.strINI_FileName = Path.Combine(Path.GetTempPath(), "bad_" & Guid.NewGuid.ToString("N") & ".ltm")
        File.WriteAllLines(MT.strINI_FileName, {"[VELLENO Terminal VERSION]", "Ver=5.0", "[Setup]", "Width=abc", "[Comm_0]", "ScrollRows=99999", "TranslateCR=-1", "Settings=""38400,N,8,1"""})
        MT.ReadSetupInfo()
        Assert.Equal(0L, MT.lSEMTerm_Width)
        Assert.Equal(5000L, MT.ANSI_Win(0).ScrollRows)
        Assert.Equal(1, MT.ANSI_Win(0).TranslateCR)
        Assert.Equal("38400,N,8,1", MT.ANSI_Win(0).Settings)
        File.Delete(MT.strINI_FileName)
    End Sub
End Class
