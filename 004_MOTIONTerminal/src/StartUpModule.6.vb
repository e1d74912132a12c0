' Holds shared start-up helpers for the terminal's active editor document, the entry of CTLe
' selected by iActiveDoc. Text loaders read error-code and I/O-type files into arrays and return
' their counts. Fill routines copy device variable tables through FillVFs and load filtered names
' into combo boxes. MDMsgBox hands its arguments to a custom dialog through module-level fields.
' Fill_SCurve_AD_Table writes a 256-step acceleration or deceleration table and its scaling factor
' into shared state, and returns a label for the profile.
Option Strict Off
Option Explicit On

Partial Module StartUpModule


    ''' <summary>
    ''' Reads a comma-separated file, one error code per line, into ECs from index 1; index 0 is
    ''' never written. Each line must hold at least three fields, or indexing strElement throws.
    ''' Returns the number of codes read, 0 when the file is missing, and then ECs is left as passed
    ''' in.
    ''' </summary>
    Friend Function iLoad_ECs(ByVal strFileName As String, _
                              ByRef ECs() As ErrCode) As Integer
        Const Com As String = ","
        Dim iECt As Integer = 0
        Dim strElement() As String

        If My.Computer.FileSystem.FileExists(strFileName) Then
            Using sReader As New FileIO.TextFieldParser((strFileName))
                With sReader
                    .TextFieldType = FileIO.FieldType.Delimited
                    .Delimiters = New String() {Com}
                    .HasFieldsEnclosedInQuotes = False
                End With

                While Not sReader.EndOfData
                    iECt += 1
                    ' Grows the array by one for each line, keeping earlier entries.
                    ReDim Preserve ECs(iECt)
                    ECs(iECt) = New ErrCode
                    strElement = sReader.ReadFields
                    ECs(iECt).Name = strElement(0)
                    ECs(iECt).Code = strElement(1)
                    ECs(iECt).Description = strElement(2)
                End While
            End Using
        End If
        Return iECt
    End Function

    ''' <summary>
    ''' Returns the count of lines read; on return TYPs has upper bound count minus one, and is left
    ''' as passed in when the file does not exist.
    ''' </summary>
    Friend Function iLoad_TYPs(ByVal strFileName As String, _
                              ByRef TYPs() As String) As Integer
        Dim nFile As Integer, iC As Integer = 0

        If My.Computer.FileSystem.FileExists(strFileName) Then
            nFile = FreeFile()
            FileOpen(nFile, strFileName, OpenMode.Input)

            Do While Not EOF(nFile)
                ' Unlike iLoad_ECs, lines start at index 0.
                ReDim Preserve TYPs(iC)
                TYPs(iC) = LineInput(nFile)
                iC += 1
            Loop
            FileClose(nFile)
        End If

        Return iC
    End Function

    ''' <summary>
    ''' Maps a discrete setting value to a position or named constant; 1, 2, 4, 5, 8, 10, 16,
    ''' MUACTV, TA_EN, 50 and 64 give positions 0 to 10 in order. Both 0 and 256 give XOFF.
    ''' </summary>
    Friend Function iGetMselIndex(ByVal iMselVal As Integer) As Integer
        Select Case iMselVal
            Case 0 : Return XOFF
            Case 1 : Return 0
            Case 2 : Return 1
            Case 4 : Return 2
            Case 5 : Return 3
            Case 8 : Return 4
            Case 10 : Return 5
            Case 16 : Return 6
            Case MUACTV : Return 7
            Case TA_EN : Return 8
            Case 50 : Return 9
            Case 64 : Return 10
            Case 100 : Return RESET
            Case 108 : Return CAPTURE
            Case 125 : Return CR
            Case 127 : Return &HE
            Case 128 : Return STAGE_MASK
            Case 180 : Return &H10
            Case vbLBlue : Return &H11
            Case 250 : Return FAULT
            Case 256 : Return XOFF
        End Select
    End Function

    ''' <summary>
    ''' Appends a program label to the active document's ProgUV list at index iProgUV_Ct, so ProgUV
    ''' stays 1-based and the counter must stay equal to its upper bound. CLng throws if strAddr is
    ''' not numeric, after the counter and array have already grown.
    ''' </summary>
    Friend Sub AddPgmLbl(ByVal strLbl As String, ByVal strAddr As String, ByVal strComment As String)
        With CTLe(iActiveDoc)
            .iProgUV_Ct += 1
            ReDim Preserve .ProgUV(.iProgUV_Ct)
            .ProgUV(.iProgUV_Ct) = New USER_VAR
            .ProgUV(.iProgUV_Ct).UV_Name = strLbl
            .ProgUV(.iProgUV_Ct).UV_Value = CLng(strAddr)
            .ProgUV(.iProgUV_Ct).UV_Comment = strComment
        End With
    End Sub

    ''' <summary>
    ''' Lists program label names from ProgUV index 1 upward. When ProgUV is Nothing the combo box
    ''' is left with whatever it held before, not cleared.
    ''' </summary>
    Friend Sub FillLabel(ByRef cboUV As ComboBox)
        Dim i As Integer
        If Not IsNothing(CTLe(iActiveDoc).ProgUV) Then ' doesn't cover global variables and stuff
            With cboUV.Items
                .Clear()
                For i = 1 To UBound(CTLe(iActiveDoc).ProgUV)
                    .Add(CTLe(iActiveDoc).ProgUV(i).UV_Name)
                Next
            End With
            If cboUV.Items.Count > 0 Then cboUV.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Converts numeric text to a Long as CLng does, giving 0 when it is beyond the Long range.
    ''' </summary>
    Friend Function lTextToLong(ByVal strText As String) As Long
        ' Only OverflowException is caught; text CLng cannot parse still throws.
        Try
            Return CLng(strText)
        Catch ex As OverflowException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Lists the names of writable variables for a device: entries whose IVF is neither "i" nor
    ''' "m", whose RDWR is not "r" and whose PI is not "i". For devices 3, 7 or any other unlisted
    ''' value DWVars stays a one-element array, so the loop runs zero times and the box ends up
    ''' empty with nothing selected.
    ''' </summary>
    Friend Sub FillWVars(ByRef cboVar As ComboBox, ByVal iDevice As Integer)
        Dim DWVars(0) As MCode_VAR
        Select Case iDevice
            Case 1 : FillVFs(DWVars, IRWVars)
            Case 2 : FillVFs(DWVars, LARWVars)
            Case 4 : FillVFs(DWVars, LMRWVars)
            Case 5 : FillVFs(DWVars, ARWVars)
            Case 6 : FillVFs(DWVars, MRWVars)
        End Select
        Dim i As Integer
        If Not IsNothing(DWVars) Then
            With cboVar.Items
                .Clear()
                For i = 1 To UBound(DWVars) - 1
                    If DWVars(i).IVF <> "i" And DWVars(i).IVF <> "m" _
                        And DWVars(i).RDWR <> "r" And DWVars(i).PI <> "i" Then .Add(DWVars(i).CODE)
                Next
            End With
            If cboVar.Items.Count > 0 Then cboVar.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Lists readable variables, excluding RDWR "w". Because And binds tighter than Or, the PI test
    ''' reads as "pi", or "p", or ("i" only when bPar); bPar is set only for devices 3 and 7, so PI
    ''' "i" entries appear just for them.
    ''' </summary>
    Friend Sub FillVars(ByRef cboVar As ComboBox, ByVal iDevice As Integer)
        Dim bPar As Boolean = False, DWVars(0) As MCode_VAR

        Select Case iDevice
            Case 1 : FillVFs(DWVars, IRWVars)
            Case 2 : FillVFs(DWVars, LARWVars)
            Case 4 : FillVFs(DWVars, LMRWVars)
            Case 5 : FillVFs(DWVars, ARWVars)
            Case 3 : FillVFs(DWVars, PRWVars) : bPar = True
            Case 7 : FillVFs(DWVars, MMRWVars) : bPar = True
            Case 6 : FillVFs(DWVars, MRWVars)
        End Select

        Dim i As Integer
        If Not IsNothing(DWVars) Then
            With cboVar.Items
                .Clear()
                For i = 1 To UBound(DWVars) - 1
                    If DWVars(i).IVF <> "i" And DWVars(i).IVF <> "m" _
                        And DWVars(i).RDWR <> "w" _
                        And (DWVars(i).PI = "pi" Or DWVars(i).PI = "p" Or DWVars(i).PI = "i" And bPar) Then _
                        .Add(DWVars(i).CODE)
                Next
            End With
            If cboVar.Items.Count > 0 Then cboVar.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same filter as FillVars for a ToolStripComboBox, except that IVF "m" entries are not
    ''' excluded here.
    ''' </summary>
    Friend Sub FillVarsT(ByRef tscboVar As ToolStripComboBox, ByVal iDevice As Integer)
        Dim bPar As Boolean = False, DWVars(0) As MCode_VAR

        Select Case iDevice
            Case 1 : FillVFs(DWVars, IRWVars)
            Case 2 : FillVFs(DWVars, LARWVars)
            Case 4 : FillVFs(DWVars, LMRWVars)
            Case 5 : FillVFs(DWVars, ARWVars)
            Case 3 : FillVFs(DWVars, PRWVars) : bPar = True
            Case 7 : FillVFs(DWVars, MMRWVars) : bPar = True
            Case 6 : FillVFs(DWVars, MRWVars)
        End Select

        Dim i As Integer
        If Not IsNothing(DWVars) Then
            With tscboVar.Items
                .Clear()
                For i = 1 To UBound(DWVars) - 1
                    If DWVars(i).IVF <> "i" _
                        And DWVars(i).RDWR <> "w" _
                        And (DWVars(i).PI = "pi" Or DWVars(i).PI = "p" Or DWVars(i).PI = "i" And bPar) Then _
                        .Add(DWVars(i).CODE)
                Next
            End With
            If tscboVar.Items.Count > 0 Then tscboVar.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Lists global user variables first, then local ones, each from index 1, so the combined order
    ''' is globals then locals. The box is always cleared, even when both lists are Nothing.
    ''' </summary>
    Friend Sub FillUserVars(ByRef cboUV As ComboBox)
        Dim i As Integer, k As Integer

        With cboUV.Items
            .Clear()
            If Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
                For i = 1 To UBound(CTLe(iActiveDoc).GlobalUV)
                    .Add(CTLe(iActiveDoc).GlobalUV(i).UV_Name)
                Next
            End If
            If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then

                    For k = 1 To UBound(CTLe(iActiveDoc).LocalUV)
                        .Add(CTLe(iActiveDoc).LocalUV(k).UV_Name)
                    Next
                End If
            End If
        End With

        If cboUV.Items.Count > 0 Then cboUV.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' ToolStrip version of FillUserVars with the same ordering and clearing.
    ''' </summary>
    Friend Sub FillUserVarsT(ByRef tscboUV As ToolStripComboBox)
        Dim i As Integer, k As Integer

        With tscboUV.Items
            .Clear()
            If Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
                For i = 1 To UBound(CTLe(iActiveDoc).GlobalUV)
                    .Add(CTLe(iActiveDoc).GlobalUV(i).UV_Name)
                Next
            End If
            If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then

                    For k = 1 To UBound(CTLe(iActiveDoc).LocalUV)
                        .Add(CTLe(iActiveDoc).LocalUV(k).UV_Name)
                    Next
                End If
            End If
        End With

        If tscboUV.Items.Count > 0 Then tscboUV.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills a type list with the device's I/O types as the editor holds them (its *_IOTYPs.txt,
    ''' the line number being the type code), the codes iFirst to iLast; blank lines are codes the
    ''' device does not use.
    ''' </summary>
    Friend Sub FillIOTypes(ByRef cboType As ComboBox, ByVal iFirst As Integer, ByVal iLast As Integer)
        ' Reads the array the active document already holds, as loaded by iLoad_TYPs, so the index
        ' is the type code.
        Dim TYPs() As String = CTLe(iActiveDoc).TYPs
        cboType.Items.Clear()
        If IsNothing(TYPs) Then Exit Sub
        ' Math.Min clamps iLast to the array's end; iFirst has no lower clamp and must be 0 or
        ' more.
        For i As Integer = iFirst To Math.Min(iLast, UBound(TYPs))
            If TYPs(i).Length > 0 Then cboType.Items.Add(TYPs(i))
        Next
    End Sub

    ''' <summary>The type code of a name FillIOTypes listed: its line in the I/O-type file.</summary>
    Friend Function iIOType(ByVal strType As String) As Integer
        ' Returns -1 when the name is not in TYPs. Because names are matched by text, a name that
        ' appears twice resolves to its first line.
        Return Array.IndexOf(CTLe(iActiveDoc).TYPs, strType)
    End Function

    ''' <summary>
    ''' Sizes DVF to the same length as SVF and copies each field from index 1 into a new element,
    ''' so later changes to DVF's elements do not reach the source table's elements; index 0 stays
    ''' Nothing.
    ''' </summary>
    Friend Sub FillVFs(ByRef DVF() As MCode_VAR, ByVal SVF() As MCode_VAR)
        Dim kt As Integer
        ReDim DVF(SVF.Length - 1)
        For kt = 1 To SVF.Length - 1
            DVF(kt) = New MCode_VAR
            DVF(kt).CODE = SVF(kt).CODE
            DVF(kt).IVF = SVF(kt).IVF
            DVF(kt).RDWR = SVF(kt).RDWR
            DVF(kt).PI = SVF(kt).PI
            DVF(kt).PS = SVF(kt).PS
            DVF(kt).DFLT = SVF(kt).DFLT
            DVF(kt).VAL = SVF(kt).VAL
            DVF(kt).VAL2 = SVF(kt).VAL2
            DVF(kt).VAL3 = SVF(kt).VAL3
            DVF(kt).VAL4 = SVF(kt).VAL4
        Next

    End Sub

    Friend Sub FillECs(ByRef DEC() As ErrCode, ByVal SEC() As ErrCode)
        Dim kt As Integer
        ReDim DEC(SEC.Length)
        For kt = 0 To SEC.Length - 1
            DEC(kt) = New ErrCode
            DEC(kt) = SEC(kt)
        Next
    End Sub

    ''' <summary>
    ''' Passes the message, style, title and checkbox settings through module-level fields, which
    ''' must be set before ShowDialog so frmMDMsgBox can read them. It then shows that form modally
    ''' over the main terminal form and returns its dialog result as a MsgBoxResult.
    ''' </summary>
    Friend Function MDMsgBox(ByVal strMsg As String, _
                       Optional ByVal iMsgBS As MsgBoxStyle = MsgBoxStyle.OkOnly, _
                       Optional ByVal strTtl As String = "", _
                       Optional ByVal bCkb As Boolean = False, _
                       Optional ByVal strCkb As String = "") As MsgBoxResult

        strMessage = strMsg
        iMsgBoxStyle = iMsgBS
        strTitle = strTtl
        bCheckBox = bCkb
        strCkbMsg = strCkb

        Return CType(frmMDMsgBox.ShowDialog(frmVELLENOTerminal), MsgBoxResult)

    End Function

    ''' <summary>
    ''' Builds a string with one Chr per byte, dropping the last iOffset bytes; for a 5-byte array
    ''' with iOffset 1, bytes 0 to 3 are used.
    ''' </summary>
    Friend Function strByteArray_To_String(ByVal bytArray() As Byte, ByVal iOffset As Integer) As String
        Dim strTemp As String = "", i As Integer

        For i = 0 To bytArray.Length - (1 + iOffset)
            strTemp = strTemp & Chr(bytArray(i))
        Next

        Return strTemp

    End Function

    ''' <summary>
    ''' Fills iATable (bA True) or iDTable with 256 values scaled from dAD by a profile shape chosen
    ''' by dADT, 1 to 5. dADJ widens the flat full-dAD band around steps 128 - dADJ to 128 + dADJ,
    ''' and 128 - dADJ must stay above 0 for the divisions. dIntegral sums each step's factor, and
    ''' the final factor is 256 divided by that sum. For a triangle with dADJ 0, the factors run
    ''' from 1/128 up to 1 at step 127 and down to 1/128 at step 255, summing to 129, so dAFactor =
    ''' 256/129 ≈ 1.98 before the tweak.
    ''' </summary>
    Friend Function Fill_SCurve_AD_Table(ByVal bA As Boolean, _
                                         ByVal dAD As Decimal, _
                                         ByVal dADT As Decimal, _
                                         ByVal dADJ As Decimal) As String
        Dim strProfile As String = "", iI As Integer, iK As Integer, dIntegral As Double = 0.0, dFactor As Double

        If bA Then
            For iI = 0 To 255
                Select Case dADT
                    Case 1 'constant
                        dFactor = 1.0
                        iATable(iI) = dAD
                    Case 2 'Triangle
                        ' Rising edge: at dADJ 0, step 0 gives 1 - 127/128 = 1/128 of dAD, and
                        ' step 127 gives the full value.
                        If iI < 128 - dADJ Then
                            dFactor = 1 - CDbl(Math.Abs(iI - (127 - dADJ))) / CDbl(128 - dADJ)
                            iATable(iI) = CInt(dFactor * dAD)
                        ElseIf iI > 128 + dADJ Then
                            dFactor = 1 - CDbl(Math.Abs(iI - (128 + dADJ))) / CDbl(128 - dADJ)
                            iATable(iI) = CInt(dFactor * dAD)
                        Else
                            iATable(iI) = dAD
                        End If
                    Case 3 'Sine
                        If iI < 128 - dADJ Then
                            ' Half a cosine period: with dADJ 0, step 0 gives about 0.0002 and
                            ' step 127 gives cos 0, so (1 + 1) / 2 = 1.
                            dFactor = (Math.Cos(CDbl(iI - (127 - dADJ)) / CDbl(128 - dADJ) * -Math.PI) + 1) / 2.0
                            iATable(iI) = CInt(dFactor * dAD)
                        ElseIf iI > 128 + dADJ Then
                            dFactor = (Math.Cos(CDbl(128 + dADJ - iI) / CDbl(128 - dADJ) * Math.PI) + 1) / 2.0
                            iATable(iI) = CInt(dFactor * dAD)
                        Else
                            dFactor = 1
                            iATable(iI) = dAD
                        End If
                    Case 4 'parabolic
                        ' Straight line in iI: at dADJ 0, step 0 gives 1 and step 255 gives (255 -
                        ' 254) / 255 = 1/255.
                        dFactor = (255 - (CDbl(2 * (127 - dADJ)) / 255) * iI) / 255.0
                        iATable(iI) = CInt(dFactor * dAD)
                    Case 5 'Anti-Parabolic
                        ' Mirror of the parabolic case: at dADJ 0, step 0 gives 1/255 and step 255
                        ' gives 1.
                        dFactor = 1 - ((CDbl(2 * (127 - dADJ)) / 255) * (255 - iI) / 255.0)
                        iATable(iI) = CInt(dFactor * dAD)
                End Select
                dIntegral += dFactor
            Next
            Select Case dADT
                Case 1 : strProfile = "Constant" : dAFactor = 1.0
                ' Dividing 256 by the factor sum gives the reciprocal of the average factor, so a
                ' lower-area shape gets a larger multiplier.
                Case 2 : strProfile = "Triangle" : dAFactor = 1 / (dIntegral / 256)
                Case 3 : strProfile = "Sinusoid" : dAFactor = 1 / (dIntegral / 256)
                Case 4 : strProfile = "Parabolic" : dAFactor = 1 / (dIntegral / 256)
                ' Only the acceleration anti-parabolic factor is multiplied by 1.05; the
                ' deceleration branch has no such multiplier.
                Case 5 : strProfile = "Anti-Parabolic" : dAFactor = 1 / (dIntegral / 256) * 1.05
            End Select
            ' A per-profile adjustment from MA_ATweak, indexed by dADT, is added after the area
            ' factor.
            dAFactor += MA_ATweak(dADT)
            strProfile &= " Acceleration Profile"
        Else
            For iI = 0 To 255
                ' iK counts steps from the end, so the deceleration sine is computed on the
                ' mirrored position and falls where acceleration rises.
                iK = 255 - iI
                Select Case dADT
                    Case 1 'constant
                        dFactor = 1.0
                        iDTable(iI) = dAD
                    Case 2 'Triangle
                        If iI < 128 - dADJ Then
                            dFactor = 1 - CDbl(Math.Abs(iI - (127 - dADJ))) / CDbl(128 - dADJ)
                            iDTable(iI) = CInt(dFactor * dAD)
                        ElseIf iI > 128 + dADJ Then
                            dFactor = 1 - CDbl(Math.Abs(iI - (128 + dADJ))) / CDbl(128 - dADJ)
                            iDTable(iI) = CInt(dFactor * dAD)
                        Else
                            dFactor = 1
                            iDTable(iI) = dAD
                        End If
                    Case 3 'Sine
                        If iK < 128 - dADJ Then
                            dFactor = (Math.Cos(CDbl(iK - (127 - dADJ)) / CDbl(128 - dADJ) * -Math.PI) + 1) / 2.0
                            iDTable(iI) = CInt(dFactor * dAD)
                        ElseIf iK > 128 + dADJ Then
                            dFactor = (Math.Cos(CDbl(128 + dADJ - iK) / CDbl(128 - dADJ) * Math.PI) + 1) / 2.0
                            iDTable(iI) = CInt(dFactor * dAD)
                        Else
                            dFactor = 1
                            iDTable(iI) = dAD
                        End If
                    Case 4 'parabolic
                        dFactor = (255 - (CDbl(2 * (127 - dADJ)) / 255) * iI) / 255.0
                        iDTable(iI) = CInt(dFactor * dAD)
                    Case 5 'Anti-Parabolic
                        dFactor = 1 - ((CDbl(2 * (127 - dADJ)) / 255) * (255 - iI) / 255.0)
                        iDTable(iI) = CInt(dFactor * dAD)
                End Select
                dIntegral += dFactor
            Next
            ' Same area scaling as the acceleration branch, written to dDFactor, then adjusted by
            ' MA_DTweak.
            Select Case dADT
                Case 1 : strProfile = "Constant" : dDFactor = 1.0
                Case 2 : strProfile = "Triangle" : dDFactor = 1 / (dIntegral / 256)
                Case 3 : strProfile = "Sinusoid" : dDFactor = 1 / (dIntegral / 256)
                Case 4 : strProfile = "Parabolic" : dDFactor = 1 / (dIntegral / 256)
                Case 5 : strProfile = "Anti-Parabolic" : dDFactor = 1 / (dIntegral / 256)
            End Select
            dDFactor += MA_DTweak(dADT)
            strProfile &= " Deceleration Profile"
        End If

        Return strProfile
    End Function

End Module
