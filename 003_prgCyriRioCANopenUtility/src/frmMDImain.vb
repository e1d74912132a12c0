Imports System.IO
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports prgCyriRioCANopenUtility.Form1
Imports prgCyriRioCANopenUtility.frmCyriRioCANopenIntLIGHT
''' <summary>
''' MDI shell that hosts the advanced screen (Form1) and the simple screen
''' (frmCyriRioCANopenIntLIGHT). The Simple mode and Advanced mode menu items are kept as opposite
''' checks.
''' </summary>
Public Class frmMDImain
    Private m_ChildFormNumber As Integer

    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, NewToolStripMenuItem.Click
        ' Create a new instance of the form to be created.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Set the Parent Form of the Child window.
        ChildForm.MdiParent = Me
        ' Increment the counter continually.
        m_ChildFormNumber += 1
        ' The counter is never reset, so titles keep rising after windows are closed.
        ChildForm.Text = "Window " & m_ChildFormNumber
        ' Display the new form.
        ChildForm.Show()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Form3.Show()
        Form3.cmdOpen_Click(sender, e)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim SaveFileDialog As New SaveFileDialog
        Dim FileName As String

        ' Show the Save File dialog box.
        With SaveFileDialog
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                FileName = .FileName
            End If
        End With
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        frmCyriRioCANopenIntLIGHT.Close()
        Me.Close()
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
            ' iteration.
            ChildForm.Close()
        Next
    End Sub

    Private Sub frmMDImain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmCyriRioCANopenIntLIGHT.tDelay.Enabled = False ' "iTimeout" timeout sounds timer for com port (if any)
        iTimed_Out = 1
    End Sub

    ''' <summary>
    ''' The whole session runs here, once this window is shown (its menus switch the modes). It
    ''' shows the simple screen, pumps messages until both screens are hidden, then ends the
    ''' process, so it never returns normally.
    ''' </summary>
    Private Sub frmMDImain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim bLoop As Boolean

        For Each c As Control In Me.Controls
            ' Only the MdiClient casts; every other control throws InvalidCastException, which is
            ' ignored. This paints the MDI area with the form's own colour instead of the system
            ' default.
            Try
                ' If there's an MdiClient...
                Dim client As MdiClient = CType(c, MdiClient)
                ' Set the BackColor of the MdiClient control.
                client.BackColor = Me.BackColor
            Catch exc As InvalidCastException
                ' Catch and ignore the error if casting failed.
            End Try
        Next

        ' Form1 must be an MDI child before it is first shown, since switching modes only toggles
        ' its Visible flag.
        Form1.MdiParent = Me
        frmCyriRioCANopenIntLIGHT.Show()
        frmCyriRioCANopenIntLIGHT.Visible = True
        Form1.Visible = False

        ' Wait until the child forms are closed:
        bLoop = Form1.Visible
        ' Exits only when both screens are hidden. DoEvents keeps both screens responsive, and
        ' each pass refreshes the CAN error colour in the status bar.
        Do While ((Form1.Visible) Or (frmCyriRioCANopenIntLIGHT.Visible))
            ' While they have windows open ...
            Application.DoEvents()
            Call Background_Form00_All()
        Loop

        Form1.EndThis()
        Call msDelay(200) ' 200 mS -- wait for ending application message to be sent to device
        End
    End Sub

    Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Modal; the Help toolbar button opens the same box.
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        ' Tag holds the document link set in the designer, and Process.Start opens it with the
        ' system's default handler. A missing Tag makes ToString throw.
        Dim ProcessInfo As New System.Diagnostics.ProcessStartInfo(IndexToolStripMenuItem.Tag.ToString)
        Try
            System.Diagnostics.Process.Start(ProcessInfo)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Dim ProcessInfo As New System.Diagnostics.ProcessStartInfo(SearchToolStripMenuItem.Tag.ToString)
        Try
            System.Diagnostics.Process.Start(ProcessInfo)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        If (OptionsToolStripMenuItem.Checked = True) Then
            ' Leaving simple mode needs a Yes in the caution dialog; going back to simple mode
            ' through this item never asks.
            Call frmMsgBoxZenlaza.MsgBoxMG("Important - Do not click 'Yes' unless you accept the responsibility of using the full tool." & vbCrLf &
                                          "Only technicians who are familiar with and understand the contents of the manual and" & vbCrLf &
                                          "the other relevant documentation are authorized to work with the full tool. Damage and/or" & vbCrLf &
                                          "drive failure may be experienced without full knowledge of this devices indexes and features." & vbCrLf &
                                          "     Are you sure you want to continue? Click 'No' to go back to simple mode of the tool.",
                                          MsgBoxStyle.YesNoCancel, "  ****CAUTION! ****", "Warning.png", False, 0)
            'upper nibble - button clicked (yes, no, etc..)
            If ((frmMsgBoxZenlaza.Tag And &HF0) / &H10) <> MsgBoxResult.Yes Then
                ' The dialog stores the clicked button in the upper nibble of Tag. For example,
                ' &H61 And &HF0 is &H60, and divided by &H10 that gives 6, which is
                ' MsgBoxResult.Yes. Any other result leaves the mode unchanged.
                Exit Sub
            End If
        End If
        ' Flip the Simple item and set Advanced to its opposite, so exactly one is checked before
        ' ChangeModes reads them.
        OptionsToolStripMenuItem.Checked = (OptionsToolStripMenuItem.Checked = False)
        AdvancedToolStripMenuItem.Checked = (OptionsToolStripMenuItem.Checked = False)

        ' Change current form to other functional form:
        Call ChangeModes()
    End Sub

    ''' <summary>
    ''' Swaps the visible screen to match the Simple mode check, carrying node ID and baud index
    ''' through strNode_ID_gbl and iBaud_Idx_gbl. Form1's list and the simple screen's combo box
    ''' both use SelectedIndex, so both must list baud rates in the same order.
    ''' </summary>
    Private Sub ChangeModes()
        ' Change current form to other functional form:
        If (OptionsToolStripMenuItem.Checked = True) Then
            ' Modify current form to "simple" mode
            strNode_ID_gbl = Form1.Text1_NodeId.Text
            iBaud_Idx_gbl = Form1.ListBox1_BaudSelect.SelectedIndex
            Form1.Visible = False
            ' Setting SelectedIndex throws if the carried index is outside the combo box's items,
            ' other than -1.
            frmCyriRioCANopenIntLIGHT.Visible = True

            ' Assign Node ID and Baud rate values from previous form to this one:
            frmCyriRioCANopenIntLIGHT.ComboBox1_BaudSelect.SelectedIndex = iBaud_Idx_gbl
            frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text = strNode_ID_gbl
        Else
            ' Modify "advanced mode" form:
            If (frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text = "") Then
                ' An empty node ID is written back as "41" on the simple screen before it is
                ' stored. Only the baud index is passed on to Form1.
                frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text = "41"
            End If
            strNode_ID_gbl = frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text
            iBaud_Idx_gbl = frmCyriRioCANopenIntLIGHT.ComboBox1_BaudSelect.SelectedIndex
            frmCyriRioCANopenIntLIGHT.Visible = False
            Form1.Visible = True

            ' Assign Baud rate value from previous form to this one:
            Form1.ListBox1_BaudSelect.SelectedIndex = iBaud_Idx_gbl
        End If
    End Sub

    ''' <summary>Form15 is a child of this window and tests the node whose id the advanced screen holds.</summary>
    Private Sub AutoSyncToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSyncToolStripMenuItem.Click
        Form15.Show()
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        Call AboutToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub AdvancedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedToolStripMenuItem.Click
        If (OptionsToolStripMenuItem.Checked = True) Then
            ' Leaving simple mode goes through the same caution dialog as the Simple item.
            Call OptionsToolStripMenuItem_Click(sender, e)
            Exit Sub
        End If
        ' Clicking Advanced while already in advanced mode unchecks it and returns to simple mode.
        AdvancedToolStripMenuItem.Checked = (AdvancedToolStripMenuItem.Checked = False)
        OptionsToolStripMenuItem.Checked = (AdvancedToolStripMenuItem.Checked = False)
        ' Change current form to other functional form:
        Call ChangeModes()
    End Sub
End Class
