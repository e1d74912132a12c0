''' <summary>
''' An editor window for one document slot, whose index iDocCt indexes both Doc_Win (saved geometry,
''' window state, changed flag, device) and CTLe (the editor control). Load takes the slot from
''' iActiveDoc, restores the saved geometry and creates the editor control. Resize and FormClosed
''' write the geometry back. Activation makes this slot the active document and refreshes the main
''' menu. FormClosing asks about unsaved changes and a running simulator before FormClosed either
''' keeps or releases the slot.
''' </summary>
Public Class frmEdit
    Friend iDocCt As Integer ' pointer to document index
    ''' <summary>
    ''' Stays True until Load finishes, so Resize events raised while the saved geometry is applied
    ''' neither store partial values nor size an editor that does not exist yet.
    ''' </summary>
    Friend bLoading As Boolean = True
    Private Sub frmEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Debug.Print("Closed : Pgm" & iDocCt.ToString)
        ' Closes not started by the user keep the document's geometry and state so it can be
        ' restored; a user close marks the slot -1 and releases it. Mono gives UserClosing also
        ' when the main window closes (bDisposing).
        If e.CloseReason <> CloseReason.UserClosing Or bDisposing Then
            If WindowState = FormWindowState.Normal Then
                Doc_Win(iDocCt).Width = Me.Width
                Doc_Win(iDocCt).Height = Me.Height
                Doc_Win(iDocCt).Left = Me.Left
                Doc_Win(iDocCt).Top = Me.Top
            End If
            Doc_Win(iDocCt).State = WindowState
        Else
            Doc_Win(iDocCt).State = -1
            ' Mono activates the next window before this one is closed; Close_Window takes the
            ' closing window from ActiveWindow.
            ActiveWindow = frmVELLENOTerminal.FindWindow(strFindName)
            Close_Window(1, iDocCt)
        End If
    End Sub
    Private Sub frmEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Debug.Print("Closing : Pgm" & iDocCt.ToString)
        Dim eMsg As MsgBoxResult
        Dim tempEdit As userctlEditor
        ' Yes saves through the main form. No clears Changed so the close goes ahead. Cancel sets
        ' e.Cancel, which also skips the simulator check below.
        If Doc_Win(iDocCt).Changed Then
            eMsg = MDMsgBox("Save Changes to " & Doc_Win(iDocCt).Name & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save Changes", False, "")
            If eMsg = MsgBoxResult.Yes Then
                frmVELLENOTerminal.SaveFile()
                Doc_Win(iDocCt).Changed = False
            ElseIf eMsg = MsgBoxResult.Cancel Then
                e.Cancel = True
            Else
                Doc_Win(iDocCt).Changed = False ' tell upstream, we're changing for real!
            End If
        End If
        If Not e.Cancel Then
            If frmVELLENOTerminal.mnuSimulator.Checked Then
                ' The simulator belongs to a single document (iSimActDoc). If it is this one, a
                ' running, stepping or held program needs confirmation. Otherwise the simulator is
                ' closed without asking.
                If iSimActDoc = iDocCt Then
                    tempEdit = CTLe(iDocCt)
                    With tempEdit
                        If .bPgmRunning Or .bPgmStepping Or .bPgmHeld Then
                            eMsg = MDMsgBox("Simulator is active!" & vbCrLf & "Stop Simulation?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Simulator Running", False, "")
                            If eMsg = MsgBoxResult.Yes Then
                                frmSimulator.Close()
                            ElseIf eMsg = MsgBoxResult.Cancel Then
                                e.Cancel = True
                            End If
                        Else
                            frmSimulator.Close()
                        End If
                    End With
                    tempEdit = Nothing
                End If
            End If
        End If
    End Sub
    Private Sub frmEdit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, _
                                                                                            Me.SizeChanged, _
                                                                                            Me.Activated
        ' Skipped while bDisposing is set, so teardown of the main window does not reassign the
        ' active document.
        If Not bDisposing Then
            iActiveDoc = iDocCt
            ActiveWindow = frmVELLENOTerminal.FindWindow(strFindName)
            ' When this document's device differs from the assistant's drive type, the assistant
            ' panels and forms are closed.
            If AssistantTypes.DrvTyp <> Doc_Win(iDocCt).Device Then
                frmVELLENOTerminal.pnlPgmmgAssistant.Visible = False
                frmVELLENOTerminal.pnlConfigAssistant.Visible = False
                frmVELLENOTerminal.mnuAssistant.Checked = False
                frmVELLENOTerminal.CloseForms()
            End If
            ' The menu is configured only after the main form reports itself loaded.
            If bLoaded Then
                frmVELLENOTerminal.Configure_Main_Menu(1)
            End If
        End If
    End Sub
    Private Sub frmEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caller must set iActiveDoc to this window's slot before the form loads.
        iDocCt = iActiveDoc
        WindowState = Doc_Win(iDocCt).State
        Top = CInt(Doc_Win(iDocCt).Top)
        Left = CInt(Doc_Win(iDocCt).Left)
        Me.Size = New Size(CInt(Doc_Win(iDocCt).Width), CInt(Doc_Win(iDocCt).Height))
        CTLe(iDocCt) = New userctlEditor
        Controls.Add(CTLe(iDocCt))
        AddHandler CTLe(iDocCt).rtbEditor.GotFocus, AddressOf frmEdit_GotFocus ' Mono does not always activate the window on a click in it
        CTLe(iDocCt).Size = Me.ClientSize
        Me.Show()
        bLoading = False
    End Sub
    Private Sub frmEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not bLoading Then
            CTLe(iDocCt).Size = Me.ClientSize
            ' Only Normal-state bounds are kept, so maximizing or minimizing does not overwrite
            ' the size and position restored on the next load.
            If WindowState = FormWindowState.Normal Then
                Doc_Win(iDocCt).Top = Top
                Doc_Win(iDocCt).Left = Left
                Doc_Win(iDocCt).Width = Width
                Doc_Win(iDocCt).Height = Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the title without its trailing " *" marker, so it matches the name FindWindow looks
    ''' up. For example, "Prog1 *" gives z=6 and Mid(…,1,5) = "Prog1". A title without the marker is
    ''' returned unchanged.
    ''' </summary>
    Private Function strFindName() As String
        Dim z As Integer
        Dim temp As String = Me.Text
        z = InStr(1, Me.Text, " *")
        If z > 0 Then
            temp = Mid(Me.Text, 1, z - 1)
        End If
        Return temp
    End Function
End Class
