''' <summary>
''' The advanced screen, an MDI child of frmMDImain. The simple screen forwards its CAN buttons
''' here, and the poller reads and writes these controls through the default instance.
''' </summary>
Public Class Form1

    ''' <summary>Opens the adapter at the baud selected in the list; Label2 then shows it open.</summary>
    Public Sub CAN_InitKey_Click(sender As Object, e As EventArgs) Handles CAN_InitKey.Click
        Dim iBaud As Object = BaudCodes(ListBox1_BaudSelect.SelectedIndex)
        Dim rc As Object = PCAN_USB.Init(iBaud, 0)
        If rc = 0 Then
            Label2.Text = "Open at " & BaudDecode(iBaud)
        Else
            Label2.Text = "Closed. Init failed: " & Code_To_Status(rc)
        End If
        Init_Of_Glb_Parameters()
        CAN_StatusKey_Click(sender, e)
    End Sub

    Public Sub CAN_CloseKey_Click(sender As Object, e As EventArgs) Handles CAN_CloseKey.Click
        PCAN_USB.Close()
        Label2.Text = "Closed."
        CAN_StatusKey_Click(sender, e)
    End Sub

    Public Sub CAN_StatusKey_Click(sender As Object, e As EventArgs) Handles CAN_StatusKey.Click
        LabelCanStatus.Text = Code_To_Status(PCAN_USB.Status())
        frmCyriRioCANopenIntLIGHT.lblLabel2.Text = Label2.Text
        frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = LabelCanStatus.Text
    End Sub

    Public Sub CAN_VersionInfoKey_Click(sender As Object, e As EventArgs) Handles CAN_VersionInfoKey.Click
        Dim sInfo As String = ""
        PCAN_USB.VersionInfo(sInfo)
        Label4.Text = sInfo
        frmCyriRioCANopenIntLIGHT.lblLabel4.Text = sInfo
    End Sub

    ''' <summary>Reopens the adapter at the selected baud and talks to the node id in Text1_NodeId.</summary>
    Public Sub Cmd1SetNodeId_Click(sender As Object, e As EventArgs) Handles Cmd1SetNodeId.Click
        CAN_InitKey_Click(sender, e)
        Label8glbNodeId.Text = " for NodeId " & Hex(glbNodeId) & "h"
    End Sub

    ''' <summary>The node id is hex: other printable keys are dropped.</summary>
    Public Sub Text1_NodeId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text1_NodeId.KeyPress
        If Not Uri.IsHexDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub cmdHalt_Click(sender As Object, e As EventArgs) Handles cmdHalt.Click
        cmdHalt.Text = If(cmdHalt.Text = "Motion", "Halt", "Motion")
        cmdHalt.Tag = "W"
    End Sub

    Private Sub cmdOperToggle_Click(sender As Object, e As EventArgs) Handles cmdOperToggle.Click
        cmdOperToggle.Tag = "W"
    End Sub

    Private Sub cmdImed_Click(sender As Object, e As EventArgs) Handles cmdImed.Click
        cmdImed.Text = If(cmdImed.Text = "Immediate", "Buffered", "Immediate")
    End Sub

    Private Sub cmdRelAbsN_Click(sender As Object, e As EventArgs) Handles cmdRelAbsN.Click
        cmdRelAbsN.Text = If(cmdRelAbsN.Text = "Relative", "Absolute", "Relative")
    End Sub

    ''' <summary>The exercise cycle starts counting afresh each time it is switched on.</summary>
    Private Sub Cmd1Exercise_Click(sender As Object, e As EventArgs) Handles Cmd1Exercise.Click
        Cmd1Exercise.Text = If(Cmd1Exercise.Text = "Exercise On", "Exercise Off", "Exercise On")
        glbElapsedTimeS = -1
    End Sub

    Private Sub Cmd1DisplayForm2_Click(sender As Object, e As EventArgs) Handles Cmd1DisplayForm2.Click
        Cmd1DisplayForm2.Text = If(Cmd1DisplayForm2.Text = "Remove Graph", "Display Graph", "Remove Graph")
    End Sub

    ''' <summary>The next monitor pass saves (1010h) or restores (1011h) the parameters and shows the status.</summary>
    Private Sub Cmd1SaveWindow_Click(sender As Object, e As EventArgs) Handles Cmd1SaveWindow.Click
        Cmd1SaveWindow.Tag = "W"
    End Sub

    Private Sub Cmd1LoadWindow_Click(sender As Object, e As EventArgs) Handles Cmd1LoadWindow.Click
        Cmd1LoadWindow.Tag = "W"
    End Sub

    ''' <summary>Called once both screens are hidden, before the program ends.</summary>
    Public Sub EndThis()
        CheckMonitorSdo.Checked = False
        PCAN_USB.Close()
    End Sub
End Class
