Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Factory items (-f on the command line) and the Utilities menu. The other programs of this
    ''' repository lie at top\part\src\bin\Debug\net48, top being a folder above this
    ''' program's; a menu item is enabled where its program is found.
    ''' </summary>
    Private Sub frmMain_LoadUtilities(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the exact argument "-f" counts; without it the two factory items are hidden.
        blnFACTORY = My.Application.CommandLineArgs.Contains("-f")
        DownloadUserPgmToolStripMenuItem.Visible = blnFACTORY
        UpgradeMCodeFirmwareToolStripMenuItem.Visible = blnFACTORY

        ' Each call searches on its own and enables its menu item only when the program is found;
        ' otherwise the item is left as it was.
        FindUtility("005_prjPulseDirection", "Pulse Direction Interface.exe", procLMDxP, mnuPulseAndDirectionInterfaceMenuItem)
        FindUtility("004_MOTIONTerminal", "MOTIONTerminal.exe", procLMDxM, mnuMotionControlInterfaceMenuItem)
        FindUtility("003_prgCyriRioCANopenUtility", "prgCyriRioCANopenUtility.exe", procLMDxA, mnuCANopenInterfaceMenuItem)
    End Sub

    Private Sub FindUtility(ByVal strPart As String, ByVal strExe As String, ByVal proc As ProcessStartInfo, ByVal mnu As ToolStripMenuItem)
        ' The part of the path below the top folder, e.g.
        ' 005_prjPulseDirection\src\bin\Debug\net48\Pulse Direction Interface.exe.
        Dim strPath As String = Path.Combine(strPart, "src", "bin", "Debug", "net48", strExe)
        ' This field is shared and overwritten by each call, so after the load it holds the last
        ' utility's top folder, or Nothing.
        strWrprInstallDir = AppDomain.CurrentDomain.BaseDirectory
        ' The search climbs one folder per pass from the running program's folder;
        ' GetDirectoryName returns Nothing above a drive root, which ends the loop with no match.
        Do Until strWrprInstallDir Is Nothing OrElse File.Exists(Path.Combine(strWrprInstallDir, strPath))
            strWrprInstallDir = Path.GetDirectoryName(strWrprInstallDir)
        Loop
        If strWrprInstallDir IsNot Nothing Then
            strPath = Path.Combine(strWrprInstallDir, strPath)
            ' proc is the form's shared ProcessStartInfo, so filling it here is what StartUtility
            ' later launches.
            proc.FileName = strPath
            ' The utility runs from its own folder, so the relative paths it opens resolve there.
            proc.WorkingDirectory = Path.GetDirectoryName(strPath)
            mnu.Enabled = True
        End If
    End Sub

    Private Sub StartUtility(ByVal proc As ProcessStartInfo)
        Try
            ' Any failure to start is shown in a message box, not raised.
            Process.Start(proc)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Utilities")
        End Try
    End Sub

    Private Sub mnuPulseAndDirectionInterfaceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPulseAndDirectionInterfaceMenuItem.Click
        StartUtility(procLMDxP)
    End Sub

    Private Sub mnuMotionControlInterfaceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMotionControlInterfaceMenuItem.Click
        StartUtility(procLMDxM)
    End Sub

    Private Sub mnuCANopenInterfaceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCANopenInterfaceMenuItem.Click
        StartUtility(procLMDxA)
    End Sub

    ''' <summary>
    ''' Saves the user settings of this PC's side (addresses, port, adapter, broadcast, font unit)
    ''' as Name=Value lines.
    ''' </summary>
    Private Sub mnuSettingsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettingsSave.Click
        Dim strIPs As New List(Of String)
        Try
            sfdSaveFile.Title = "Save user settings"
            sfdSaveFile.Filter = "User settings(*.ini)|*.ini"
            ' The dialog opens in the current folder with the last settings file's name.
            sfdSaveFile.InitialDirectory = CurDir()
            sfdSaveFile.FileName = Path.GetFileName(strSettingsFile)
            ' On cancel, neither the file nor strSettingsFile changes.
            If sfdSaveFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            strSettingsFile = sfdSaveFile.FileName
            For Each oIP As Object In cboIPAddy.Items
                strIPs.Add(oIP.ToString)
            Next
            ' Open applies lines in the order written, so IPList clears and refills the list
            ' before IPAddress sets the text.
            File.WriteAllLines(strSettingsFile, New String() {"IPList=" & Join(strIPs.ToArray, ";"), "IPAddress=" & cboIPAddy.Text, "Port=" & txtPortNo.Text,
                "NIC=" & cboNICs.Text, "EnableBroadcast=" & mnuEnableBroadcast.Checked.ToString, "Broadcast=" & txtBroadcastAddy.Text,
                "FontUnit=" & If(mnuFontUPixel.Checked, "Pixel", "Point")})
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub mnuSettingsOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettingsOpen.Click
        Dim ofdSettings As New OpenFileDialog With {.Title = "Open user settings", .Filter = "User settings(*.ini)|*.ini", .InitialDirectory = CurDir()}
        Dim strVal As String
        Try
            If ofdSettings.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            strSettingsFile = ofdSettings.FileName
            For Each strLine As String In File.ReadAllLines(strSettingsFile)
                strVal = Mid(strLine, InStr(strLine, "=") + 1)
                Select Case Split(strLine, "=")(0)
                    Case "IPList"
                        cboIPAddy.Items.Clear()
                        ' The check keeps an empty list from getting one blank entry, since Split
                        ' of "" returns one empty string.
                        If strVal <> "" Then cboIPAddy.Items.AddRange(Split(strVal, ";"))
                    Case "IPAddress" : cboIPAddy.Text = strVal
                    Case "Port" : txtPortNo.Text = strVal
                    Case "NIC"
                        ' A name that is not listed gives -1, which clears the selection, and the
                        ' adapter is not selected.
                        cboNICs.SelectedIndex = cboNICs.FindStringExact(strVal)
                        If cboNICs.SelectedIndex >= 0 Then cmdSelectNIC_Click(cmdSelectNIC, e)
                    Case "EnableBroadcast"
                        ' The handler flips the check mark, so it is called only when the saved
                        ' state differs; a value CBool cannot read throws, and the lines after it
                        ' are skipped.
                        If CBool(strVal) <> mnuEnableBroadcast.Checked Then mnuEnableBroadcast_Click(mnuEnableBroadcast, e)
                    Case "Broadcast" : txtBroadcastAddy.Text = strVal
                    Case "FontUnit"
                        ' The menu item goes in as the sender so the handler picks the unit; any
                        ' value but "Pixel" gives points.
                        mnuFontUnit_Click(If(strVal = "Pixel", mnuFontUPixel, mnuFont_UPoint), e)
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>The fonts of all controls take the chosen unit at the same size.</summary>
    Private Sub mnuFontUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFont_UPoint.Click, mnuFontUPixel.Click
        Dim unit As GraphicsUnit = If(sender Is mnuFontUPixel, GraphicsUnit.Pixel, GraphicsUnit.Point)
        mnuFont_UPoint.Checked = (unit = GraphicsUnit.Point)
        mnuFontUPixel.Checked = (unit = GraphicsUnit.Pixel)
        ' The walk starts at the form's child controls, so the form's own font is not changed.
        SetFontUnit(Me, unit)
    End Sub

    Private Sub SetFontUnit(ByVal ctl As Control, ByVal unit As GraphicsUnit)
        For Each c As Control In ctl.Controls
            ' The number stays and only the unit changes, so a 9-point font becomes 9 pixels; the
            ' recursive call reaches controls nested in containers.
            If c.Font.Unit <> unit Then c.Font = New Font(c.Font.FontFamily, c.Font.Size, c.Font.Style, unit)
            SetFontUnit(c, unit)
        Next
    End Sub

    ''' <summary>
    ''' SPI followed by '0' sets the EIP_PNIO legacy mode, '1' the hybrid mode (SPIr reads it);
    ''' the unit's SPIr reply sets the check mark.
    ''' </summary>
    Private Sub mnuEIPPNIOLegacyMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEIPPNIOLegacyMode.Click
        ' Bytes are 136, ':', "SPI", then '1' when the item is checked at the click or '0' when it
        ' is not.
        Dim bufE() As Byte = {&H88, &H3A, &H53, &H50, &H49, If(mnuEIPPNIOLegacyMode.Checked, &H31, &H30)}
        send_socket(bufE, 1, False)
    End Sub
    ''' <summary>
    ''' The TFTP window is closed only when it is among the open forms; its own FormClosed stops its
    ''' socket.
    ''' </summary>
    Private Sub frmMain_FormClosedTFTP(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The TFTP server stops with its window.
        If My.Application.OpenForms.Cast(Of Form).Contains(frmTFTP) Then frmTFTP.Close()
    End Sub
End Class
