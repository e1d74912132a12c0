' Edits a set of global settings in a dialog. On load, each Global value is copied into a local
' field and into its control. Each control handler updates that local copy and one bit in a change
' mask. Set writes every local back to its Global and sends one "name = value" command per changed
' setting through MakeLoad_Cmd. The mask decides both whether Set is enabled and which commands go
' out, unless the changes-only box is cleared, in which case every command is sent.
Option Explicit On  'Force explicit variable declaration

Public Class frmGlobalMAMIOSettings

    ''' <summary>
    ''' Local working copies of the Global settings; they are edited freely and copied back to the
    ''' Globals only in btnSet_Click, so Cancel leaves the Globals untouched.
    ''' </summary>
    Dim LclEA As Boolean
    Dim lclFE As Integer
    Dim lclIA As Boolean
    Dim lclID As Boolean
    Dim lclSD As Integer
    Dim lclSP As Boolean
    Dim lclCI As Integer
    Dim lclCM As Integer
    ''' <summary>
    ''' Change mask with one bit per setting: &amp;H1 EA, &amp;H2 FE, &amp;H4 ID, &amp;H8 SP,
    ''' &amp;H10 SD, &amp;H20 IA, &amp;H40 and &amp;H80 the two CI flags, &amp;H100 CM; zero means
    ''' nothing differs from the Globals.
    ''' </summary>
    Dim iChanged As Integer = 0
    ''' <summary>
    ''' Stays False while Load fills the controls, so the change events raised by those assignments
    ''' do not record edits in the mask.
    ''' </summary>
    Dim bLoaded As Boolean = False

    Private Sub frmGlobalMAMIOSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim laMainForm As frmVELLENOTerminal = frmVELLENOTerminal

        ' Centers the dialog over the main form, e.g. main Left 100 and Width 800 with a 400-wide
        ' dialog gives Left 100 + 200 = 300.
        Me.Left = laMainForm.Left + (laMainForm.Width - Me.Width) / 2
        Me.Top = laMainForm.Top + (laMainForm.Height - Me.Height) / 2

        laMainForm = Nothing

        LclEA = GlobalEA    'Load the last saved value 
        lclFE = GlobalFE    'Load the last saved value 

        lclIA = GlobalIA    'Load the last saved value 
        lclID = GlobalID    'Load the last saved value 

        lclSD = GlobalSD    'Load the last saved value 
        lclSP = GlobalSP    'Load the last saved value 

        lclCI = GlobalCI    'Load the last saved value 

        lclCM = GlobalCM    'Load the last saved value 

        rbtnEAh.Checked = LclEA
        ' The stored value must lie within the spinner's Minimum and Maximum, or NumericUpDown
        ' raises an exception when Value is set.
        nudFE.Value = CDec(lclFE)

        rbtnIDh.Checked = lclID    'Load the last saved value 
        rbtnSPh.Checked = lclSP    'Load the last saved value 

        nudSD.Value = CDec(lclSD)
        rbtnIAc.Checked = lclIA    'Load the last saved value 

        ' CI packs two flags: bit &H1 drives ckbCID and bit &H2 drives ckbCIS, so a stored 3
        ' checks both boxes and a stored 2 checks only ckbCIS.
        If ((lclCI And &H1) = &H1) Then
            ckbCID.Checked = True
        Else
            ckbCID.Checked = False
        End If
        If ((lclCI And &H2) = &H2) Then
            ckbCIS.Checked = True
        Else
            ckbCIS.Checked = False
        End If

        ' The stored value is used directly as the list index, so it must be within the combo's
        ' item range.
        cboCM.SelectedIndex = lclCM

        bLoaded = True

    End Sub

    ''' <summary>
    ''' Every handler follows the same pattern: copy the control into its local field, then compare
    ''' with the Global value. If they differ it sets the mask bit and colors the control blue; if
    ''' not it clears the bit and restores black. Set is then enabled only while some bit remains.
    ''' </summary>
    Private Sub rbtnEAh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnEAh.CheckedChanged
        If bLoaded Then
            With rbtnEAh
                LclEA = .Checked
                If LclEA <> GlobalEA Then
                    iChanged = iChanged Or &H1
                    .ForeColor = Color.Blue
                Else
                    ' &H3FE is the ten-bit mask with only bit &H1 cleared; each handler's And
                    ' constant clears just its own bit in the same way.
                    iChanged = iChanged And &H3FE
                    .ForeColor = Color.Black
                End If
            End With
            If iChanged = 0 Then
                btnSet.Enabled = False
            Else
                btnSet.Enabled = True
            End If
        End If
    End Sub

    Private Sub nudFE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFE.ValueChanged
        If bLoaded Then
            With nudFE
                lclFE = System.Convert.ToInt32(.Value)
                If lclFE <> GlobalFE Then
                    iChanged = iChanged Or &H2
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3FD
                    .ForeColor = Color.Black
                End If
            End With
            If iChanged = 0 Then
                btnSet.Enabled = False
            Else
                btnSet.Enabled = True
            End If
        End If
    End Sub

    Private Sub rbtnIDh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnIDh.CheckedChanged
        If bLoaded Then
            With rbtnIDh
                lclID = .Checked
                If lclID <> GlobalID Then
                    iChanged = iChanged Or &H4
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3FB
                    .ForeColor = Color.Black
                End If
            End With
        End If
        ' This enable update sits outside the bLoaded test, so it also runs if Load's assignment
        ' raises this event; iChanged is still 0 then, so Set is disabled.
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub rbtnSPh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnSPh.CheckedChanged
        If bLoaded Then
            With rbtnSPh
                lclSP = .Checked
                If lclSP <> GlobalSP Then
                    iChanged = iChanged Or &H8
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3F7
                    .ForeColor = Color.Black
                End If
            End With
        End If
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub nudSD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSD.ValueChanged
        If bLoaded Then
            With nudSD
                lclSD = System.Convert.ToInt32(.Value)
                If lclSD <> GlobalSD Then
                    iChanged = iChanged Or &H10
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3EF
                    .ForeColor = Color.Black
                End If
            End With
            If iChanged = 0 Then
                btnSet.Enabled = False
            Else
                btnSet.Enabled = True
            End If
        End If
    End Sub

    Private Sub rbtnIAc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnIAc.CheckedChanged
        If bLoaded Then
            With rbtnIAc
                lclIA = .Checked
                If lclIA <> GlobalIA Then
                    iChanged = iChanged Or &H20
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3DF
                    .ForeColor = Color.Black
                End If
            End With
        End If
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub ckbCID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbCID.CheckedChanged
        If bLoaded Then
            With ckbCID
                If .Checked = True Then
                    lclCI = lclCI Or &H1
                Else
                    ' Unchecking keeps only the &H2 bit, e.g. lclCI 3 becomes 2. The comparison
                    ' below looks only at bit &H1, so the CIS flag's change state is unaffected.
                    lclCI = lclCI And &H2
                End If
                If (lclCI And &H1) <> (GlobalCI And &H1) Then
                    iChanged = iChanged Or &H40
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H3BF
                    .ForeColor = Color.Black
                End If
            End With
        End If
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub ckbCIS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbCIS.CheckedChanged
        If bLoaded Then
            With ckbCIS
                If .Checked = True Then
                    lclCI = lclCI Or &H2
                Else
                    ' Mirror of the CID case: keeps only bit &H1, so 3 becomes 1 and the CID flag
                    ' is preserved.
                    lclCI = lclCI And &H1
                End If
                If (lclCI And &H2) <> (GlobalCI And &H2) Then
                    iChanged = iChanged Or &H80
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H37F
                    .ForeColor = Color.Black
                End If
            End With
        End If
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub cboCM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCM.SelectedIndexChanged
        If bLoaded Then
            With cboCM
                lclCM = cboCM.SelectedIndex
                If lclCM <> GlobalCM Then
                    iChanged = iChanged Or &H100
                    .ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &H2FF
                    .ForeColor = Color.Black
                End If
            End With
        End If
        If iChanged = 0 Then
            btnSet.Enabled = False
        Else
            btnSet.Enabled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the dialog without copying the locals back, so the Globals keep their previous
        ' values and no command is sent.
        Me.Dispose()
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        ' All Globals are overwritten before any command is sent, whichever settings actually
        ' changed.
        GlobalEA = LclEA
        GlobalFE = lclFE

        GlobalIA = lclIA
        GlobalID = lclID

        GlobalSD = lclSD
        GlobalSP = lclSP

        GlobalCI = lclCI

        GlobalCM = lclCM


        ' With changes-only cleared, the mask is forced to &H3FF, which every test below accepts
        ' as "send everything". Edited bits can only reach &H1FF, so this value marks the send-all
        ' case alone.
        If ckbSetChangesOnly.Checked = False Then iChanged = &H3FF

        If ((iChanged And &H1) > 0) Or (iChanged = &H3FF) Then
            ' CInt(True) is -1 in Visual Basic, so multiplying by -1 sends 1 for True and 0 for
            ' False, e.g. "Ea = 1".
            MakeLoad_Cmd("Ea = " & (CInt(LclEA) * -1).ToString, "", True, True)
        End If

        If ((iChanged And &H2) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Fe = " & lclFE.ToString, "", True, True)
        End If

        If ((iChanged And &H4) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Id = " & (CInt(lclID) * -1).ToString, "", True, True)
        End If

        If ((iChanged And &H8) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Sp = " & (CInt(lclSP) * -1).ToString, "", True, True)
        End If

        If ((iChanged And &H10) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Sd = " & lclSD.ToString, "", True, True)
        End If

        If ((iChanged And &H20) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Ia = " & (CInt(lclIA) * -1).ToString, "", True, True)
        End If

        ' Both CI checkboxes share one command carrying the combined value, so a change to either
        ' sends it, e.g. both checked sends "Ci = 3".
        If ((iChanged And &H40) > 0) Or ((iChanged And &H80) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Ci = " & lclCI.ToString, "", True, True)
        End If

        If ((iChanged And &H100) > 0) Or (iChanged = &H3FF) Then
            MakeLoad_Cmd("Cm = " & lclCM.ToString, "", True, True)
        End If

        ' The form is disposed only after every selected command has been passed to MakeLoad_Cmd.
        Me.Dispose()

    End Sub

    Private Sub ckbSetChangesOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbSetChangesOnly.CheckedChanged
        If bLoaded Then
            ' With changes-only cleared every setting will be sent, so Set is enabled even with an
            ' empty mask; once the box is checked again, Set follows the mask.
            If ckbSetChangesOnly.Checked = False Then
                btnSet.Enabled = True
            Else
                If ckbSetChangesOnly.Checked And iChanged <> 0 Then
                    btnSet.Enabled = True
                Else
                    btnSet.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
