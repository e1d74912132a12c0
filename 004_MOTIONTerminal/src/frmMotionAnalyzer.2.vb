' Closing the form disposes it, and disposal unchecks the terminal's Motion Analyzer menu item and
' saves the form's position and every setting control into the MA_ globals.
Partial Public Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    Private Sub frmMotionAnalyzer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        frmVELLENOTerminal.mnuMotionAnalyzer.Checked = False

        'capture data to globals:
        'place all user controls into appropriate global
        MA_LEFT = Me.Left
        MA_TOP = Me.Top
        MA_VM = Convert.ToDouble(nudVM.Value)
        MA_VS = Convert.ToDouble(nudVS.Value)
        MA_VI = Convert.ToDouble(nudVI.Value)
        MA_A = Convert.ToDouble(nudA.Value)
        MA_D = Convert.ToDouble(nudD.Value)
        MA_SC = ckbSCurves.Checked
        ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to even, so
        ' fractional spinner values are rounded rather than truncated.
        MA_AT = Convert.ToInt32(nudAT.Value)
        MA_DT = Convert.ToInt32(nudDT.Value)
        MA_AJ = Convert.ToInt32(nudAJ.Value)
        MA_DJ = Convert.ToInt32(nudDJ.Value)
        MA_S = Convert.ToDouble(nudDist_Pos.Value)

    End Sub


#End Region

#Region "Menus"

#End Region


    Private Sub frmMotionAnalyzer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose raises Disposed, so closing the form runs the save handler above.
        Me.Dispose()
    End Sub


End Class
