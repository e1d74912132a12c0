Imports System.IO
Imports CanAdapter
Imports prgCyriRioCANopenUtility
Imports prgCyriRioCANopenUtility.Module1
Imports Tests.CANopenTests

''' <summary>
''' Part 003's tools (remap, firmware upgrade, NVM, advanced monitor, encoder sync tests, menus)
''' through its own screens against the simulated node, with the helpers of CANopenTests.
''' </summary>
Public Class CANopenToolsTests
    <Fact>
    Public Sub N7_PositionMoveFromOperationEnabledKeepsTheDriveEnabled()
        Open()
        Node(&H6040, 0).Value = &HF
        Node(&H6041, 0).Value = &H27
        Simple.TextBox_Set_Pos_Vel.Text = "500"
        Simple.Button_Go.PerformClick()
        Assert.True(Pump(Function() Node(&H607A, 0).Value = 500))
        Assert.Equal(&H27L, Node(&H6041, 0).Value)
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Simple.Hide()
        Dim exe As String = Path.Combine(Top(), "003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", exe) With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
        Try
            Dim shell As String = ""
            Assert.True(WaitFor(Function()
                                    shell = X("search --onlyvisible --name ""^LMD CanOpen$""")
                                    Return shell <> "" AndAlso X("search --onlyvisible --name ""^CANopen Interface$""") <> ""
                                End Function, 30))
            X("mousemove --window " & shell & " 29 14 click 1")
            Threading.Thread.Sleep(1000)
            X("mousemove --window " & shell & " 61 134 click 1")
            Assert.True(p.WaitForExit(15000))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub
End Class
