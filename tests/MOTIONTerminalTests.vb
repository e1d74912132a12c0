Imports System.IO
Imports MT = MOTION_Terminal

''' <summary>004 MOTIONTerminal: message boxes (T1) and preferences (T14).</summary>
Public Class MOTIONTerminalTests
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
