' Handlers on the main form rebuild the list of IPv4 network interfaces, enable output choices to
' match the selected driver, send fixed command byte buffers through send_socket, and fill the
' mnemonic picker from type tags in register label text. The interface refresh fills the combo
' cboNICs and the arrays addys, strSubnets, strNICnam, strNICdesc and ucNicMask in step, so one
' combo index selects the matching entry in each array. A refresh is refused while the connect
' button reads "Disconnect". Choosing an output register calls BuildPNIOmnemLst with each label
' that names that register; it adds items to cboPNmnem, which the caller has just cleared.
Option Explicit On

Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only interfaces with at least one IPv4 unicast address appear, one combo entry per address,
    ''' so an adapter with two IPv4 addresses yields two entries that share its name and
    ''' description.
    ''' </summary>
    Private Sub cmdRefNICs_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefNICs.Click
        '--------------------------------------------------------------------------------
        '   Refresh the ethernet (network interface device) list.
        '      
        '   CAUTION - Disconnect the TCP/IP socket connection before refreshing
        '             the network interface device list or an RPC will occur!!
        '
        '--------------------------------------------------------------------------------
        Dim iOldIdx As Int16
        Dim oneAdapter As System.Net.NetworkInformation.NetworkInterface
        Dim networkAdapters() As System.Net.NetworkInformation.NetworkInterface
        Dim unicastIPInfoCollection As System.Net.NetworkInformation.UnicastIPAddressInformation
        Dim i As Int16
        Dim j As Integer
        Dim ipProps As System.Net.NetworkInformation.IPInterfaceProperties

        Dim subnet As Byte() = New Byte(4) {}

        networkAdapters = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        ' j counts IPv4 addresses across all adapters; it is both the next free slot in every
        ' parallel array and the combo index of the entry being added.
        j = 0

        Try
            ' The caption is the only connection state read here: "Disconnect" means a socket is
            ' open, and the list and arrays are then left exactly as they were.
            If cmdConnect.Text = "Disconnect" Then
                MsgBox("Please disconnect TCP socket connection before refreshing network interface device list.", MsgBoxStyle.Critical, "Caution")
                Exit Sub
            End If
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            iOldIdx = cboNICs.SelectedIndex
            ' No selection (-1) becomes 0, so the restore below aims at the first entry.
            If iOldIdx < 0 Then iOldIdx = 0

            ' Each ReDim below sets the arrays' upper bound to the current j, so once any IPv4
            ' address is found they end up sized to the new count rather than the old one.
            cboNICs.Items.Clear()
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            For Each oneAdapter In networkAdapters
                ipProps = oneAdapter.GetIPProperties
                ' The inner loop walks every unicast address of the adapter; non-IPv4 ones are
                ' skipped and do not advance j.
                For Each unicastIPInfoCollection In ipProps.UnicastAddresses

                    '----------------------------------------------------------------------
                    '   Filter for IPv4 address
                    '----------------------------------------------------------------------
                    If (unicastIPInfoCollection.Address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork) Then
                        '----------------------------------------------------------
                        '   Dimension for each added ethernet interface adapter. 
                        '----------------------------------------------------------
                        ReDim Preserve addys(j)
                        ReDim Preserve strSubnets(j)
                        ReDim Preserve strNICdesc(j)
                        ReDim Preserve strNICnam(j)
                        ' ReDim Preserve can only resize the last dimension of a two-dimensional
                        ' array, so the mask table is reallocated with j+1 rows and the old rows
                        ' are copied back by hand.
                        Dim ucNicMaskOld(,) As Byte = ucNicMask
                        ReDim ucNicMask(j, 3)
                        ' Array.Copy treats both arrays as flat row-major buffers, so j*4 elements
                        ' are exactly the first j rows; with j = 2 it copies 8 bytes (rows 0 and
                        ' 1) and row 2 starts as zeros. At j = 0 masks left from an earlier
                        ' refresh are dropped.
                        If j > 0 Then Array.Copy(ucNicMaskOld, ucNicMask, j * 4)

                        '----------------------------------------------------------
                        '   Populate device list components.
                        '----------------------------------------------------------
                        addys(j) = unicastIPInfoCollection.Address
                        ' Adding here keeps the combo index equal to j, which is how the selected
                        ' index finds the address, mask, name and description.
                        cboNICs.Items.Add(addys(j))
                        strSubnets(j) = unicastIPInfoCollection.IPv4Mask.ToString()
                        ' An IPv4 mask yields four bytes, stored one per column of row j.
                        subnet = unicastIPInfoCollection.IPv4Mask.GetAddressBytes
                        ucNicMask(j, 0) = subnet(0)
                        ucNicMask(j, 1) = subnet(1)
                        ucNicMask(j, 2) = subnet(2)
                        ucNicMask(j, 3) = subnet(3)
                        strNICnam(j) = oneAdapter.Name.ToString
                        strNICdesc(j) = oneAdapter.Description.ToString
                        j = j + 1
                    End If
                Next
            Next

            ' Clamps a selection past the end of a shorter list; an old index of 5 with 3 entries
            ' becomes 2. With no entries it becomes -1, which leaves the combo without a
            ' selection.
            If iOldIdx >= cboNICs.Items.Count Then iOldIdx = cboNICs.Items.Count - 1
            cboNICs.SelectedIndex = iOldIdx

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' After an error the old selection is restored only if it still fits within the
            ' entries added before the failure.
            If iOldIdx < cboNICs.Items.Count Then cboNICs.SelectedIndex = iOldIdx
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves three radio buttons. It first unchecks all four outputs so that none
    ''' stays selected while being disabled. Select Case True takes the first checked button in the
    ''' order listed; if none is checked, the enabled states stay as they were.
    ''' </summary>
    Private Sub radLEX23_CheckedChanged(sender As Object, e As System.EventArgs) Handles radMDrvAll.CheckedChanged, radLEX17.CheckedChanged, radLEX23.CheckedChanged
        '========================================================================================================
        '        Controls output availability for hidden drivers.
        '========================================================================================================
    
        radOut1.Checked = False
        radOut2.Checked = False
        radOut3.Checked = False
        radOut4.Checked = False
        Select Case True
            Case radLEX23.Checked
                radOut1.Enabled = True
                radOut2.Enabled = True
                radOut3.Enabled = True
                radOut4.Enabled = False
            Case radLEX17.Checked
                radOut1.Enabled = False
                radOut2.Enabled = False
                radOut3.Enabled = True
                radOut4.Enabled = False

            Case radMDrvAll.Checked
                radOut1.Enabled = True
                radOut2.Enabled = True
                radOut3.Enabled = True
                radOut4.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Repeats a ramp of SL commands rising from 0 to 200000 and falling back to 0, first four
    ''' commands per send and then one per send, until chkTestC2 is cleared.
    ''' </summary>
    Private Sub zzzzBtnC2_Click(sender As System.Object, e As System.EventArgs) Handles zzzzBtnC2.Click
        '===================================================================================================
        '   Force soft limits for testing LEX at various speeds.
        '===================================================================================================
        Dim SpeedSetHz As Integer = 0
        Dim b() As Byte
        Dim j As Integer = 0

        Try
            ' chkDontProc stays checked for the whole run and is cleared only after the delay at
            ' the end, even when an exception ends the loop.
            chkDontProc.Checked = True

            Dim osSpd() As Object = {"SL 0" & vbCr, "SL 1000" & vbCr, _
                            "SL 2500" & vbCr, "SL 5000" & vbCr, _
                            "SL 10000" & vbCr, "SL 20000" & vbCr, _
                            "SL 50000" & vbCr, "SL 100000" & vbCr, _
                            "SL 200000" & vbCr, "SL 100000" & vbCr, _
                            "SL 50000" & vbCr, "SL 20000" & vbCr, _
                              "SL 10000" & vbCr, "SL 5000" & vbCr, _
                              "SL 2500" & vbCr, "SL 1000" & vbCr, _
                              "SL 0" & vbCr}

            b = Encoding.ASCII.GetBytes("SL 200000")
            Do
                ' Steps of 4 give j = 0, 4, 8 and 12, so the four sends cover entries 0 to 15 of
                ' the 17; each buffer joins four carriage-return-terminated commands.
                For j = 0 To 15 Step 4
                    b = Encoding.ASCII.GetBytes(osSpd(j) & osSpd(j + 1) & osSpd(j + 2) & osSpd(j + 3))
                    SpeedSetHz = send_socket(b, 1, False)
                Next
                ' The same sixteen commands are sent again one at a time with a short msDelay
                ' between them.
                For j = 0 To 15
                    b = Encoding.ASCII.GetBytes(osSpd(j))
                    SpeedSetHz = send_socket(b, 1, False)
                    msDelay(2)
                Next
                ' Entry 16 ("SL 0") closes every pass, so each pass ends on the same command it
                ' began with.
                b = Encoding.ASCII.GetBytes(osSpd(16))
                SpeedSetHz = send_socket(b, 1, False)
                ' DoEvents lets the form process input, so the user can clear chkTestC2 and end
                ' the loop at the next check.
                Application.DoEvents()
            Loop While chkTestC2.Checked
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        zzzzBtnC2.Tag = 0
        msDelay(2000)
        chkDontProc.Checked = False
    End Sub

    ''' <summary>
    ''' Each lowercase "m" typed while radLEX17 has focus flips the visibility of radMDrvAll, so a
    ''' second press hides it again.
    ''' </summary>
    Private Sub radLEX17_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles radLEX17.KeyPress
        '====================================================================================================
        '   Hidden feature to enable LEX1.7 (m8 or m18) or m23 output drivers.
        '   
        '   NOTE:    The firmware CANNOT use more than one driver; therefore,
        '            the hidden drivers are mutually exclusive.
        '
        '            This control is not available on the production board 
        '            when it is populated with U34. i.e., m8 or m18.
        '
        '====================================================================================================
        If e.KeyChar = "m" Then radMDrvAll.Visible = Not radMDrvAll.Visible
    End Sub

    ''' <summary>
    ''' Builds a 40-byte buffer (indices 0 to 39): two header bytes, the four ASCII codes of s, a
    ''' separator equal to b(1), then the characters of txtPNIOdn from index 7. Bytes not written
    ''' stay zero and all 40 are sent. Text longer than 33 characters runs past index 39; that
    ''' exception, like a character code above 255 that CByte rejects, turns the frame caption red
    ''' and nothing is sent.
    ''' </summary>
    Private Sub cmdProfiDn_Click(sender As System.Object, e As System.EventArgs) Handles cmdProfiDn.Click
        '---------------------------------------------------------------------------------------
        '   Download the FTDI-232R Profibus module settings.
        '---------------------------------------------------------------------------------------
        Dim b() As Byte = New Byte(39) {}
        Dim s As String = "6102"
        Dim j As Integer = 0
        Try
            fraIPaddy.ForeColor = Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.VELLENO Port"
            b(0) = CByte(135)
            b(1) = CByte(58)
            b(2) = CByte(Asc(Mid(s, 1, 1)))
            b(3) = CByte(Asc(Mid(s, 2, 1)))
            b(4) = CByte(Asc(Mid(s, 3, 1)))
            b(5) = CByte(Asc(Mid(s, 4, 1)))
            b(6) = CByte(58)
            For j = 0 To txtPNIOdn.Text.Length - 1
                b(7 + j) = CByte(Asc(Mid(txtPNIOdn.Text, j + 1, 1)))
            Next
            send_socket(b, 1, False)
        Catch ex As Exception
            fraIPaddy.ForeColor = Color.Red
        End Try

    End Sub

    Private Sub cmdBaud512_Click(sender As System.Object, e As System.EventArgs) Handles cmdBaud512.Click
        ' Seven bytes are allocated but only b(0) to b(5) are set, so b(6) is sent as zero.
        Dim b() As Byte = New Byte(6) {}
        b(0) = CByte(125)
        b(1) = CByte(48)
        b(2) = CByte(50)
        b(3) = CByte(58)
        b(4) = CByte(53)
        b(5) = CByte(49)
        send_socket(b, 1, False)
    End Sub

    ''' <summary>
    ''' Does nothing unless the PNIO tab is showing. Otherwise it clears the mnemonic list, disables
    ''' the add button and passes every label on tabIOouts whose text names the chosen register to
    ''' BuildPNIOmnemLst, which alone enables the button again.
    ''' </summary>
    Private Sub cboPNoutReg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPNoutReg.SelectedIndexChanged
        '===============================================================================================
        '   Add register of interest to output targets register list.
        '===============================================================================================
        Dim cTbl As Control

        Try
            '--- If tab not selected, then just do exit this sub.
            If tabMain.SelectedIndex <> TABPNIO_IDX Then Exit Sub

            '--- Clear the selection box and open field for editing.
            cboPNmnem.Items.Clear()
            cmdAddMnem.Enabled = False

            For Each cTbl In tabIOouts.Controls
                If TypeOf cTbl Is Label Then
                    ' The trailing space in the search text keeps "Register 1 " from matching a
                    ' label for "Register 12"; the combo index is used as the register number
                    ' without offset.
                    If InStr(cTbl.Text, "Register " & (cboPNoutReg.SelectedIndex + 0).ToString & " ") > 0 Then
                        BuildPNIOmnemLst(cTbl)
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Each type tag is tested on its own, so a label carrying several tags gathers items from each
    ''' test. Wider unsigned and signed types also offer the narrower mnemonic lists; (U32), for
    ''' example, adds the U8, U16 and U32 lists. With Sorted on, index 0 is the alphabetically first
    ''' item rather than the first one added. (Tggl), [U8] and [I32] add only "Fixed" and leave
    ''' cmdAddMnem as it was. An empty combo at any SelectedIndex = 0 raises an exception that is
    ''' caught and shown.
    ''' </summary>
    Private Sub BuildPNIOmnemLst(ByRef cControl As Control)
        '===============================================================================================
        '   Build the register data types, their respective names and add to output targets 
        '   register list.
        '===============================================================================================
        Dim i As UShort
        Dim tblName As String

        Try
            '-------------------------------------------------------------------------
            '   (U32), (I32), (U16), (U8), (bit), (Tggl), or (Str)
            '        A register type must be  
            '        specified for converting
            '        the current value into 
            '        human readable format.
            If InStr(cControl.Text, "(U32)") > 0 Then
                For i = 0 To strU8olst.Length - 1
                    cboPNmnem.Items.Add(strU8olst(i))
                Next
                For i = 0 To strU16olst.Length - 1
                    cboPNmnem.Items.Add(strU16olst(i))
                Next
                For i = 0 To strU32olst.Length - 1
                    cboPNmnem.Items.Add(strU32olst(i))
                Next
                ' Sorted stays on for later fills of this combo, including the (Tggl) entries;
                ' the (Str) fill turns it off.
                cboPNmnem.Sorted = True
                cboPNmnem.SelectedIndex = 0

                cmdAddMnem.Enabled = True
            End If

            If InStr(cControl.Text, "(U16)") > 0 Then
                For i = 0 To strU16olst.Length - 1
                    cboPNmnem.Items.Add(strU16olst(i))
                Next
                For i = 0 To strU8olst.Length - 1
                    cboPNmnem.Items.Add(strU8olst(i))
                Next
                cboPNmnem.Sorted = True
                cboPNmnem.SelectedIndex = 0

                cmdAddMnem.Enabled = True
            End If

            If InStr(cControl.Text, "(U8)") > 0 Then
                For i = 0 To strU8olst.Length - 1
                    cboPNmnem.Items.Add(strU8olst(i))
                Next
                cboPNmnem.Sorted = True
                cboPNmnem.SelectedIndex = 0

                cmdAddMnem.Enabled = True
            End If

            If InStr(cControl.Text, "(I32)") > 0 Then
                For i = 0 To strI32olst.Length - 1
                    cboPNmnem.Items.Add(strI32olst(i))
                Next
                For i = 0 To strU16olst.Length - 1
                    cboPNmnem.Items.Add(strU16olst(i))
                Next
                For i = 0 To strU8olst.Length - 1
                    cboPNmnem.Items.Add(strU8olst(i))
                Next
                cboPNmnem.Sorted = True
                cboPNmnem.SelectedIndex = 0

                cmdAddMnem.Enabled = True
            End If

            If InStr(cControl.Text, "(bit)") > 0 Then
                For i = 0 To strBitolst.Length - 1
                    cboPNmnem.Items.Add(strBitolst(i))
                Next
                cboPNmnem.Sorted = True
                cboPNmnem.SelectedIndex = 0
                cmdAddMnem.Enabled = True
            End If
            If InStr(cControl.Text, "(Tggl)") > 0 Then
                cboPNmnem.Items.Add("Fixed")
                cboPNmnem.SelectedIndex = 0
            End If
            ' Sorted is turned off first, so "null" stays at index 0.
            If InStr(cControl.Text, "(Str)") > 0 Then
                cboPNmnem.Sorted = False
                cboPNmnem.Items.Add("null")
                tblName = cControl.Name
                ' String registers are chosen by control Name rather than label text; a name
                ' missing from these cases gets only the generic "String" after "null".
                Select Case tblName
                    Case "Reg38"
                        cboPNmnem.Items.Add("IS")
                        cboPNmnem.Items.Add("LS")
                    Case "Reg33"
                        cboPNmnem.Items.Add("MU")
                    Case "Reg32"
                        cboPNmnem.Items.Add("OS")
                    Case "Reg72"
                        cboPNmnem.Items.Add("SN")
                    Case "Reg71"
                        cboPNmnem.Items.Add("MU")
                    Case "Reg70"
                        cboPNmnem.Items.Add("IT")
                        cboPNmnem.Items.Add("VB")
                        cboPNmnem.Items.Add("VT")
                    Case Else
                        cboPNmnem.Items.Add("String")
                End Select
                cboPNmnem.SelectedIndex = 0
                cmdAddMnem.Enabled = True
            End If
            '--- mnemonic element is a U8 register.
            If InStr(cControl.Text, "[U8]") > 0 Then
                cboPNmnem.Items.Add("Fixed")
                cboPNmnem.SelectedIndex = 0
            End If
            '--- mnemonic element is a I32 register.
            If InStr(cControl.Text, "[I32]") > 0 Then
                cboPNmnem.Items.Add("Fixed")
                cboPNmnem.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


End Class
