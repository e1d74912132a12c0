''' <summary>
''' Dialog that sets the type and active level of each I/O line of an MDI drive at once
''' ("S1 = 1, 0, 0" a line; the source/sink setting of frmConfigIO is kept). A type other than
''' the general-purpose input and output may belong to one line only.
''' </summary>
Public Class frmGlobalMDIIOSettings
    ''' <summary>The line numbers, and the module's settings of those lines, which Set keeps.</summary>
    Private iLines() As Integer = {1, 2, 3, 4, 9, 10, 11, 12}
    Private Ports() As IO_PORT = {GlobalIO1, GlobalIO2, GlobalIO3, GlobalIO4, GlobalIO9, GlobalIO10, GlobalIO11, GlobalIO12}
    Private cboTypes(), cboActives() As ComboBox

    Private Sub frmGlobalMDIIOSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            Me.Left = .Left + (.Width - Me.Width) / 2
            Me.Top = .Top + (.Height - Me.Height) / 2
        End With
        cboTypes = {cboType1, cboType2, cboType3, cboType4, cboType9, cboType10, cboType11, cboType12}
        cboActives = {cboActive1, cboActive2, cboActive3, cboActive4, cboActive9, cboActive10, cboActive11, cboActive12}
        For i As Integer = 0 To iLines.Length - 1
            FillIOTypes(cboTypes(i), IOTYPES.USER_IN, IOTYPES.ATTNOUT)
            cboTypes(i).SelectedItem = CTLe(iActiveDoc).TYPs(Ports(i).IO_Type)
            cboActives(i).SelectedIndex = Ports(i).IO_Active
        Next
    End Sub

    ''' <summary>True while no two lines share a type other than the general-purpose ones.</summary>
    Private Function bTypesValid() As Boolean
        Dim iTypes = cboTypes.Select(Function(c) iIOType(c.Text)).Where(Function(t) t <> IOTYPES.USER_IN And t <> IOTYPES.USER_OUT).ToList()
        Return iTypes.Distinct().Count() = iTypes.Count
    End Function

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If bTypesValid() Then
            For i As Integer = 0 To iLines.Length - 1
                With Ports(i)
                    .IO_Type = iIOType(cboTypes(i).Text)
                    .IO_Active = cboActives(i).SelectedIndex
                    MakeLoad_Cmd("S" & iLines(i).ToString & " = " & .IO_Type.ToString & ", " & .IO_Active.ToString & ", " & .IO_SrcSnk.ToString, "", True, False)
                End With
            Next
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings", False, "")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
