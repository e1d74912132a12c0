''' <summary>
''' The tool menus: the other programs (Utilities), the tooltip and Factory menus, the firmware
''' upgrade (Update Firmware) and the encoder remap (View menu).
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Utilities, tooltips and factory"
    Private Sub mnuMotionControlInterface_Click(sender As Object, e As EventArgs) Handles mnuMotionControlInterface.Click
        StartUtility(procLMDxM)
    End Sub

    Private Sub mnuCANopenInterface_Click(sender As Object, e As EventArgs) Handles mnuCANopenInterface.Click
        StartUtility(procLMDxA)
    End Sub

    Private Sub mnuEthernInterface_Click(sender As Object, e As EventArgs) Handles mnuEthernInterface.Click
        StartUtility(procLMDxE)
    End Sub

    Private Sub StartUtility(ByVal procLMDx As ProcessStartInfo)
        Try
            Process.Start(procLMDx)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>Off and On work as a pair: the one clicked is checked, the other cleared.</summary>
    Private Sub mnuToolOn_Click(sender As Object, e As EventArgs) Handles mnuToolOn.Click, mnuToolOff.Click
        mnuToolOn.Checked = sender Is mnuToolOn
        mnuToolOff.Checked = sender Is mnuToolOff
        tooltip1.Active = mnuToolOn.Checked
    End Sub

    Private Sub mnuToolBalloonType_Click(sender As Object, e As EventArgs) Handles mnuToolBalloonType.Click
        tooltip1.IsBalloon = mnuToolBalloonType.Checked
    End Sub

    ''' <summary>Shows the Factory tab, in the advanced view that holds the tabs.</summary>
    Private Sub mnuFactory_Click(sender As Object, e As EventArgs) Handles mnuFactory.Click
        radAdvancedMode.Checked = True
        tabMain.SelectedTab = tbgFactory
    End Sub
#End Region

End Class
