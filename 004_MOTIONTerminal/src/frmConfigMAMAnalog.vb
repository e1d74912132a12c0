' A dialog for editing four analog settings kept in GlobalAF, GlobalAC, GlobalAD and GlobalAA.
' Load copies the globals into local fields and the up-down controls. Each ValueChanged handler
' stores its new value, turns the control blue when it differs from its global, and tracks that in
' the iChanged bit mask. Set writes all locals back to the globals and sends one command per
' flagged setting. Both buttons dispose the form.
Option Strict On
Option Explicit On
Option Infer Off

Public Class frmConfigMAMAnalog
    Private lclAA As Integer
    Private lclAC As Integer
    Private lclAD As Integer
    Private lclAF As Integer
    ''' <summary>
    ''' Bit mask of edited settings: 1 = AF, 2 = AC, 4 = AD, 8 = AA. A bit clears again when its
    ''' value returns to the global.
    ''' </summary>
    Private iChanged As Integer

    Private Sub frmConfigMAMAnalog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frmVELLENOTerminal
            ' Centres the dialog over the main form, e.g. main width 800 and dialog width 400 give
            ' Left = main Left + 200.
            Me.Left = CInt(.Left + ((.Width - Me.Width) / 2))
            Me.Top = CInt(.Top + ((.Height - Me.Height) / 2))
        End With
        lclAF = GlobalAF : lclAC = GlobalAC : lclAD = GlobalAD : lclAA = GlobalAA

        ' The centre maximum stays one below full scale: 4094 when DrvTyp is 3, otherwise 1022.
        If AssistantTypes.DrvTyp = 3 Then nudAFullScale.Maximum = 4095 Else nudAFullScale.Maximum = 1023
        nudACenter.Maximum = nudAFullScale.Maximum - 1
        ' The maxima are set before the values, because a value above Maximum makes NumericUpDown
        ' throw.
        nudAFullScale.Value = lclAF : nudACenter.Value = lclAC : nudADeadBand.Value = lclAD : nudAFilter.Value = lclAA
    End Sub

    Private Sub nudAFullScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAFullScale.ValueChanged
        With nudAFullScale
            lclAF = CInt(.Value)
            ' And &HE clears only bit 1 and keeps the other three bits.
            If lclAF <> GlobalAF Then .ForeColor = Color.Blue : iChanged = iChanged Or 1 Else .ForeColor = Color.Black : iChanged = iChanged And &HE
        End With
    End Sub

    Private Sub nudACenter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudACenter.ValueChanged
        With nudACenter
            lclAC = CInt(.Value)
            If lclAC <> GlobalAC Then .ForeColor = Color.Blue : iChanged = iChanged Or 2 Else .ForeColor = Color.Black : iChanged = iChanged And &HD
        End With
    End Sub

    Private Sub nudADeadBand_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudADeadBand.ValueChanged
        With nudADeadBand
            lclAD = CInt(.Value)
            If lclAD <> GlobalAD Then .ForeColor = Color.Blue : iChanged = iChanged Or 4 Else .ForeColor = Color.Black : iChanged = iChanged And &HB
        End With
    End Sub

    Private Sub nudAFilter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAFilter.ValueChanged
        With nudAFilter
            lclAA = CInt(.Value)
            If lclAA <> GlobalAA Then .ForeColor = Color.Blue : iChanged = iChanged Or 8 Else .ForeColor = Color.Black : iChanged = iChanged And &H7
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' The globals are updated even when no bit is set.
        GlobalAF = lclAF : GlobalAC = lclAC : GlobalAD = lclAD : GlobalAA = lclAA
        ' With the box unchecked, all four commands are sent whatever was edited.
        If ckbSetChangesOnly.Checked = False Then iChanged = &HF
        If (iChanged And &H1) > 0 Then MakeLoad_Cmd("Af = " & lclAF.ToString, "", True, False)
        If (iChanged And &H2) > 0 Then MakeLoad_Cmd("Ac = " & lclAC.ToString, "", True, False)
        If (iChanged And &H4) > 0 Then MakeLoad_Cmd("Ad = " & lclAD.ToString, "", True, False)
        If (iChanged And &H8) > 0 Then MakeLoad_Cmd("Aa = " & lclAA.ToString, "", True, False)
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
