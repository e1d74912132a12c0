Imports System.Reflection
Imports MT = MOTION_Terminal

''' <summary>The controller stand-in behind a pty linked as Com15 in the program's working folder.</summary>
Public Class ControllerOnCom15
    Implements IDisposable
    Public ReadOnly Socat As Process
    Public Sub New()
        TerminalTests.MainWindow()
        Socat = StartSerial(IO.Path.Combine(Environment.CurrentDirectory, "Com15"), ControllerExe)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
    End Sub
End Class

''' <summary>004 MOTIONTerminal: the programming assistant's dialogs (T9).</summary>
Public Class AssistantTests
    Implements IDisposable, IClassFixture(Of ControllerOnCom15)
    ''' <summary>The text of each message box the answerer closed.</summary>
    Private ReadOnly Boxes As New List(Of String)
    ''' <summary>The program editor the tests use: the first one open.</summary>
    Private Shared Doc As Integer = 1

    ' Each test leaves the program as it found it: empty, unchanged, with no user variables, the
    ' assistant closed and the editor active.
    Public Sub Dispose() Implements IDisposable.Dispose
        With MT.CTLe(Doc)
            .rtbEditor.Clear()
            .rtbEditor.Modified = False
            .GlobalUV = Nothing : .iGlobalUV_Ct = 0
            .LocalUV = Nothing : .iLocalUV_Ct = 0
        End With
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If f.mnuAssistant.Checked Then f.mnuAssistant.PerformClick()
        MakeActive(MT.NE(Doc), MT.CTLe(Doc).rtbEditor, 1, MT.NT(1).CTLt.vellenoComm.rtfTerm)
    End Sub

    ' The main window as the program starts it, with the assistant open for its first editor.
    Private Shared Function EditorAssistant(Optional device As Integer = 1) As MT.frmVELLENOTerminal
        Dim f As MT.frmVELLENOTerminal = MT.My.MyProject.Forms.frmVELLENOTerminal
        If Not f.Visible Then
            MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
            MT.bSCurves = True
            MT.bSet_EditorSettings(1)
            f.Show()
        End If
        WaitFor(Function() f.MdiChildren.Length >= 2, 20)
        Dim w As MT.frmEdit = f.MdiChildren.OfType(Of MT.frmEdit).First()
        Doc = w.iDocCt
        MT.Doc_Win(Doc).Device = device
        MakeActive(w, MT.CTLe(Doc).rtbEditor, 1, MT.NT(1).CTLt.vellenoComm.rtfTerm)
        Assert.Equal(1, MT.ActiveWindow.Type)
        If f.mnuAssistant.Checked Then f.mnuAssistant.PerformClick()
        f.mnuAssistant.PerformClick()
        MT.CTLe(Doc).rtbEditor.Clear()
        Return f
    End Function

    ' Makes a window active as a click into it does: the other window's box, then its own, get
    ' the focus; where Mono raises nothing for that, the window's Activated is raised.
    Private Shared Sub MakeActive(w As Form, box As Control, type As Integer, other As Control)
        other.Focus()
        Application.DoEvents()
        box.Focus()
        If Not WaitFor(Function() MT.ActiveWindow.Type = type, 1) Then Raise(w, "OnActivated", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks a panel button while a timer answers the dialog it opens: the dialog of type T is
    ''' filled once, then its buttons named in presses are clicked one per tick; a message box is
    ''' closed with its first button and its text kept in Boxes.
    ''' </summary>
    Private Sub Answering(Of T As Form)(button As Button, fill As Action(Of T), ParamArray presses() As String)
        Dim filled As Boolean = False, n As Integer = 0, ticks As Integer = 0
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim box = Application.OpenForms.OfType(Of MT.frmMDMsgBox).FirstOrDefault(Function(x) x.Visible)
                                If box IsNot Nothing Then
                                    Boxes.Add(box.lblMessage.Text)
                                    box.BeginInvoke(New Action(AddressOf CType(box.flpButtons.Controls(0), Button).PerformClick))
                                    Return
                                End If
                                Dim dlg = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                ticks += 1
                                If dlg Is Nothing And ticks > 50 Then      ' not the dialog expected: close what is open
                                    For Each other In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                        Boxes.Add(other.Name & " (unexpected)")
                                        other.Close()
                                    Next
                                End If
                                If dlg Is Nothing OrElse n >= presses.Length Then Return
                                If Not filled Then fill(dlg) : filled = True
                                Dim b As Button = CType(dlg.Controls.Find(presses(n), True)(0), Button)
                                n += 1
                                dlg.BeginInvoke(New Action(AddressOf b.PerformClick))
                            End Sub
        tm.Start()
        Try
            button.PerformClick()
        Finally
            tm.Stop()
        End Try
    End Sub

    ''' <summary>The program's lines, without the comments MakeLoad_Cmd puts after them.</summary>
    Private Shared Function Lines() As String()
        Return MT.CTLe(Doc).rtbEditor.Lines.Select(Function(l) l.Split("'"c)(0).Trim()).Where(Function(l) l <> "").ToArray()
    End Function

    ' Branch and call: to a label, and on a condition of an input or a variable.
    <Fact>
    Public Sub BranchAndCallDialogsPutTheirLinesInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmBranchTo)(f.btnBranchTo, Sub(d) d.cboDestinationLbl.Text = "sb", "btnSet")
        Answering(Of MT.frmBranchToIf)(f.btnBranchIf, Sub(d)
                                                           d.cboDestinationLbl.Text = "K1"
                                                           d.cboIf.Text = "I2"
                                                           d.cboCompare.Text = "<>"
                                                           d.txtValue.Text = "0"
                                                       End Sub, "btnSet")
        Answering(Of MT.frmCallSub)(f.btnCallSub, Sub(d) d.cboDestinationLbl.Text = "K2", "btnSet")
        Answering(Of MT.frmCallSubIf)(f.btnCallIf, Sub(d) d.cboDestinationLbl.Text = "K3", "btnSet")
        Assert.Equal({"BR SB", "BR K1, I2 <> 0", "CL K2", "CL K3, I1 = 1"}, Lines())
        Assert.Empty(Boxes)
        Assert.True(f.Enabled And MT.NE(Doc).Enabled)      ' the program can be typed in again
    End Sub

    ' Trips: on an input and on the capture input, each calling a subroutine label.
    <Fact>
    Public Sub TripDialogsPutTheirLinesInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmInpTrip)(f.btnInputTrip, Sub(d)
                                                        d.cboInput.Text = "3"
                                                        d.cboDestinationLbl.Text = "T1"
                                                    End Sub, "btnSet")
        Answering(Of MT.frmCaptureTrip)(f.btnTripOnCapture, Sub(d) d.cboDestinationLbl.Text = "T2", "btnSet")
        Assert.Equal({"TI = 3, T1", "TC = T2"}, Lines())
    End Sub

    ' An input read into a variable, and the encoder switched off.
    <Fact>
    Public Sub InputToVariableAndEncoderDialogsPutTheirLinesInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmInp2Var)(f.btnInpVar, Sub(d)
                                                     d.cboVariable.Text = "v1"
                                                     d.cboInput.Text = "I5"
                                                 End Sub, "btnSet")
        Answering(Of MT.frmEncoder)(f.btnEncoder, Sub(d) d.ckbEncoder.Checked = False, "btnSet")
        Assert.Equal({"V1 = I5", "EE = 0"}, Lines())
    End Sub

    ' A branch with no label or one of the wrong form, a variable named so, and an input type
    ' another input has already are refused with the siblings' box and the dialog stays; Cancel
    ' then leaves the program as it was.
    <Fact>
    Public Sub EntriesTheDialogsRefuseAreRefusedAndCancelLeavesTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmBranchTo)(f.btnBranchTo, Sub(d) d.cboDestinationLbl.Text = "", "btnSet", "btnCancel")
        Answering(Of MT.frmBranchToIf)(f.btnBranchIf, Sub(d) d.cboDestinationLbl.Text = "SUBA", "btnSet", "btnCancel")
        Answering(Of MT.frmGlobalUserVars)(f.btnUserVariables, Sub(d) d.txtName.Text = "SPEED", "btnSet", "btnCancel")
        MT.GlobalI1.IO_Type = 1
        Answering(Of MT.frmConfigInput)(f.btnConfigInputs, Sub(d)
                                                               d.cboLine.Text = "2"
                                                               d.cboType.Text = "Home"
                                                           End Sub, "btnSet", "btnCancel")
        Assert.Equal(Enumerable.Repeat("One or more Values are Invalid!", 4), Boxes)
        Assert.Empty(Lines())
        Assert.Equal(0, MT.GlobalI2.IO_Type)
    End Sub

    ' An input, an output and the analog input configured (on an MDSI drive, which shows all three).
    <Fact>
    Public Sub InputOutputAndAnalogDialogsPutTheirLinesInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Try
            MT.InitSettings(1)
            Answering(Of MT.frmConfigInput)(f.btnConfigInputs, Sub(d)
                                                                   d.cboLine.Text = "3"
                                                                   d.cboType.Text = "Limit Plus"
                                                                   d.cboActive.Text = "High"
                                                               End Sub, "btnSet")
            Answering(Of MT.frmConfigOutput)(f.btnConfigOutputs, Sub(d) d.cboType.Text = "Moving", "btnSet")
            Answering(Of MT.frmConfigAnalog)(f.btnConfigAnalog, Sub(d)
                                                                    d.cboType.Text = "Analog Current"
                                                                    d.cboLevel.Text = "4-20 mA"
                                                                End Sub, "btnSet")
            Assert.Equal({"IS = 3, 2, 1", "OS = 1, 17, 1", "IS = 5, 10, 1"}, Lines())
            Assert.Equal(2, MT.GlobalI3.IO_Type)
        Finally
            EditorAssistant()
        End Try
    End Sub

    ' The I/O lines of an MDI drive set at once.
    <Fact>
    Public Sub MdiIoSettingsPutEachLineInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant(MT.DEVICETYPE.DVC_MDI)
        Try
            Answering(Of MT.frmGlobalMDIIOSettings)(f.btnGlobal_IO, Sub(d)
                                                                        d.cboType2.Text = "Home"
                                                                        d.cboActive9.Text = "High"
                                                                    End Sub, "btnSet")
            Assert.Equal(8, Lines().Length)
            Assert.Equal("S2 = 1, 0, 0", Lines()(1))
            Assert.Equal("S9 = 0, 1, 0", Lines()(4))
        Finally
            EditorAssistant()
        End Try
    End Sub

    ' On an MDI drive the encoder dialog shows its buttons, and the panel stays open after it.
    <Fact>
    Public Sub OnAnMdiDriveTheEncoderDialogShowsItsButtonsAndThePanelStaysOpen()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant(MT.DEVICETYPE.DVC_MDI)
        Dim shown As Boolean
        Try
            Answering(Of MT.frmEncoder)(f.btnEncoder, Sub(d) shown = d.ClientRectangle.Contains(d.btnCancel.Bounds), "btnSet")
            Assert.True(shown)
            Assert.Equal({"EE = 1"}, Lines())
            Assert.True(f.pnlPgmmgAssistant.Visible)
        Finally
            EditorAssistant()
        End Try
    End Sub

    ' User variables declared, and printed with a text and the first variable of the list.
    <Fact>
    Public Sub VariableAndPrintDialogsPutTheirLinesInTheProgram()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmGlobalUserVars)(f.btnUserVariables, Sub(d)
                                                                   d.txtName.Text = "v1"
                                                                   d.txtValue.Text = "100"
                                                               End Sub, "btnSet")
        Answering(Of MT.frmLocalUserVar)(f.btnDeclareVar, Sub(d) d.txtName.Text = "C1", "btnSet")
        Answering(Of MT.frmPrint)(f.btnPrint, Sub(d)
                                                  d.txtText.Text = "Speed"
                                                  d.cboVariable.SelectedIndex = 0
                                              End Sub, "btnSet")
        Assert.Equal({"VA V1 = 100", "VA C1 = 0", "PR ""Speed"", V1"}, Lines())
    End Sub

    ' The I/O module's print, from its configuration panel.
    <Fact>
    Public Sub ModulePrintPutsItsLineInTheProgram()
        MT.strApp_Dir = AppContext.BaseDirectory.TrimEnd("/"c)
        MT.bSet_EditorSettings(MT.MAMs)        ' its reserved words, which the start reads beside the program
        Dim f As MT.frmVELLENOTerminal = EditorAssistant(MT.DEVICETYPE.DVC_NEXTMOVE_IO)
        Try
            Answering(Of MT.frmMAMPrint)(f.btnMAM_Print, Sub(d) d.cboVariable.Text = "FE", "btnSet")
            Assert.Equal({"PR FE"}, Lines())
        Finally
            EditorAssistant()
        End Try
    End Sub

    ' With the terminal active (maximized) and joined to the controller stand-in, the dialogs'
    ' commands go to the controller: variables the program declares too (global and local)
    ' declared and set there, not added to the program's lists, the encoder switched off, then
    ' printed.
    <Fact>
    Public Sub WithTheTerminalActiveTheCommandsReachTheController()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmGlobalUserVars)(f.btnUserVariables, Sub(d)
                                                                   d.txtName.Text = "V7"
                                                                   d.txtValue.Text = "1"
                                                               End Sub, "btnSet")
        Answering(Of MT.frmLocalUserVar)(f.btnDeclareVar, Sub(d) d.txtName.Text = "C7", "btnSet")
        f.mnuAssistant.PerformClick()
        Dim t As MT.userctlTerminal = MT.NT(1).CTLt
        MakeActive(MT.NT(1), t.vellenoComm.rtfTerm, 2, MT.CTLe(Doc).rtbEditor)
        Assert.Equal(2, MT.ActiveWindow.Type)
        ' The port is opened anew on this class's stand-in, as its settings dialog chooses it.
        If MT.ANSI_Win(1).Connected Then Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        ChooseTerminalPort(t, "COM15")
        Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        Try
            MT.NT(1).WindowState = FormWindowState.Maximized
            f.mnuAssistant.PerformClick()
            Assert.True(f.gbVariables.Visible)
            Answering(Of MT.frmGlobalUserVars)(f.btnUserVariables, Sub(d)
                                                                       d.txtName.Text = "V7"
                                                                       d.txtValue.Text = "250"
                                                                   End Sub, "btnSet", "btnCancel")
            Answering(Of MT.frmLocalUserVar)(f.btnVarDeclareVar, Sub(d)
                                                                  d.txtName.Text = "C7"
                                                                  d.txtValue.Text = "5"
                                                              End Sub, "btnSet", "btnCancel")
            Answering(Of MT.frmEncoder)(f.btnEncoder, Sub(d) d.ckbEncoder.Checked = False, "btnSet")
            Answering(Of MT.frmPrint)(f.btnVarPrint, Sub(d) d.cboVariable.Text = "V7", "btnSet")
            Answering(Of MT.frmPrint)(f.btnVarPrint, Sub(d) d.cboVariable.Text = "Ee", "btnSet")
            Dim shown As Func(Of String) = Function() t.vellenoComm.rtfTerm.Text.Replace(vbCr, "")
            Assert.True(WaitFor(Function() shown().Contains("Pr EE" & vbLf & "0" & vbLf)), shown())
            Assert.Contains("Va V7 = 250" & vbLf & ">Va C7 = 5" & vbLf & ">Ee = 0" & vbLf & ">Pr V7" & vbLf & "250" & vbLf, shown())
            Assert.Equal({"VA V7 = 1", "VA C7 = 0"}, Lines())
            Assert.Equal(1, MT.CTLe(Doc).iGlobalUV_Ct)
            Assert.Equal(1, MT.CTLe(Doc).iLocalUV_Ct)
            Assert.Empty(Boxes)
        Finally
            MT.NT(1).WindowState = FormWindowState.Normal
            Raise(t.tsslPortConnect, "OnDoubleClick", EventArgs.Empty)
        End Try
    End Sub

    ' Set Variable: after Increment, the box cleared and given a value makes an assignment again.
    <Fact>
    Public Sub SetVariableClearedAfterIncrementAssignsTheValue()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmMath)(f.btnSetVar, Sub(d)
                                                 d.cboSet.Text = "O1"
                                                 d.IncrementToolStripMenuItem.PerformClick()
                                                 d.txtEqualTo.Text = ""
                                                 d.txtEqualTo.Text = "1"
                                             End Sub, "btnSet")
        Assert.Equal({"O1 = 1"}, Lines())
    End Sub

    ' On an MDI drive, an I/O line set to "Vchg" (velocity changing) gets that type code, 20.
    <Fact>
    Public Sub OnAnMdiDriveAnIoLineSetToVelocityChangingGetsItsCode()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant(MT.DEVICETYPE.DVC_MDI)
        Dim old As Integer = MT.GlobalIO1.IO_Type
        Try
            Answering(Of MT.frmConfigIO)(f.btnConfigInputs, Sub(d)
                                                                d.cboIO.Text = "IO 1"
                                                                d.cboType.Text = "Vchg"
                                                            End Sub, "btnSet")
            Assert.Single(Lines())
            Assert.StartsWith("S1 = 20, ", Lines()(0))
        Finally
            MT.GlobalIO1.IO_Type = old
            EditorAssistant()
        End Try
    End Sub

    ' A value typed without Enter and a row then ticked that it already holds: the bit is kept
    ' once, not added again.
    <Fact>
    Public Sub AttentionOutputTickedAfterTypingKeepsTheTypedBitsOnce()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Try
            Answering(Of MT.frmAttenOut)(f.btnAttenOut, Sub(d)
                                                            d.txtAttenOut.Text = "5"
                                                            d.cklbAttenOut.SetItemChecked(0, True)
                                                        End Sub, "btnSet")
            Assert.Equal({"AO = 5"}, Lines())
        Finally
            MT.GlobalAttenOut = 0
        End Try
    End Sub

    ' A time trip with no subroutine label is refused with the siblings' box, and Cancel leaves
    ' the program as it was.
    <Fact>
    Public Sub TimeTripWithoutItsLabelIsRefused()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Answering(Of MT.frmTimeTrip)(f.btnTripOnTime, Sub(d) d.txtTime.Text = "500", "btnSet", "btnCancel")
        Assert.Equal({"One or more Values are Invalid!"}, Boxes)
        Assert.Empty(Lines())
    End Sub

    ' RESET kept on input 1 by an earlier Set shows as RESET when the I/O settings open again,
    ' and Set keeps it.
    <Fact>
    Public Sub IoSettingsReopenWithResetOnInputOne()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Dim old As Integer = MT.GlobalI1.IO_Type, shown As String = ""
        MT.GlobalI1.IO_Type = 12
        Try
            Answering(Of MT.frmGlobalIOSettings)(f.btnGlobal_IO, Sub(d) shown = d.cboTypeI1.Text, "btnSet")
            Assert.Equal("RESET", shown)
            Assert.Equal(12, MT.GlobalI1.IO_Type)
            Assert.Empty(Boxes)
        Finally
            MT.GlobalI1.IO_Type = old
        End Try
    End Sub

    ' A variable picked in the slew dialog's choices (Enter) is taken as the slew velocity.
    <Fact>
    Public Sub SlewAtAVariablePickedFromTheChoices()
        Dim f As MT.frmVELLENOTerminal = EditorAssistant()
        Dim name As String = ""
        Answering(Of MT.frmSlewAt)(f.btnSlew, Sub(d)
                                                  d.tscboVariable.SelectedIndex = 0
                                                  name = d.tscboVariable.Text
                                                  Raise(d.tscboVariable, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                                              End Sub, "btnSet", "btnCancel")
        Assert.Empty(Boxes)
        Assert.Equal("SL " & name.ToUpper(), Lines().Last())
    End Sub
End Class
