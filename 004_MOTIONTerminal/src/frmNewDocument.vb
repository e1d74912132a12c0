''' <summary>
''' Lets the user choose the file name for a new document and passes the choice back through shared
''' variables, not form properties. Loading proposes a default name and shows strUser_Dir. Browse
''' reuses the main form's ofdEditor dialog and can move strUser_Dir to the chosen folder. OK sets
''' strNewFileName, iNewDocTyp and bNewWin before closing, so the caller should read them only after
''' DialogResult.OK.
''' </summary>
Public Class frmNewDocument
    Dim TF As IO.FileInfo

    Private Sub frmNewDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrentDirectory.Text = strUser_Dir
        ttpNew.SetToolTip(lblCurrentDirectory, strUser_Dir)
        txtFileName.Text = strNextProgramName()
        btnOK.Enabled = True
        ckbNewTab.Enabled = True
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With frmVELLENOTerminal
            If txtFileName.Text <> "" Then
                ' Seeds the dialog with the typed name, split into its file name and folder.
                TF = My.Computer.FileSystem.GetFileInfo(txtFileName.Text)
                .ofdEditor.FileName = TF.Name
                .ofdEditor.InitialDirectory = TF.DirectoryName
            End If
            SetupDialog(.ofdEditor, SaveDialogType.EDF, txtFileName.Text)
            With .ofdEditor
                .CheckPathExists = False
                .CheckFileExists = False
                .RestoreDirectory = False
                Select Case .ShowDialog()
                    Case DialogResult.OK
                        If .FileName.Length > 0 Then
                            txtFileName.Text = .FileName
                            TF = My.Computer.FileSystem.GetFileInfo(.FileName)
                            ' The chosen folder becomes the shared default directory, which later
                            ' dialogs and the prefixing in btnOK_Click use.
                            strUser_Dir = TF.DirectoryName
                        End If
                End Select
            End With
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Idx As Integer
        strNewFileName = txtFileName.Text
        ' first look for file extension...if none, use device type.
        Idx = InStrRev(strNewFileName, ".")
        ' A name with no dot gets no directory prefix; only iNewDocTyp is set, from
        ' ANSI_Win(iActiveCom).Device.
        If Idx = 0 Then
            iNewDocTyp = ANSI_Win(iActiveCom).Device
        Else
            ' next look for complete path.
            Idx = InStr(strNewFileName, "\")
            ' A bare name such as "Test.txt" becomes strUser_Dir & "\Test.txt". Any backslash,
            ' even in a relative path, leaves the name unchanged.
            If Idx = 0 Then
                strNewFileName = strUser_Dir & "\" & strNewFileName
            End If
        End If
        If ckbNewTab.Checked = True Then
            bNewWin = True
        Else
            bNewWin = False
        End If
        Me.DialogResult = DialogResult.OK
        ' After disposal the results live on only in the shared variables set above.
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub txtFileName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileName.LostFocus
        If txtFileName.Text.Length > 0 Then
            btnOK.Enabled = True
            ckbNewTab.Enabled = True
        End If
    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        ' OK stays disabled while the name box is empty.
        btnOK.Enabled = txtFileName.Text.Length > 0
        ckbNewTab.Enabled = True
    End Sub

    Private Function strNextProgramName() As String
        Dim bNameExists As Boolean
        Dim strDocName As String = ""
        Dim iCt, iProg As Integer
        ' increment the current program count
        iProg = iDoc_Ct + 1
        ' For example, with iDoc_Ct = 2 and windows named "Program3" and "Program1", "Program3"
        ' matches, iProg becomes 4, the scan restarts and "Program4" is returned. Each match
        ' restarts the scan over all open documents, so the loop ends only at a free name.
        Do
            bNameExists = True
            '   build the name of the file using the next available program number
            strDocName = "Program" & Format(iProg, "")
            '   search the list of open program docs for programs with this name
            For iCt = 1 To iDoc_Ct
                If Doc_Win(iCt).Name = strDocName Then
                    iProg = iProg + 1
                    bNameExists = False
                    Exit For
                End If
            Next
        Loop Until bNameExists = True
        Return strDocName
    End Function
End Class
