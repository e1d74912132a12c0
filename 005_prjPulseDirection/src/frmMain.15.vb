Imports System.IO.Ports

''' <summary>
''' The start of the main window (Load, FormClosing) and the members the other frmMain files call
''' but do not hold: the drive's application id, the attention-output bits, the encoder line
''' table, the PWM and option sets, the heartbeat, and the handlers of controls that had none.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Start and close"
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        strInstDir = Application.StartupPath
        strCMDline = Command()
        ' "-f" on the command line opens the factory tab, as in the sibling terminal program.
        blnFactory = InStr(strCMDline, "-f") > 0
        fraMain.Text = fraMain.Text & " " & My.Application.Info.Version.ToString

        imgPortOpen = My.Resources.Green_Ind_wSpruceBak
        imgPortClosed = My.Resources.Red_Ind_wSpruceBak
        imgGreenLED = My.Resources.Green_Ind_wWhtBak
        imgRedLED = My.Resources.Red_Ind_wWhtBak
        imgBlankLED = My.Resources.Spruce_Ind_wSpruceBak

        SetComDefaults()
        SyncPorts()
        If My.Settings.CommPortIndex < cboPort.Items.Count Then cboPort.SelectedIndex = My.Settings.CommPortIndex
        tsslblPic.Image = imgPortClosed
        SetControls()
        LoadToolTip()
        SetVARdefaults()
        StorePrev()

        blnHeartBeat = My.Settings.HeartBeat
        mnuHartBeatEnb.Checked = blnHeartBeat
        If blnHeartBeat Then tsslHartBeatInd.Image = imgBlankLED
        blnRecallOnSet = My.Settings.RecallOnSet
        mnuRCLdisable.Checked = Not blnRecallOnSet
        lngHistoryTime = My.Settings.HistoryTime
        blnAutoScaleLive = My.Settings.AutoScaleLive
        clrPlotBackColor = My.Settings.LiveGridBackColor
        clrPlotPlotColor = My.Settings.LiveGridPlotColor
        nupdnApp.Value = My.Settings.Application
        iApplicationIndex = My.Settings.Application
        SetPARAview(iApplicationIndex)
        If Not blnFactory Then tabMain.TabPages.Remove(tbgFactory)
        mnuFactory.Visible = blnFactory

        ' The Utilities menu offers each other program of the project found built under the top
        ' folder, the one holding this part's folder; a missing one stays greyed.
        strWrprInstallDir = AppDomain.CurrentDomain.BaseDirectory
        Do Until strWrprInstallDir Is Nothing OrElse IO.Directory.Exists(strWrprInstallDir & "/005_prjPulseDirection")
            strWrprInstallDir = IO.Path.GetDirectoryName(strWrprInstallDir)
        Loop
        procLMDxM.FileName = strWrprInstallDir & strLMD_Mpath
        procLMDxA.FileName = strWrprInstallDir & strLMD_Apath
        procLMDxE.FileName = strWrprInstallDir & strLMD_Epath
        mnuMotionControlInterface.Enabled = IO.File.Exists(procLMDxM.FileName)
        mnuCANopenInterface.Enabled = IO.File.Exists(procLMDxA.FileName)
        mnuEthernInterface.Enabled = IO.File.Exists(procLMDxE.FileName)
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If cboPort.SelectedIndex >= 0 Then My.Settings.CommPortIndex = cboPort.SelectedIndex
        My.Settings.BaudRate = lBaud
        My.Settings.HeartBeat = blnHeartBeat
        My.Settings.RecallOnSet = blnRecallOnSet
        My.Settings.Application = iApplicationIndex
    End Sub
#End Region

#Region "Drive replies"
    ''' <summary>
    ''' Asks the drive for its firmware id (PR VR), e.g. "MDM1.014". The first three letters name
    ''' the running application and are returned; the rest is the version, kept in strCurAppVer.
    ''' </summary>
    Private Function DetectApp(Optional ByVal blnSetControls As Boolean = False) As String
        Dim strVR As String
        Garbage = serRead()
        serWrite("PR VR" & Chr(iMsgTerm))
        msDelay(75)
        strVR = SendToScript(serRead, "PR VR", False, False)
        strCurAppVer = Mid(strVR, 4)
        If blnSetControls Then txtFWVer.Text = strCurAppVer
        Return Microsoft.VisualBasic.Left(strVR, 3)
    End Function

    ''' <summary>Checks each attention-output box whose Tag bit is set in intAOval.</summary>
    Private Sub BuildAttnOut(ByVal intAOval As Integer)
        For Each chk As CheckBox In AttnOutBoxes()
            chk.Checked = (intAOval And CInt(chk.Tag)) <> 0
        Next
    End Sub

    ''' <summary>The attention-output value: the sum of the Tags of the checked boxes.</summary>
    Private Function BuildAttnOut() As Integer
        For Each chk As CheckBox In AttnOutBoxes()
            If chk.Checked Then BuildAttnOut += CInt(chk.Tag)
        Next
    End Function

    Private Function AttnOutBoxes() As CheckBox()
        Return {chkAO1, chkAO2, chkAO4, chkAO8, chkAO16, chkAO32, chkAO64, chkAO128, chkAO256, chkAO512, _
                chkAO1024, chkAO2048, chkAO4096, chkAO8192, chkAO16384}
    End Function

    ''' <summary>
    ''' The position of an encoder line count in strELarray, 0 to 8; 9 for a count not listed.
    ''' </summary>
    Private Function EncLookUPtble(ByVal iLines As Integer) As Integer
        For EncLookUPtble = 0 To strELarray.GetUpperBound(0)
            If Val(strELarray(EncLookUPtble)) = iLines Then Exit Function
        Next
    End Function

    ''' <summary>
    ''' Splits a PW reply, "204,90,170,34" or the same four bytes as hex pairs "CC5AAA22", into
    ''' iPW1..iPW4: mask, period, frequency, control.
    ''' </summary>
    Private Sub BuildPWMset(ByVal strPWset As String)
        Dim strPart() As String = Split(strPWset, ",")
        If strPart.Length < 4 Then strPart = {"&H" & Mid(strPWset, 1, 2), "&H" & Mid(strPWset, 3, 2), "&H" & Mid(strPWset, 5, 2), "&H" & Mid(strPWset, 7, 2)}
        iPW1 = CShort(Val(strPart(0)))
        iPW2 = CShort(Val(strPart(1)))
        iPW3 = CShort(Val(strPart(2)))
        iPW4 = CShort(Val(strPart(3)))
    End Sub

    ''' <summary>Splits the option set "a,b,c" (PR R1 in FT=7 mode) into iOPT1..iOPT3.</summary>
    Private Sub BuildOptionSet(ByVal strOPTset As String)
        Dim strPart() As String = Split(strOPTset & ",,", ",")
        iOPT1 = CShort(Val(strPart(0)))
        iOPT2 = CShort(Val(strPart(1)))
        iOPT3 = CShort(Val(strPart(2)))
    End Sub
#End Region

#Region "Heart beat"
    ''' <summary>
    ''' One keep-alive: reads the error register. The LED shows green for a reply, red for none,
    ''' and blank between pulses. While chkPScan is checked, every pulse also recalls all
    ''' parameters.
    ''' </summary>
    Private Sub HeartBeatPulse()
        If tsslHartBeatInd.Image IsNot imgBlankLED Then
            tsslHartBeatInd.Image = imgBlankLED
            Exit Sub
        End If
        Garbage = serRead()
        serWrite("PR ER" & Chr(iMsgTerm))
        msDelay(75)
        If SendToScript(serRead, "PR ER", False, False) <> "" Then
            strCyriRioStat = "Connected"
            tsslHartBeatInd.Image = imgGreenLED
        Else
            strCyriRioStat = "No reply"
            tsslHartBeatInd.Image = imgRedLED
        End If
        If chkPScan.Checked Then
            blnInInterrupt = False
            cmdRecall_Click(chkPScan, EventArgs.Empty)
        End If
    End Sub

    Private Sub chkPScan_CheckedChanged(sender As Object, e As EventArgs) Handles chkPScan.CheckedChanged
        If chkPScan.Checked And Not blnHeartBeat Then
            chkPScan.Checked = False
            MsgBox("Enable the heart beat (Edit menu) before the parameter scan.", MsgBoxStyle.Exclamation, "Parameter scan")
        End If
        cmdSet.Enabled = Not chkPScan.Checked
    End Sub
#End Region

#Region "Menus and controls without a handler"
    Private Sub mnuSVdisable_Click(sender As Object, e As EventArgs) Handles mnuSVdisable.Click
        lblSVdisabled.Visible = mnuSVdisable.Checked
    End Sub

    Private Sub mnuRCLdisable_Click(sender As Object, e As EventArgs) Handles mnuRCLdisable.Click
        blnRecallOnSet = Not mnuRCLdisable.Checked
    End Sub

    Private Sub nupdnFX_ValueChanged(sender As Object, e As EventArgs) Handles nupdnFX.ValueChanged
        txtFX.Text = strFXarray(CInt(nupdnFX.Value))
        iFXnew = CShort(nupdnFX.Value)
        txtFX.ForeColor = If(iFXnew = iFX, Color.Black, Color.Blue)
    End Sub

    Private Sub txtPWM1_TextChanged(sender As Object, e As EventArgs) Handles txtPWM1.TextChanged, txtPWM2.TextChanged, txtPWM3.TextChanged, txtPWM4.TextChanged
        strPWnew = txtPWM1.Text & "," & txtPWM2.Text & "," & txtPWM3.Text & "," & txtPWM4.Text
        fraPW.ForeColor = If(strPWnew = strPW, Color.Black, Color.Blue)
    End Sub

    Private Sub txtO1_TextChanged(sender As Object, e As EventArgs) Handles txtO1.TextChanged, txtO2.TextChanged
        iO1new = CShort(Val(txtO1.Text))
        iO2new = CShort(Val(txtO2.Text))
        txtO1.ForeColor = If(iO1new = iO1, Color.Black, Color.Blue)
        txtO2.ForeColor = If(iO2new = iO2, Color.Black, Color.Blue)
    End Sub
#End Region

End Class
