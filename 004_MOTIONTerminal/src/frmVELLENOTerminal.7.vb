' Holds the main MDI form's menu and toolbar handlers, plus the programming and configuration
' assistant panel. The Window menu sets iActiveDoc or iActiveCom, and the edit, RAM viewer and
' history handlers then act on those indexes. The Assistant menu copies the active window's drive
' and LMD type into AssistantTypes, picks a panel, and calls ConfigureAssistant and InitSettings
' to decide which buttons appear. Each assistant button opens a modal dialog owned by this form
' and then calls ReturnFocusToActiveWindow. Turning the assistant off calls CloseForms. Tool
' windows are toggled, and the menu check mark is the only record of whether each one is open.
Imports System.Diagnostics.Process
Imports System.IO.Ports
Imports RTBExVB
Imports RTBExVB.ErrorTypeEx
Imports System.Windows

Partial Public Class frmVELLENOTerminal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Structure is a value type, so reading an entry out of pages gives a copy; assigning
    ''' pages(k).columns directly does not compile, so change a copy and store the whole entry back
    ''' under its key.
    ''' </summary>
    Private Structure pageDetails
        ''' <summary>
        ''' The four fields are all Integer, so a new pageDetails starts with every field at 0 until
        ''' they are set.
        ''' </summary>
        Dim columns As Integer
        Dim rows As Integer
        Dim startCol As Integer
        Dim startRow As Integer
    End Structure


    'Window Menu - Sorts items in order: Either left right or top bottom.
    Private Sub mnuTileVert_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTileVert.MouseUp
        ' This is wired to MouseUp rather than Click, so it runs when the mouse button is released
        ' over the item.
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    'Window Menu - Sorts items in order: Either cascade or tile.
    Private Sub mnuCascade_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCascade.MouseUp
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    'Activates MDI Child Window.
    Private Sub mnuWindow_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuWindow.DropDownItemClicked
        ' Window list entries have numeric names that index Windows. Fixed entries such as Cascade
        ' have non-numeric names and fail the IsNumeric test, so they are ignored here. For
        ' example, an item named "3" gives iWin = 3.
        Dim iWin As Integer

        If IsNumeric(e.ClickedItem.Name) Then
            iWin = Val(e.ClickedItem.Name)
            If Windows(iWin).Type = WINDOWTYPE.TYPE_DOCS Then 'If New Win is a file (DOC)
                ' Pointer indexes the document collection. Storing it in iActiveDoc redirects
                ' every later handler that reads iActiveDoc, such as undo, find and the File
                ' history, to this window.
                iActiveDoc = Windows(iWin).Pointer
                ' A minimized child is restored first so that Focus brings back a visible window.
                If NE(iActiveDoc).WindowState = FormWindowState.Minimized Then
                    NE(iActiveDoc).WindowState = FormWindowState.Normal
                End If
                NE(iActiveDoc).Focus()
            Else  'This window is an ANSI screen
                ' Any type other than TYPE_DOCS is treated as a terminal, and iActiveCom is the
                ' index that the RAM viewer check and similar code read.
                iActiveCom = Windows(iWin).Pointer
                If NT(iActiveCom).WindowState = FormWindowState.Minimized Then ' minimized then set to normal
                    NT(iActiveCom).WindowState = FormWindowState.Normal
                End If
                NT(iActiveCom).Focus()
            End If
        End If
    End Sub

    'To close RamViewer when Executing File:
    Private Sub mnuRamViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRamViewer.Click
        ' The device is read from ANSI_Win(iActiveCom), the last terminal selected, not from
        ' whichever window is active now.
        If ANSI_Win(iActiveCom).Device = DEVICETYPE.DVC_LNX Then
            MDMsgBox("Ram Viewer not available for Lynx/uLynx Drives", MsgBoxStyle.Information, "Ram Viewer")
        ELSE
            ' The menu check mark is the open/closed state. The mark is set before Show and
            ' cleared before Dispose so that the two stay paired.
            If Not mnuRamViewer.Checked() Then
                mnuRamViewer.Checked() = True
                frmRamViewer.Show(Me)
            Else
                mnuRamViewer.Checked() = False
                frmRamViewer.Dispose()
            End If
        End If
    End Sub

    Private Sub mnuFile_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuFile.DropDownItemClicked
        ' History entries have numeric names. Val of the name is the index into strFile_History,
        ' so an item named "2" loads strFile_History(2). Non-numeric items such as Open or Exit
        ' fall through untouched.
        If IsNumeric(e.ClickedItem.Name) Then
            If iActiveDoc = 0 Then      ' no editor open: a new window, as File > Open does
                ' strNewFileName must be set before Add_New_Document_Window is called, because the
                ' path is passed through this shared field and not as an argument.
                strNewFileName = strFile_History(Val(e.ClickedItem.Name))
                Add_New_Document_Window()
            ElseIf mnuSimulator.Checked Then
                ' With the simulator on, the program in the current document cannot be replaced
                ' while it runs. The user gets a message and nothing is loaded.
                If CTLe(iActiveDoc).bPgmRunning Then
                    MDMsgBox("Simulator is Running!" & vbNewLine & _
                             "Stop Simulation, then Load new Program", MsgBoxStyle.Exclamation, _
                     "Simulator Running")
                Else
                    ' When the simulator is idle, this does the same as the simulator-off branch
                    ' below: the history file replaces the contents of the current document
                    ' window.
                    PutDocInCurDocWin(strFile_History(Val(e.ClickedItem.Name)))
                End If
            Else 'simulator is off
                PutDocInCurDocWin(strFile_History(Val(e.ClickedItem.Name)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes every dialog the assistant buttons can open, including both the MDI and non-MDI
    ''' variants. The next time the assistant is turned on, nothing from the previous session is
    ''' left over. It is called only when the Assistant menu is unchecked.
    ''' </summary>
    Friend Sub CloseForms()
        frmBranchTo.Dispose()
        frmBranchToIf.Dispose()
        frmCallSub.Dispose()
        frmCallSubIf.Dispose()
        frmCaptureTrip.Dispose()
        frmConfigAnalog.Dispose()
        frmConfigInput.Dispose()
        frmConfigMAMAnalog.Dispose()
        frmConfigOutput.Dispose()
        frmEncoder.Dispose()
        frmGlobalIOSettings.Dispose()
        frmGlobalMotionVars.Dispose()
        frmGlobalMAMIOSettings.Dispose()
        frmGlobalMDIIOSettings.Dispose()
        frmConfigIO.Dispose()
        frmSet_MDI_MAI_Outputs.Dispose()
        frmAttenOut.Dispose()
        frmGlobalUserVars.Dispose()
        frmHMT.Dispose()
        frmHold.Dispose()
        frmHoming.Dispose()
        frmInp2Var.Dispose()
        frmInpTrip.Dispose()
        frmLocalUserVar.Dispose()
        frmMAMPrint.Dispose()
        frmMath.Dispose()
        frmMoveTo.Dispose()
        frmPosTrip.Dispose()
        frmPrint.Dispose()
        frmSetMAMPosition.Dispose()
        frmSetOutputs.Dispose()
        frmSetPosition.Dispose()
        frmSlewAt.Dispose()
        frmStartPgmming.Dispose()
        frmTimeTrip.Dispose()
        frmTripEnables.Dispose()
        frmTripMainPwrLoss.Dispose()
        frmTripOnASStat.Dispose()
    End Sub

    Private Sub mnuAssistant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssistant.Click
        ' The types are captured on every click, including the one that turns the assistant off.
        ' If the active window is neither a document nor a terminal, AssistantTypes keeps the
        ' values from the previous capture.
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            AssistantTypes.DrvTyp = Doc_Win(ActiveWindow.Pointer).Device
            AssistantTypes.LMDTyp = Doc_Win(ActiveWindow.Pointer).LMD_Device
            AssistantTypes.WinTyp = WINDOWTYPE.TYPE_DOCS
        ElseIf ActiveWindow.Type = WINDOWTYPE.TYPE_TERMINAL Then
            AssistantTypes.DrvTyp = ANSI_Win(ActiveWindow.Pointer).Device
            ' Terminals carry no LMD type. The 0 makes ConfigureAssistant skip its LMD-specific
            ' branch and use the DVC_IMC comparison instead.
            AssistantTypes.LMDTyp = 0
            AssistantTypes.WinTyp = WINDOWTYPE.TYPE_TERMINAL
        End If
        If mnuAssistant.Checked() = True Then
            pnlPgmmgAssistant.Visible = False
            pnlConfigAssistant.Visible = False
            mnuAssistant.Checked() = False
            CloseForms()
        Else
            ' NextMove IO and IMC drives get the configuration panel. Every other drive except
            ' Lynx gets the programming panel.
            If AssistantTypes.DrvTyp = DEVICETYPE.DVC_NEXTMOVE_IO Or AssistantTypes.DrvTyp = DEVICETYPE.DVC_IMC Then
                pnlConfigAssistant.Visible = True
            ElseIf AssistantTypes.DrvTyp = DEVICETYPE.DVC_LNX Then
                MDMsgBox("Assistant for Lynx/uLynx is not available", MsgBoxStyle.Information, "Assistant")
                ' Exiting here leaves mnuAssistant unchecked and skips ConfigureAssistant and
                ' InitSettings, so the next click tries to open the assistant again.
                Exit Sub
            Else
                pnlPgmmgAssistant.Visible = True
                ' A terminal shows the variables group and a document shows the program group, so
                ' only one of the two is visible at a time.
                If AssistantTypes.WinTyp = WINDOWTYPE.TYPE_TERMINAL Then
                    gbProgram.Visible = False
                    gbVariables.Visible = True
                Else
                    gbVariables.Visible = False
                    gbProgram.Visible = True
                End If
            End If
            ' ConfigureAssistant sets the button visibility before InitSettings runs, and the menu
            ' is checked last. It is checked only when a panel has actually been shown.
            ConfigureAssistant(AssistantTypes, AssistantTypes.WinTyp)
            InitSettings(AssistantTypes.DrvTyp)
            mnuAssistant.Checked() = True
        End If
    End Sub

    Private Sub btnMotionVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMotionVariables.Click, btnMAMMotionVariables.Click
        ' This handler serves both the standard and the MAM motion-variable buttons. Like every
        ' assistant button, it waits for the modal dialog to close and then hands focus back to
        ' the editor or terminal.
        frmGlobalMotionVars.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnGlobal_IO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobal_IO.Click
        ' The choice between dialogs follows AssistantTypes, captured when the assistant was
        ' opened. It does not follow whichever window is active at the time of the click.
        If AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI Or AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI_MAI Then
            frmGlobalMDIIOSettings.ShowDialog(Me)
        Else
            frmGlobalIOSettings.ShowDialog(Me)
        End If
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnUserVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserVariables.Click
        frmGlobalUserVars.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnStartPgmming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartPgmming.Click
        Dim strCmd As String
        With btnStartPgmming
            ' The button caption is the programming state. ConfigureAssistant does not set this
            ' caption, and this handler sets it only to "Start Programming". Any other caption is
            ' treated as End Programming.
            If .Text = "Start Programming" Then
                frmStartPgmming.ShowDialog(Me)
            Else    'The button must equal "End Programming" then  
                ' Ending sends "pg" through MakeLoad_Cmd with an "End of Program" label. It then
                ' resets the caption, the group title, and the per-document bPgmming and bGlobal
                ' flags, which are all indexed by iActiveDoc.
                strCmd = "pg"
                MakeLoad_Cmd(strCmd, "End of Program")
                .Text = "Start Programming"
                gbGlobal.Text = "Global"
                bPgmming(iActiveDoc) = False
                bGlobal(iActiveDoc) = False
            End If
        End With
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnMovToPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovToPos.Click
        ' The dialog only collects values; this handler sends no command of its own.
        frmMoveTo.ShowDialog(Me)    'No command - just transfer data
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnSlew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlew.Click, btnMAM_Slew.Click
        frmSlewAt.ShowDialog(Me)    'No command - just transfer data
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnSetPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPosition.Click
        frmSetPosition.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnHoming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHoming.Click
        frmHoming.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnEncoder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncoder.Click
        frmEncoder.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnConfigInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigInputs.Click
        If AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI Or AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI_MAI Then
            ' On MDI and MDI_MAI drives, inputs and outputs share one IO dialog. That matches
            ' ConfigureAssistant renaming this button to "Config. IO" and hiding btnConfigOutputs.
            frmConfigIO.ShowDialog(Me)
        Else
            frmConfigInput.ShowDialog(Me)
        End If
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnConfigOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigOutputs.Click
        frmConfigOutput.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnConfigAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigAnalog.Click
        frmConfigAnalog.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnSetOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetOutputs.Click
        If AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI Or AssistantTypes.DrvTyp = DEVICETYPE.DVC_MDI_MAI Then
            frmSet_MDI_MAI_Outputs.ShowDialog(Me)
        Else
            frmSetOutputs.ShowDialog(Me)
        End If
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnAttenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttenOut.Click, btnMAM_AttenOut.Click
        frmAttenOut.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnBranchTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBranchTo.Click
        frmBranchTo.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnBranchIf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBranchIf.Click
        frmBranchToIf.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        ' A fixed command that needs no dialog: "e" is sent with an empty second argument.
        MakeLoad_Cmd("e", "")
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        frmHold.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnCallSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallSub.Click
        frmCallSub.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnCallIf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallIf.Click
        frmCallSubIf.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' Like the End button, this sends a fixed command, "Rt", directly with no dialog.
        MakeLoad_Cmd("Rt", "")
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnVarPrint.Click
        frmPrint.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    ''' <summary>
    ''' Three buttons share this handler: btnHMT, btnMAM_HMT and btnVarHMT. ConfigureAssistant
    ''' decides which of them the user can see.
    ''' </summary>
    Private Sub btnHMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHMT.Click, btnMAM_HMT.Click, btnVarHMT.Click
        frmHMT.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnInputTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputTrip.Click
        frmInpTrip.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnPosTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosTrip.Click
        frmPosTrip.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnTripOnTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnTime.Click
        frmTimeTrip.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnTripOnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnCapture.Click
        frmCaptureTrip.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnHybridTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHybridTrip.Click
        frmTripOnASStat.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnDeclareVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeclareVar.Click, btnVarDeclareVar.Click
        frmLocalUserVar.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnSetVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVar.Click, btnVarSetVar.Click
        frmMath.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnInpVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInpVar.Click
        frmInp2Var.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnTripOnMainPwrLoss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnMainPwrLoss.Click
        frmTripMainPwrLoss.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub


    Private Sub btnTripEnables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripEnables.Click
        frmTripEnables.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    ''' <summary>
    ''' The parameter named DrvTyp is a whole ASSISTANT value. Inside the With block, .DrvTyp and
    ''' .LMDTyp are its fields. Only btnTripOnMainPwrLoss is reset before the Select. Every other
    ''' button keeps its earlier visibility unless the matching case sets it. NextMove IO, for
    ''' example, leaves the non-MAM buttons unchanged.
    ''' </summary>
    Friend Sub ConfigureAssistant(ByVal DrvTyp As ASSISTANT, ByVal iWinTyp As Integer)
        btnTripOnMainPwrLoss.Visible = False
        With DrvTyp
            Select Case .DrvTyp
                Case DEVICETYPE.DVC_MDSI, DEVICETYPE.DVC_MDSI2, DEVICETYPE.DVC_IMC
                    btnConfigInputs.Text = "Config. Input"
                    btnConfigOutputs.Visible = True
                    btnAttenOut.Visible = True
                    btnTripOnMainPwrLoss.Visible = True
                    btnConfigAnalog.Visible = True
                    ' An LMD type that is not in any of the three lists below changes nothing. The
                    ' buttons keep whatever this case and earlier calls left.
                    If .LMDTyp > 0 Then
                        Select Case .LMDTyp
                            Case LMD.LMD_CX02C, LMD.LMD_DX01C, LMD.LMD_DX02C, LMD.LMD_EX02C, LMD.LMD_PX02C, LMD.LMD_WX02C      'Encoder LMD and Virtual Encoder LMD 
                                btnEncoder.Enabled = True
                                btnEncoder.Visible = True
                                btnHMT.Visible = True
                                btnVarHMT.Visible = True
                                btnHybridTrip.Visible = True
                                btnMAM_HMT.Visible = True
                            Case LMD.LMD_DX02D, LMD.LMD_PX02D, LMD.LMD_WX02D      'SSI Encoder
                                btnEncoder.Enabled = True
                                btnEncoder.Visible = True
                                btnHMT.Visible = True
                                btnVarHMT.Visible = True
                                btnHybridTrip.Visible = True
                                btnMAM_HMT.Visible = True
                                ' The SSI encoder group matches the encoder group above, except
                                ' that analog configuration is hidden.
                                btnConfigAnalog.Visible = False
                            Case LMD.LMD_DX02T, LMD.LMD_EX02T, LMD.LMD_FX02T, LMD.LMD_PX02T, LMD.LMD_WX02T, LMD.LMD_XX02T
                                btnEncoder.Visible = False
                                btnHMT.Visible = False
                                btnVarHMT.Visible = False
                                btnHybridTrip.Visible = False
                                btnMAM_HMT.Visible = False
                        End Select
                    Else
                        ' This comparison uses the numeric order of DEVICETYPE. DVC_IMC itself
                        ' never passes, so an IMC drive without an LMD type does not get btnVarHMT
                        ' from this line.
                        If .DrvTyp < DEVICETYPE.DVC_IMC Then
                            btnVarHMT.Visible = True
                        End If
                    End If
                Case DEVICETYPE.DVC_mDS2
                    btnAttenOut.Visible = True
                    btnTripOnMainPwrLoss.Visible = True
                    ' mDS2 shows the encoder button but hides the analog, HMT and hybrid trip
                    ' buttons.
                    btnConfigAnalog.Visible = False
                    btnEncoder.Enabled = True
                    btnEncoder.Visible = True
                    btnHMT.Visible = False
                    btnVarHMT.Visible = False
                    btnHybridTrip.Visible = False
                Case DEVICETYPE.DVC_MDI, DEVICETYPE.DVC_MDI_MAI
                    btnConfigInputs.Text = "Config. IO"
                    btnConfigOutputs.Visible = False
                    btnEncoder.Visible = True
                    btnAttenOut.Visible = False
                    ' Plain MDI drives get HMT and hybrid trip. MDI_MAI drives get neither, and
                    ' btnVarHMT is hidden on both.
                    If .DrvTyp = DEVICETYPE.DVC_MDI Then
                        btnHMT.Visible = True
                        btnVarHMT.Visible = False
                        btnHybridTrip.Visible = True
                    Else
                        btnHMT.Visible = False
                        btnVarHMT.Visible = False
                        btnHybridTrip.Visible = False
                    End If
                Case DEVICETYPE.DVC_NEXTMOVE_IO
                    ' Only the MAM attention-out and HMT buttons are turned on here. No other
                    ' button is touched for NextMove IO.
                    btnMAM_AttenOut.Visible = True
                    btnMAM_HMT.Visible = True
            End Select
        End With
    End Sub

    Private Sub btnMAM_Counters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAM_Counters.Click
        frmSetMAMPosition.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnMAM_IO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAM_IO.Click
        frmGlobalMAMIOSettings.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnMAM_Analog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAM_Analog.Click
        frmConfigMAMAnalog.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub btnMAM_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAM_Print.Click
        frmMAMPrint.ShowDialog(Me)
        ReturnFocusToActiveWindow()
    End Sub

    Private Sub tsbtnProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnProperties.Click

        ' Unlike the edit handlers below, this indexes with ActiveWindow.Pointer, not iActiveDoc.
        ' The terminal settings call receives the clicked toolbar button as sender.
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            CTLe(ActiveWindow.Pointer).Get_Set_Editor_Settings()
        ElseIf ActiveWindow.Type = WINDOWTYPE.TYPE_TERMINAL Then
            NT(ActiveWindow.Pointer).CTLt.Get_Set_Terminal_Settings(sender)
        Else    'Just Return if we are using the main menu.
        End If
    End Sub

    Private Sub undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undo.Click
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            ' This guards on ActiveWindow being a document but edits CTLe(iActiveDoc). That relies
            ' on iActiveDoc pointing at the same document. CanUndo keeps Undo from running when
            ' there is nothing to undo.
            With CTLe(iActiveDoc).rtbEditor
                If .CanUndo Then .Undo()
            End With
        End If
    End Sub

    Private Sub redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles redo.Click
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            With CTLe(iActiveDoc).rtbEditor
                ' Works the same way as undo: it acts on iActiveDoc, and CanRedo guards the call.
                If .CanRedo Then .Redo()
            End With
        End If
    End Sub

    Private Sub find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles find.Click
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            ' Find and Replace share one routine, and the lower-case string "find" or "replace"
            ' selects the mode.
            CTLe(iActiveDoc).Find_Replace("find")
        End If
    End Sub

    Private Sub replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles replace.Click
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            CTLe(iActiveDoc).Find_Replace("replace")
        End If
    End Sub

    Private Sub findnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findnext.Click
        If ActiveWindow.Type = WINDOWTYPE.TYPE_DOCS Then
            ' Continues the last search in the document at iActiveDoc. No mode string is passed.
            CTLe(iActiveDoc).Find_Next()
        End If
    End Sub

    Private Sub mnuRemapDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemapDrive.Click
        frmReMapDrive.ShowDialog(Me)
    End Sub

    Private Sub mnuMotionAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMotionAnalyzer.Click
        ' The toggle works like the RAM viewer's: the check mark records the state, Show opens the
        ' form owned by this one, and unchecking disposes it.
        If Not mnuMotionAnalyzer.Checked() Then
            mnuMotionAnalyzer.Checked() = True
            frmMotionAnalyzer.Show(Me)
        Else
            mnuMotionAnalyzer.Checked() = False
            frmMotionAnalyzer.Dispose()
        End If
    End Sub

    Private Sub mnuShaftFlatPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShaftFlatPos.Click
        frmSetShaftFlat.ShowDialog(Me)
    End Sub

    Private Sub mnuMotorPWMSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMotorPWMSettings.Click
        If Not mnuMotorPWMSettings.Checked Then
            ' The flag is cleared first. Show raises the form's Load synchronously on its first
            ' display, so anything the form sets while loading is visible on the next line. If the
            ' flag comes back set, the form is disposed right away. Unlike the other toggles, this
            ' handler never sets the menu's Checked state itself.
            bPWM_BadComm = False
            frmPWM_Settings.Show(Me)
            If bPWM_BadComm Then
                frmPWM_Settings.Dispose()
            End If
        Else
            frmPWM_Settings.Dispose()
        End If
    End Sub

    Private Sub mnuEthernet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEthernet.Click
        ' Start resolves to Process.Start, because the file imports System.Diagnostics.Process. It
        ' launches whatever procLMDxE names, and there is no exception handling here if the launch
        ' fails.
        Start(procLMDxE)
    End Sub

    Private Sub mnuPulseAndDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPulseAndDir.Click
        ' Same as the Ethernet item, but it launches procLMDxP.
        Start(procLMDxP)
    End Sub

    Private Sub mnuCANopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCANopen.Click
        ' Same as the Ethernet item, but it launches procLMDxA.
        Start(procLMDxA)
    End Sub

    Private Sub mnuDriveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDriveSettings.Click
        ' Uses the same check-mark toggle as the Motion Analyzer. Show opens a modeless window
        ' owned by this form, and unchecking disposes it.
        If Not mnuDriveSettings.Checked Then
            mnuDriveSettings.Checked = True
            frmDriveSettings.Show(Me)
        Else
            mnuDriveSettings.Checked = False
            frmDriveSettings.Dispose()
        End If
    End Sub

    Private Sub mnuUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgrade.Click
    End Sub

End Class
