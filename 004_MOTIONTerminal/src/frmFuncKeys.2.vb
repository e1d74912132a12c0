' Event handlers for a dialog that edits function-key captions and data for the active terminal
' window. Load sizes the shared strGrpName and strFunc arrays from the window's group count and
' then fills them through Load_Func_Data and Fill_Fields. Done copies those arrays back into
' ANSI_Win(iActiveCom) and refreshes its keys. Browse reloads the key tree from a file the user
' picks.
Imports RTBExVB
Imports Microsoft.Win32

Partial Public Class frmFuncKeys
    Inherits System.Windows.Forms.Form

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        ' The picker starts from the INI file name, and the tree is refilled only when drGet_File
        ' returns Yes.
        strPref_FileName = strINI_FileName
        If drGet_File(2, 3, strPref_FileName) = System.Windows.Forms.DialogResult.Yes Then Fill_Function_Key_Tree(strPref_FileName)
    End Sub

    Private Sub btnCancel_Click1(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDone.Click
        With ANSI_Win(iActiveCom)
            .FuncGrp = iGrp
            ' Visits ten slots per group: with FuncGrpCt = 3, i runs 0..29. strFunc rows are read
            ' as i+1, so row 0 is never copied, and i = 20 copies group 2's name once.
            For i As Integer = 0 To (.FuncGrpCt * 10) - 1
                If ((i Mod 10) = 0) Then .FuncGrpName((i \ 10)) = strGrpName((i \ 10))
                .FuncKey(i).Caption = strFunc((i + 1), 1)
                .FuncKey(i).Data = strFunc((i + 1), 2)
            Next
            NT(iActiveCom).CTLt.Fill_Func_Keys()
        End With
        Close() ' FormClosing disposes it; disposed inside its modal loop Mono leaves the windows disabled

    End Sub

    Private Sub btnGroup_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnGroup.MouseUp

        Dim Down As Boolean

        ' A middle or other button leaves Down at its default False, the same as a left click.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then Down = True
        If e.Button = System.Windows.Forms.MouseButtons.Left Then Down = False
        New_Group(Down)
        txtF0Caption.Focus()

    End Sub

    Private Sub frmFuncKeys_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        ' Values 1..10 pick txtF0..txtF9, and any other value leaves focus unchanged.
        Select Case iSelectedFKey
            Case 1
                txtF0Caption.Focus()
            Case 2
                txtF1Caption.Focus()
            Case 3
                txtF2Caption.Focus()
            Case 4
                txtF3Caption.Focus()
            Case 5
                txtF4Caption.Focus()
            Case 6
                txtF5Caption.Focus()
            Case 7
                txtF6Caption.Focus()
            Case 8
                txtF7Caption.Focus()
            Case 9
                txtF8Caption.Focus()
            Case 10
                txtF9Caption.Focus()
        End Select

    End Sub

    Private Sub frmFuncKeys_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        Me.Dispose()

    End Sub

    Private Sub frmFuncKeys_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        With frmVELLENOTerminal
            ' Centers over the main form: Left 100, width 800 and dialog width 400 give 100 + 200
            ' = 300.
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With

        iFunc_Index = NT(iActiveCom).CTLt.iFunc_Index
        Hide_TreeView()
        bLoaded = False
        iGrp = 0
        ' Both ReDims come before Load_Func_Data, giving group indices 0..FuncGrpCt and key rows
        ' 0..FuncGrpCt*10 with columns 0..2.
        ReDim strGrpName(ANSI_Win(iActiveCom).FuncGrpCt)
        ReDim strFunc((ANSI_Win(iActiveCom).FuncGrpCt * 10), 2)
        iGrp = ANSI_Win(iActiveCom).FuncGrp
        Load_Func_Data()
        Fill_Fields()
        ' Shown before focusing, because a hidden text box cannot take focus.
        Show()
        bFunc_Changed = False
        bMore_Less = True
        bFuncTreeLoaded = False
        bLoaded = True

        Select Case iFunc_Index
            Case 1
                txtF0Caption.Focus()
            Case 2
                txtF1Caption.Focus()
            Case 3
                txtF2Caption.Focus()
            Case 4
                txtF3Caption.Focus()
            Case 5
                txtF4Caption.Focus()
            Case 6
                txtF5Caption.Focus()
            Case 7
                txtF6Caption.Focus()
            Case 8
                txtF7Caption.Focus()
            Case 9
                txtF8Caption.Focus()
            Case 10
                txtF9Caption.Focus()
        End Select

    End Sub

End Class
