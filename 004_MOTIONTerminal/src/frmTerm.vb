''' <summary>
''' Hosts one terminal user control for a single comm slot, indexed by iComCt into ANSI_Win. Load
''' takes the slot from iActiveCom, restores the saved bounds and state, then adds the control and
''' sizes it to fit. Resize and non-user closes write the bounds back, so the window reopens where
''' it was left. A user close first warns before losing function key groups and stops the control's
''' timers. Focus, resize and activation make this window the active one, and close the assistant
''' when its device type differs.
''' </summary>
Public Class frmTerm
    ''' <summary>
    ''' Set once at load from iActiveCom, so iActiveCom must name this slot before the form loads.
    ''' </summary>
    Friend iComCt As Integer
    ''' <summary>
    ''' Stays True until Load ends, so Resize events raised while restoring position and size
    ''' neither resize the control nor overwrite the saved bounds.
    ''' </summary>
    Friend bLoading As Boolean = True
    Friend CTLt As New userctlTerminal
    Private Sub frmTerm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Debug.Print("Closed : Comm" & iComCt.ToString)
        ' Closes not started by the user keep this port's window bounds and state for the next
        ' session. A user close calls Close_Window instead. Mono gives UserClosing also when the
        ' main window closes (bDisposing).
        If e.CloseReason <> CloseReason.UserClosing Or bDisposing Then
            ' Only Normal bounds are stored, so a maximized or minimized size never replaces the
            ' restorable geometry.
            If Me.WindowState = FormWindowState.Normal Then
                ANSI_Win(iComCt).Window.Top = Me.Top
                ANSI_Win(iComCt).Window.Left = Me.Left
                ANSI_Win(iComCt).Window.Width = Me.Width
                ANSI_Win(iComCt).Window.Height = Me.Height
            End If
            ANSI_Win(iComCt).Window.State = Me.WindowState

        Else
            ' Mono activates the next window before this one is closed; Close_Window takes the
            ' closing window from ActiveWindow.
            ActiveWindow = frmVELLENOTerminal.FindWindow(ANSI_Win(iComCt).Window.Name)
            Close_Window(2, iComCt)
        End If
    End Sub

    Private Sub frmTerm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Debug.Print("Closing : Comm" & iComCt.ToString)
        If e.CloseReason = CloseReason.UserClosing Then
            With CTLt
                ' Warns only when function keys are enabled and at least one group exists; Cancel
                ' keeps the window open and returns before the timers are stopped.
                If ANSI_Win(iComCt).FKey_En And ANSI_Win(iComCt).FuncGrpCt > 0 Then
                    Select Case MDMsgBox("Caution! Terminal Window is about to be closed." & vbCrLf & _
                                         "If you do desire to save function key information" & vbCrLf & _
                                         "Press Cancel; then Right Click in Window and select " & Chr(34) & "Save Settings As…" & Chr(34), _
                                            vbOKCancel + vbQuestion, "Losing Function Key Settings", False, "")
                        Case MsgBoxResult.Cancel
                            e.Cancel = True
                            Exit Sub
                    End Select
                End If
                .Timer4.Stop()
                .Timer5.Stop()
                Application.DoEvents()

            End With
        End If
    End Sub

    ''' <summary>
    ''' Any of the three events marks this window's port as active.
    ''' </summary>
    Private Sub frmTerm_GotFocus(sender As Object, e As System.EventArgs) Handles Me.GotFocus, Me.SizeChanged, Me.Activated
        If Not bDisposing Then
            iActiveCom = iComCt
            ActiveWindow = frmVELLENOTerminal.FindWindow(ANSI_Win(iComCt).Window.Name)
            ' Activating a window whose device differs from the assistant's driver type hides both
            ' assistant panels and closes the assistant forms.
            If AssistantTypes.DrvTyp <> ANSI_Win(iComCt).Device Then
                frmVELLENOTerminal.pnlPgmmgAssistant.Visible = False
                frmVELLENOTerminal.pnlConfigAssistant.Visible = False
                frmVELLENOTerminal.mnuAssistant.Checked = False
                frmVELLENOTerminal.CloseForms()
            End If
            ' The main menu is rebuilt only after the main form has finished loading.
            If bLoaded Then frmVELLENOTerminal.Configure_Main_Menu(2)
        End If
    End Sub

    Private Sub frmTerm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        iComCt = iActiveCom

        Me.WindowState = ANSI_Win(iComCt).Window.State
        Me.Top = ANSI_Win(iComCt).Window.Top
        Me.Left = ANSI_Win(iComCt).Window.Left
        Me.Size = New Size(ANSI_Win(iComCt).Window.Width, ANSI_Win(iComCt).Window.Height)
        Me.Controls.Add(CTLt)
        AddHandler CTLt.vellenoComm.GotFocus, AddressOf frmTerm_GotFocus ' Mono does not activate the window on a click in it
        ' Later size changes repeat this in Resize.
        CTLt.Size = Me.ClientSize
        Me.Show()
        bLoading = False
    End Sub

    Private Sub frmTerm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Not bLoading Then
            CTLt.Size = Me.ClientSize
            If WindowState = FormWindowState.Normal Then
                ANSI_Win(iComCt).Window.Top = Me.Top
                ANSI_Win(iComCt).Window.Left = Me.Left
                ANSI_Win(iComCt).Window.Width = Me.Width
                ANSI_Win(iComCt).Window.Height = Me.Height
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the title up to the first " ::", so "Comm3 :: ready" gives "Comm3"; a title without
    ''' it is returned whole.
    ''' </summary>
    Private Function strFindName() As String
        Dim iEnd As Integer

        strFindName = Me.Text
        iEnd = InStr(1, Me.Text, " ::")
        If iEnd > 0 Then
            strFindName = Mid(Me.Text, 1, iEnd - 1)
        End If
    End Function


End Class
