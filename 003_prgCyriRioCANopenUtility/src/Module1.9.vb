Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices

Partial Module Module1

#Region "============  Globals  ======================================="


#End Region


    ''' <summary>
    ''' Each block below fires for every version older than its threshold, so an older firmware
    ''' collects all later blocks and each list needs only what that version added. Versions compare
    ''' as text, so the order holds only while they keep the "V5.nn" form; "V5.9" would sort after
    ''' "V5.43".
    ''' </summary>
    Public Function bIndexAndSubValid(ByRef wIndex, ByRef bSubIdx)

        bIndexAndSubValid = True


        Dim aIdx0, aIdx1, aIdx2, aIdx5, aIdx6, aIdx7, aIdx8

        'V5.29  has new vals,   
        'V5.33 has new vals    8240..  for preamp and stage 1 HPF Fc
        '      and 8198 for 2nd  (SW VERSION REPORTED as 533)
        '      compatible with  8196 and 8198  older
        '      changed 20... to 24...

        'V5.35 has 8246 Stg1 Q, BI function control GI bit, 8244 links "com priority"
        'V5.37 changes 18... to 20.../  2 byte.
        '     changes 4004 to 7004..for factory reset
        'v5.41  functions like Index15, Target position, Gear ratio, Sync source 
        '       Index18 Control word,  ABS displ value
        'multichannel  6001 Notch filt num, numchan, 6002 notch filt freq 6003..
        'V5.43 has new parameter for Anlog In function (move to zero bit) (CyriRio)

        'V5.27-only parameter
        If glbAppSoftVer <= "V5.27" Then
            aIdx0 = wIndex
            If ((aIdx0 = 8196) Or (aIdx0 = 8198) Or (aIdx0 = 8224) Or (aIdx0 = 8226) _
                    Or (aIdx0 = 8721) Or (aIdx0 = 8722) Or (aIdx0 = 24674) _
                    Or (aIdx0 = 24677) Or (aIdx0 = 24678) Or (aIdx0 = 24680) Or (aIdx0 = 24684) _
                    Or (aIdx0 = 24700) Or (aIdx0 = 24824) Or (aIdx0 = 25858)) Then bIndexAndSubValid = False

        End If

        'before something that is new in V5.29
        If glbAppSoftVer < "V5.29" Then
            aIdx1 = wIndex
            '29 only Iread end current
            If ((aIdx1 = 8241) Or (aIdx1 = 8242) Or (aIdx1 = 8243) _
            Or (aIdx1 = 20487) Or (aIdx1 = 20488) Or (aIdx1 = 20496) _
             Or (aIdx1 = 21249) Or (aIdx1 = 24583)) Then bIndexAndSubValid = False
        End If
        'before something chnaged in V5.33
        If glbAppSoftVer < "V5.33" Then
            aIdx2 = wIndex
            '33 only MFS ptr, preamp, HPF Fc
            If ((aIdx2 = 8199) Or (aIdx2 = 8200) Or (aIdx2 = 8216) _
            Or (aIdx2 = 8240) Or (aIdx2 = 8244) Or (aIdx2 = 8245) _
            Or (aIdx2 = 8344) Or (aIdx2 = 1281S) Or (aIdx2 = 21037) _
            Or (aIdx2 = 21041) Or (aIdx2 = 20624) _
             Or (aIdx2 = 24719) Or (aIdx2 = 24722)) Then bIndexAndSubValid = False

            ' Only subindex 4 of index 8194 is new, so other subindices stay valid.
            If (wIndex = 8194 And bSubIdx = 4) Then bIndexAndSubValid = False
        End If
        'before somethig changed in V5.35
        If glbAppSoftVer < "V5.35" Then
            aIdx5 = wIndex
            If (aIdx5 = 8246) Then bIndexAndSubValid = False

        End If
        'before somethig changed in V5.37
        If glbAppSoftVer < "V5.37" Then
            aIdx6 = wIndex
            If ((aIdx6 = 8247) Or (aIdx6 = 20489) Or (aIdx6 = 24708) Or (aIdx6 = 24709)) Then bIndexAndSubValid = False

        End If
        'before somethig changed  symbol (was pasted wrong index)
        If glbAppSoftVer < "V5.41" Then
            aIdx7 = wIndex
            If (aIdx7 = 21250) Then bIndexAndSubValid = False

            '43 analog in
        End If
        If glbAppSoftVer < "V5.43" Then
            aIdx8 = wIndex
            If (aIdx8 = 9476) Then bIndexAndSubValid = False   '0x2504 func code

            ' Only subindex 2 of 8200 is new here, though any version before V5.33 already loses
            ' all of 8200 above.
            If (wIndex = 8200 And bSubIdx = 2) Then bIndexAndSubValid = False

        End If
        Return bIndexAndSubValid
    End Function

    Public Sub Replace_Parameter(ByRef aa() As String, ByVal strForm As String, ByVal strParam As String, ByRef strNewInfo As String)
        'find start of info
        Dim strNewLine As String
        Dim bParamFound As Boolean = False
        Dim iLine As Integer = 0
        Dim iPosIsEquals As Integer
        Dim bAlreadyValid As Boolean


        Do
            bAlreadyValid = InStr(aa(iLine), "[Start]" + strForm) > 0
            If bAlreadyValid Then
                Do
                    iLine = iLine + 1
                    ' strParam must be exactly 8 characters, since it is matched against the first
                    ' 8 characters of the line.
                    If Left(aa(iLine), 8) = strParam Then bParamFound = True
                    bAlreadyValid = bParamFound Or (iLine >= 99)
                Loop While Not bAlreadyValid
            Else
                'currently not in desired form
                iLine = iLine + 1
            End If

            bAlreadyValid = bParamFound Or (iLine >= 99)
        Loop While Not bAlreadyValid
        'now find where data is
        'Called array was passed and modified here, no need to reload

        'cant just jump the lines,  when finally had a new enum  (again) 
        'and also it changed how many lines between sections...just do parse

        If bParamFound Then
            ' Everything up to and including "=" is kept. With no "=", InStr gives 0 and the whole
            ' line becomes strNewInfo.
            iPosIsEquals = InStr(aa(iLine), "=")
            strNewLine = Left(aa(iLine), iPosIsEquals) & strNewInfo  ' nm comes as right - just append here
            aa(iLine) = strNewLine

        End If

    End Sub

    'presumes not already open....caller does mode
    Public Sub Load_File_Into_Array(ByRef FileName As String, ByRef aa() As String, ByRef RetLenAA As Object, ByRef bLoadError As Object)

        ' Stays True unless every line is read, because any error jumps past the reset.
        bLoadError = True
        RetLenAA = 0
        'can check str and try loading all,  or disp name on screen

        On Error GoTo BadFileLoadEH

        Dim FreeFileNum = FreeFile()
        FileOpen(FreeFileNum, FileName, OpenMode.Input, OpenAccess.Read)

        Dim Lengthh = LOF(FreeFileNum)
        Dim iii = 0
        Do While Not EOF(FreeFileNum)
            iii = iii + 1
            ' Lines go into aa(1) onward, so aa(0) is unused and RetLenAA is the last filled
            ' index. The caller must size aa for the whole file.
            aa(iii) = LineInput(FreeFileNum)     'Read the next line of data from the file.

        Loop
        RetLenAA = iii
        bLoadError = False
' Reached both after an error and on success, so the file is always closed.
BadFileLoadEH:
        FileClose(FreeFileNum)

    End Sub

    Public Sub Xfer_To_FileNum_Form_Info(ByRef FileNum As Object, ByRef aa() As String, ByRef FormNumStart As Object, _
                   ByRef FormNumEnd As Object, ByRef LenAA As Object, ByRef bPrintError As Object)
        Dim FormNum, jjj, bCopying
        bPrintError = True
        On Error GoTo BadFileWriteEH
        For FormNum = FormNumStart To FormNumEnd
            If LenAA > 0 Then
                bCopying = False
                jjj = 0
                Do
                    jjj = jjj + 1
                    'locate start and then xfer that and all lines thro the end
                    If aa(jjj) = "[Start]Form" & VB6.Format(FormNum) Then bCopying = True
                    If bCopying Then PrintLine(FileNum, aa(jjj))  'that one more time
                Loop While Not (jjj >= LenAA Or aa(jjj) = "[End]Form" & VB6.Format(FormNum))
                'theres a blank line between FO
                PrintLine(FileNum, "")  'seperate
            End If
        Next FormNum

        bPrintError = False
        Exit Sub
BadFileWriteEH:
        ' Closes the caller's file only on failure. On success it is left open.
        FileClose(FileNum)
    End Sub


    ''' <summary>
    ''' Pack 1 with sequential layout keeps the fields packed in the given order with no padding.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure CANpkg
        Public Msg As TCLightMsg
        Public tTime As Single
        Public Sub Initialize()
            Msg = New TCLightMsg()
        End Sub
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure CANque
        Public que() As CANpkg
        Public In_Renamed As Byte
        Public Ot As Byte
        Public Sub Initialize()
            ' Gives 16 slots, index 0 to 15.
            ReDim que(15)
        End Sub
    End Structure
    'globals

    Public Structure typObjDict
        Public indexx100 As Int32
        Public SubIndex As Short
        Public Stype As Short
        Public RxTime As Single
        Public Result
        Public RxNew As Boolean
    End Structure

    Public Function Read_tGlbObjDict(ByRef Index, ByRef SubIndex) As Boolean
        Dim bIndexFound, iLeft, iRight, iOldLeft
        bIndexFound = False
        iOldLeft = 0   'dont need
        ' Search starts between entries 150 and 300, so tGlbObjDict must hold at least 301
        ' entries, sorted ascending by indexx100 across that span.
        iLeft = 150
        iRight = 300
        Do While Not (bIndexFound Or iOldLeft = iLeft Or iRight = iLeft)
            If Index > tGlbObjDict(iLeft).indexx100 Then iLeft = Fix((iLeft + iRight + 1) / 2)
            If Index < tGlbObjDict(iLeft).indexx100 Then iLeft = Fix((iLeft + iOldLeft) / 2)
            If Index = tGlbObjDict(iLeft).indexx100 Then bIndexFound = True
        Loop
        Read_tGlbObjDict = bIndexFound

    End Function
    Public Function strGetAndOrEstablish_AppUserDataLocation() As String
        Dim strAppUserData_Location As String
        strAppUserData_Location = My.Application.GetEnvironmentVariable("APPDATA")
        If Err.Number > 0 Then MsgBox(Err.Description, MsgBoxStyle.OkOnly, "error")
        strAppUserData_Location = strAppUserData_Location & "\Example Devices\CANopen"
        If Not FileIO.FileSystem.DirectoryExists(strAppUserData_Location) Then
            ' Missing parent folders are created as well.
            FileIO.FileSystem.CreateDirectory(strAppUserData_Location)
        End If
        Return strAppUserData_Location
    End Function


    Public Sub Main()
        Application.Run(frmMDImain)
    End Sub
End Module
