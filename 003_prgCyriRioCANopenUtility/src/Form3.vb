''' <summary>
''' The firmware upgrade window. The poller reads Timer3 and Visible (no monitoring while it
''' shows); the "Upgrade Unit" button and the shell's "Open firmware upgrade file" show it. Its
''' place and file are kept in the [Start]Form3 section of CANupgrader.ini.
''' </summary>
Public Class Form3

    ''' <summary>Picks the file with the simple screen's upgrade-file dialog.</summary>
    Public Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        If frmCyriRioCANopenIntLIGHT.ofdOpenApp.ShowDialog() = DialogResult.OK Then txtFile.Text = frmCyriRioCANopenIntLIGHT.ofdOpenApp.FileName
    End Sub

    ''' <summary>
    ''' A file whose name shows it is for this unit type (DetermineFileType) has its S-records (the
    ''' firmware.s19 text) sent to the node's program data, 1F50h.1, by segmented download; then the
    ''' program is started (1F51h.1 = 1) and the node's application version (100Ah) read back.
    ''' </summary>
    Private Sub cmdUpgrade_Click(sender As Object, e As EventArgs) Handles cmdUpgrade.Click
        Dim sType As String = DetermineFileType(IO.Path.GetFileName(txtFile.Text))
        glbUpgradeFileMatchesUnitType = (sType = "CyriRio")
        txtStatus.Text = "File type: " & sType & vbCrLf
        If Not glbUpgradeFileMatchesUnitType Then
            txtStatus.AppendText("The file does not match this unit type (CyriRio)." & vbCrLf)
            Exit Sub
        End If
        glbUpgradeTxCOB = &H600 + glbNodeId
        glbUpgradeRxCOB = &H580 + glbNodeId
        txtStatus.AppendText("Sending on " & Hex(glbUpgradeTxCOB) & "h, replies on " & Hex(glbUpgradeRxCOB) & "h" & vbCrLf)
        Write_Index_Vstring(&H1F50, 1, IO.File.ReadAllText(txtFile.Text))
        If Write_Index(&H1F51, 1, 1, 1) <> 0 Then
            txtStatus.AppendText("Upgrade failed: the unit refused the file." & vbCrLf)
        Else
            glbAppSoftVer = Read_Index_Vstring(&H100A, 0, True)
            txtStatus.AppendText("Upgrade done. Application version: " & glbAppSoftVer & vbCrLf)
        End If
    End Sub

    ''' <summary>Each time the window opens it shows the place and file kept in CANupgrader.ini.</summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load
        frmCyriRioCANopenIntLIGHT.LoadInfoFromIniFile()
    End Sub

    Private Sub Form3_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim iFile As Integer = FreeFile()
        FileOpen(iFile, strGetAndOrEstablish_AppUserDataLocation() + "\" + "CANupgrader.ini", OpenMode.Output)
        PrintLine(iFile, "[Start]Form3")
        PrintLine(iFile, "Left=" & Left)
        PrintLine(iFile, "Top=" & Top)
        PrintLine(iFile, "PgmText=" & txtFile.Text)
        PrintLine(iFile, "")
        PrintLine(iFile, "[End]Form3")
        FileClose(iFile)
        Form1.CheckMonitorSdo.Checked = True
    End Sub
End Class
