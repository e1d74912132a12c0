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

#Region "Encoder remap"
    ''' <summary>
    ''' Encoder Remap Utility: the remap shared with 002 (EncoderRemap), over the serial port. After a
    ''' remap everything is read back, so the screen shows what it left.
    ''' </summary>
    Private Sub mnuReMap_Click(sender As Object, e As EventArgs) Handles mnuReMap.Click
        If Not SerialPort1.IsOpen Then
            MsgBox("COM Port is closed.", MsgBoxStyle.Critical, "Check COM Port!")
            Exit Sub
        End If
        Me.UseWaitCursor = True
        If RemapEncoder(AddressOf RemapQuery) Then cmdRecall_Click(0, e)
        Me.UseWaitCursor = False
    End Sub

    Private Function RemapQuery(ByVal strCmd As String, ByVal iWait As Integer) As String
        Garbage = serRead()
        serWrite(strCmd & Chr(iMsgTerm))
        msDelay(iWait)
        Return SendToScript(serRead, strCmd, False, False)
    End Function
#End Region

#Region "Firmware upgrade"
    ''' <summary>
    ''' Update Firmware: after the caution box (Dialog1) is answered with its OK button, the chosen
    ''' Intel-HEX file (*.LMD) is sent to the drive by DownloadFirmware.
    ''' </summary>
    Private Sub mnuUpgrade_Click(sender As Object, e As EventArgs) Handles mnuUpgrade.Click
        If Not SerialPort1.IsOpen Then
            MsgBox("COM Port is closed.", MsgBoxStyle.Critical, "Check COM Port!")
            Exit Sub
        End If
        If Dialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        ofdOpenUpgrade.Filter = "Firmware Files(" & strUpgrd_SafeFile & ")|" & strUpgrd_SafeFile
        ofdOpenUpgrade.FileName = ""
        ' A folder of its own: Mono's dialog otherwise may open on its virtual Desktop, where Open does nothing.
        ofdOpenUpgrade.InitialDirectory = If(strUpgFileDir <> "", strUpgFileDir, Application.StartupPath)
        If ofdOpenUpgrade.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        strUpgd_File = ofdOpenUpgrade.FileName
        strUpgFileDir = IO.Path.GetDirectoryName(strUpgd_File)
        If DownloadFirmware(strUpgd_File) = DOWNLOAD_OK Then
            MsgBox("Firmware updated to version " & txtFWVer.Text & ".", MsgBoxStyle.Information, "Update Firmware")
        End If
    End Sub

    ''' <summary>
    ''' Every line of the file is parsed as a record (IntelHEXrec) and its checksum checked before
    ''' anything is sent; a bad line is named and nothing goes out. The drive is then put in its
    ''' upgrade mode with the command the family's terminal program uses, "UG 2956102", and the port
    ''' runs at the baud in mnuUpgrade's Tag (19200). Each record goes as one line, which the drive
    ''' acknowledges (ACK, Chr(6)) before the next; the progress bar shows the share sent. After the
    ''' end record the drive runs the new firmware: the port goes back to its baud and everything is
    ''' read back, the new version too. Returns DOWNLOAD_OK or DOWNLOAD_FAIL.
    ''' </summary>
    Public Function DownloadFirmware(ByVal strFile As String) As Integer
        Dim strRecords() As String = IO.File.ReadAllLines(strFile).Select(Function(s) Trim(s)).Where(Function(s) s <> "").ToArray()
        Dim strReply As String
        Dim dblStart As Double
        Dim i As Integer
        For i = 0 To strRecords.Length - 1
            Try
                Dim hexRec As New IntelHEXrec(strRecords(i))
                Dim iSum As Integer = hexRec.ByteCount + (hexRec.Address >> 8) + (hexRec.Address And &HFF) + hexRec.RecordType + hexRec.CheckSum
                For k As Short = 0 To hexRec.ByteCount - 1
                    iSum += CInt("&H" & hexRec.DataArray(k))
                Next
                If Microsoft.VisualBasic.Left(strRecords(i), 1) <> ":" Or Len(strRecords(i)) <> 11 + 2 * hexRec.ByteCount Or (iSum And &HFF) <> 0 Then Throw New FormatException()
            Catch ex As Exception
                MsgBox("Line " & (i + 1) & " is not an Intel-HEX record:" & vbCrLf & strRecords(i), MsgBoxStyle.Critical, "Update Firmware")
                Return DOWNLOAD_FAIL
            End Try
        Next

        DownloadFirmware = DOWNLOAD_OK
        serWrite("UG 2956102" & Chr(iMsgTerm))
        msDelay(1000)
        Garbage = SerialPort1.ReadExisting()
        SerialPort1.BaudRate = CInt(mnuUpgrade.Tag)
        ssbProgBar.Visible = True
        ssbProgBar.Value = 0
        lblDLstatus.Text = "Status: Updating firmware"
        For i = 0 To strRecords.Length - 1
            SerialPort1.Write(strRecords(i) & vbCr)
            strReply = ""
            dblStart = DateAndTime.Timer
            Do Until InStr(strReply, Chr(6)) > 0 Or InStr(strReply, Chr(21)) > 0 Or DateAndTime.Timer - dblStart > 2
                msDelay(10)
                strReply = strReply & SerialPort1.ReadExisting()
            Loop
            If InStr(strReply, Chr(6)) = 0 Then
                DownloadFirmware = DOWNLOAD_FAIL
                MsgBox("The drive did not take record " & (i + 1) & ". Cycle power and update again.", MsgBoxStyle.Critical, "Update Firmware")
                Exit For
            End If
            ssbProgBar.Value = CInt(100 * (i + 1) / strRecords.Length)
        Next
        SerialPort1.BaudRate = lBaud
        If DownloadFirmware = DOWNLOAD_OK Then
            msDelay(500)
            cmdRecall_Click(0, EventArgs.Empty)
        Else
            lblDLstatus.Text = "Status: Ready"
        End If
    End Function
#End Region

End Class
