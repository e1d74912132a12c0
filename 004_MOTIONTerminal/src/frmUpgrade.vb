Imports System.IO
''' <summary>
''' Dialog that checks an upgrade file against the connected drive, then owns the drive's serial or
''' TCP link while sending the file line by line. Replies from either link collect in strComm.
''' </summary>
Public Class frmUpgrade

    Private bDelayDone As Boolean
    Private Window() As ACTIVEWIN
    Private iWindowCt As Integer
    Private iActiveTerm As Integer
    Private iFileNum As Integer
    Private iComCt As Integer
    Private strComm As String
    Private bAbort As Boolean = False
    ''' <summary>
    ''' Chr(6) is ACK and Chr(17) is XON. ACK XON CR LF is the reply bSendComm waits for on every
    ''' boot command and file line.
    ''' </summary>
    Private AckXon As String = Chr(6) & Chr(17)
    Private AckXonCrLf As String = Chr(6) & Chr(17) & vbCrLf
    Private NakXonCrLf As String = Chr(21) & Chr(17) & vbCrLf
    Private bTimedOut As Boolean
    Private bBaud_Chgd As Boolean
    Private bUpgd_OK As Boolean = False
    '** Array of strings containing each line of the upgrade file
    Private strLineArray() As String
    Private sFileLineCt As Integer
    Private bytCom() As Byte
    Private strFileDrvType As String = ""
    Private sBootVer As Single
    Private iUpgdTime As Integer
    Private strDrvTyp As String
    Private iUpgradeConnectFlt As Integer = 0
    Private strM3kDrvTyp As String
    Private strCurVer_Cus As String = ""

    '***TCPIP
    Private WithEvents WinSock As New ClientSocket
    Private EndPt As System.Net.IPEndPoint
    '*** End TCPIP

    Private strMGdebug As String
    Public Delegate Sub WriteRXDelegate(ByVal strMsg As String)
    Public Delegate Sub WriteTXDelegate(ByVal strMsg As String)
    Private Sub frmUpgrade_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        '*** Stop all the Timers
        Timer4.Stop()
        Delay_MSec(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = ""
        tsslTx.Text = ""

    End Sub

    ' The dialog ends with Close and the caller disposes it: disposed inside its own modal loop (Mono)
    ' it leaves ShowDialog with an ObjectDisposedException.
    Private Sub frmUpgrade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTxt1 As String = ""
        Dim bError_Found As Boolean = False
        Dim strTxt2 As String = ""
        Dim bProtocol_Err As Boolean = False
        Dim i_Sub_NbrChars As Integer
        Dim i_PostStartNbr As Integer

        Try
            iComCt = iActiveCom
            ' Code page 0 is the system default ANSI code page; Send_To_Comm uses the same one for
            ' TCP.
            spUpgrade.Encoding = System.Text.Encoding.GetEncoding(0)
            Me.Icon = frmVELLENOTerminal.Icon
            '*** Pick up flashboot to eprom delay time if its greater than default
            '***  If doing a TCPIP download use the users value
            '***   This value is used by Comm function to delay
            '******  Every line by this value when doing a Upgrade/ReScue
            iUpgdTime = 0
            ' TCP uses the line delay as set, even 0, while serial never goes below 100 ms: 40
            ' gives 100, 250 gives 250.
            If ANSI_Win(iComCt).TCPIPEnabled Then
                iUpgdTime = ANSI_Win(iComCt).LineDelay
            Else
                iUpgdTime = 100
                If ANSI_Win(iComCt).LineDelay > iUpgdTime Then
                    iUpgdTime = ANSI_Win(iComCt).LineDelay
                End If
            End If
            '*********************************************************************
            '* Build a list of active terminals
            '*********************************************************************
            iWindowCt = 0
            cboTerminal.Items.Clear()
            For i_PostStartNbr = 1 To WindowCt
                If Windows(i_PostStartNbr).Type = 2 Then
                    iWindowCt = iWindowCt + 1
                    ReDim Preserve Window(iWindowCt)
                    Window(iWindowCt) = Windows(i_PostStartNbr)
                    cboTerminal.Items.Add(Window(iWindowCt).Name)
                End If
            Next i_PostStartNbr
            Me.Icon = frmVELLENOTerminal.Icon
            '******************************************************
            '* Set the DriveType (LMDxM, LMDAM, LMDxP, LMMxM, ASI, MDI)
            '******************************************************
            Select Case ANSI_Win(iComCt).Device
                Case 1
                    strDrvTyp = "LMDxM"
                Case 2
                    strDrvTyp = "LMDAM"
                Case 3
                    strDrvTyp = "LMDxP"
                Case 4
                    strDrvTyp = "LMMxM"
                Case 5
                    strDrvTyp = "ASI"
                Case 6
                    strDrvTyp = "MDI"
                Case Else
                    strDrvTyp = ""
            End Select
            Me.Text = Me.Text & " " & strDrvTyp
            Me.Show()
            Application.DoEvents()
            ' Raises SelectedIndexChanged, which sets iComCt back to SelectedIndex + 1, so the
            ' combo order must match ANSI_Win numbering. An index past the list throws and ends in
            ' the Catch below.
            cboTerminal.SelectedIndex = iComCt - 1

            Application.DoEvents()
            ' Besides the version, this fills strLineArray, strFileDrvType, strM3kDrvTyp and
            ' strCurVer_Cus, which the type checks below and bUpgrade rely on.
            txtNewVer.Text = strGetFileVersion() 'Display new version in .mot file for customer
            If strCurVer_Cus <> "" Then
                txtNewVer.Text &= "." & strCurVer_Cus   'Add custom revision if available
            End If

            '*****************************************************
            '* Check that Drive Type matches Upgrade File Type
            '*****************************************************
            Dim File As FileInfo = My.Computer.FileSystem.GetFileInfo(strUpgd_File)
            ' An empty strFileDrvType, meaning no type could be read from the file, is reported as
            ' no file found.
            If File.Name.Length > 0 And strFileDrvType.Length > 0 Then
                ' The first three letters of the file name must match those of the type read from
                ' inside the file; factory mode skips this.
                If bFactory = True Or Mid(File.Name, 1, 3) = Mid(strFileDrvType, 1, 3) Then
                    If (Mid(File.Name, 1, 3) <> Mid(strFileDrvType, 1, 3)) And (bFactory = False) Then
                        '*** The file Name does not match the intended Drive Type
                        '*** Its been improperly renamed by some user
                        MDMsgBox("Upgrade file has been Improperly renamed!" & vbCrLf & _
                            "The name does not match the File's intended Drive Type!" & vbCrLf & _
                            "UPGRADE will be CANCELED!", vbCritical, "UPGRADE Canceled", False, "")
                        Me.Close()
                    Else
                        '*** Standard Method of checking
                        '*** Is the intended file for the Type of drive selected
                        If (Mid(strFileDrvType, 1, strDrvTyp.Length) <> Mid(strDrvTyp, 1, strDrvTyp.Length)) And (bFactory = False) Then
                            bError_Found = True
                        Else
                            '*** Error see if Correct File
                            With NT(iComCt).CTLt
                                '***Let Control know login is active
                                .iInputMode = 6
                                ' Cleared so only the reply to this query is parsed.
                                .strReMap_Response = ""
                                strTxt1 = "pr vr" & vbCr                '***  MDI
                                .Send_To_Comm(strTxt1, True)
                                If ANSI_Win(iComCt).TCPIPEnabled Then
                                    ' No terminator is awaited; only what arrives in this fixed
                                    ' time is parsed, and a cut-off reply can make the Mid
                                    ' arithmetic below throw into the Catch.
                                    .Delay_MSec(ANSI_Win(iComCt).TCP_LineDelay + 200)  '***  Delay for response using TCPIP LineDelay in msec
                                Else
                                    .Delay_MSec(60 + ANSI_Win(iComCt).LineDelay)  '***  Delay for response using LineDelay in msec
                                End If
                                If bFactory = False Then
                                    strTxt2 = .strReMap_Response
                                    If strTxt2.Length > 0 Then
                                        '**** Check Response
                                        '**** Wait for part of the result from Current Response
                                        '**** PR/MR V = 9.? into strReMap_Response
                                        '**** PR/MR V = 0<Data>
                                        If (InStr(strTxt2, Chr(6), CompareMethod.Binary) > 0) Or (InStr(strTxt2, Chr(21), CompareMethod.Binary) > 0) Then
                                            '****  Protocol Error on Drive - Continue Anyway
                                            bProtocol_Err = True
                                        ElseIf InStr(strTxt2, strTxt1, CompareMethod.Binary) > 0 Then
                                            '*** strTxt2 Found now find start of response in strTxt2
                                            i_PostStartNbr = InStr(strTxt2, strTxt1, CompareMethod.Binary) + (strTxt1.Length + 1)
                                            ' The ElseIf order matters: the first pattern that
                                            ' fits the reply decides. MDI files accept a reply
                                            ' starting with "9" or "1" whose third character is
                                            ' strM3kDrvTyp, or one starting with strM3kDrvTyp
                                            ' itself.
                                            If Mid(strFileDrvType, 1, 3) = "MDI" Then
                                                bError_Found = True
                                                If (Mid(strTxt2, i_PostStartNbr, 1) = "9") Then
                                                    If (Mid(strTxt2, i_PostStartNbr + 2, 1) = strM3kDrvTyp) Then
                                                        bError_Found = False
                                                    End If
                                                ElseIf (Mid(strTxt2, i_PostStartNbr, 1) = "1") Then
                                                    If (Mid(strTxt2, i_PostStartNbr + 2, 1) = strM3kDrvTyp) Then
                                                        bError_Found = False
                                                    End If
                                                ElseIf (Mid(strTxt2, i_PostStartNbr, 1) = strM3kDrvTyp) Then
                                                    bError_Found = False
                                                End If
                                            ElseIf (Mid(strFileDrvType, 1, 3) = "ASI") Then
                                                If (Mid(strTxt2, i_PostStartNbr, 3) <> "ASI") Then   '*** New ASI Drive use new 4 chars
                                                    bError_Found = True
                                                End If
                                            ElseIf Mid(strTxt2, i_PostStartNbr + 1, 2) = "MD" Or Mid(strTxt2, i_PostStartNbr + 1, 2) = "AS" Then
                                                '*** New M3000 style drives now have fixed 3 char at position 2 in Response string
                                                If strFileDrvType = "LMDxP" Then    '*** Lower case because strDrvTyp, which is same as strFileDrvType, is Upper case
                                                    bError_Found = True
                                                End If
                                            ElseIf ((Mid(strTxt2, i_PostStartNbr, 1) = "9") Or (Mid(strTxt2, i_PostStartNbr, 1) = "3")) And strDrvTyp <> "MDI" Then
                                                '*** Old drive resp start with Letter <A,L or S> and then "3" or "9" indicatiing M2000/3000 or 5000/6000 Hexuy
                                                bError_Found = True
                                            ElseIf Mid(strTxt2, i_PostStartNbr, 3) <> Mid(strFileDrvType, 1, 3) Then
                                                If strFileDrvType = "LMDxP" Then    '*** Lower case because strDrvTyp, which is same as strFileDrvType, is Upper case
                                                    If Mid(strTxt2, i_PostStartNbr, 2) <> "MD" Then
                                                        bError_Found = True
                                                    End If
                                                Else
                                                    '*** 3 letter resp string in Old drive does not match file drive type 
                                                    bError_Found = True
                                                End If
                                            End If
                                        End If
                                    Else
                                        MDMsgBox("Make sure you have correct Comm Port and/or Correct Baudrate" & vbCrLf & vbCrLf _
                                                & "UPGRADE will be CANCELED!", vbCritical, "No Response", False, "")
                                        Me.Close()
                                    End If
                                End If
                                ' Input mode goes back to 1 whatever the outcome.
                                .iInputMode = 1

                                '**** Parse version of Drive so it can be displayed on Upgrade form
                                i_Sub_NbrChars = InStr(strTxt2, vbCrLf, CompareMethod.Binary)
                                If i_Sub_NbrChars > 0 And bProtocol_Err = False Then     '*** This is a valid Response
                                    '**** Try to parse this common for M2000/3000/5000/6000
                                    If i_Sub_NbrChars < strTxt2.Length Then
                                        If strFileDrvType = "MDI" Then
                                            'if Hexydecimal value then
                                            i_Sub_NbrChars = i_Sub_NbrChars + 2
                                            ' For MDI, the version is the text from two past the
                                            ' first CR LF up to the next CR LF.
                                            txtCurVer.Text = Mid(strTxt2, i_Sub_NbrChars, InStr(i_PostStartNbr, strTxt2, vbCrLf, CompareMethod.Binary) - i_Sub_NbrChars)
                                        Else
                                            '*** CHANGES MADE HERE TO ADAPT TO THE VARIATIONS OF THE NEW STYLE M DRIVES.  NEED TO CHECK FOR OLD ONES
                                            Dim strDelim As String      '*** Delimeter string = " " or ", " ****
                                            Dim iSt_Mv As Integer       '*** Start Move Amount from Delimeter First Char - either 1 or 2
                                            If strFileDrvType = "LMDxP" Then
                                                strDelim = ", "
                                                iSt_Mv = 2          '*** Start Move Amount from Delimeter First Char
                                            Else
                                                strDelim = " "
                                                iSt_Mv = 1
                                            End If
                                            i_PostStartNbr = InStr(i_Sub_NbrChars, strTxt2, strDelim, CompareMethod.Binary)
                                            ' iSt_Mv always equals strDelim.Length, so this takes
                                            ' the text between the delimiter and the next comma.
                                            ' ", " at 20 and a comma at 27 give characters 22 to
                                            ' 26, such as "5.012". With no comma the length goes
                                            ' negative and Mid throws.
                                            txtCurVer.Text = Mid(strTxt2, i_PostStartNbr + iSt_Mv, InStr(i_PostStartNbr + iSt_Mv, strTxt2, ",", CompareMethod.Binary) - (i_PostStartNbr + strDelim.Length))

                                        End If
                                    End If
                                Else
                                    '*** Respond but invalid
                                    '*** Don't display current version
                                    txtCurVer.Text = "N/A"
                                End If
                                Application.DoEvents()
                            End With
                        End If
                        If bError_Found = True Then
                            MDMsgBox("INCORRECT Upgrade file for the Drive!" & vbCrLf & vbCrLf _
                                & "UPGRADE will be CANCELED!", vbCritical, "UPGRADE Canceled", False, "")
                            Me.Close()
                        End If
                    End If
                Else
                    MDMsgBox("Upgrade file has been Improperly renamed!" & vbCrLf & _
                       "The name does not match the File's intended Drive Type!" & vbCrLf & _
                       "UPGRADE will be CANCELED!", vbCritical, "UPGRADE Canceled", False, "")
                    Me.Close()
                End If
            Else
                MDMsgBox("No File Found!" & vbCrLf & vbCrLf _
                         & "UPGRADE will be CANCELED!", vbCritical, "UPGRADE Canceled", False, "")
                Me.Close()
            End If

            ShowSettings()

        Catch ex As Exception
            ' Any exception in Load ends here with the same message and closes the form.
            MDMsgBox("Some data is missing. Increase the Line Delay time in Comm. Settings." & vbCrLf & vbCrLf _
                     & "UPGRADE will be CANCELED!", MsgBoxStyle.Information, "", False, "")
            Me.Close()

        End Try
    End Sub

    '-------------------------------------------------------------------------------------------
    '   Performs a GET FILE VERSION on the drive using the selected Upgrade file
    '   Returns the string of the revision number
    '   Takes the file in strUpgd_File and reads the data looking for the version records
    '   and then returns the string of numbers with periods into the drive's revision
    '-------------------------------------------------------------------------------------------

    Private Function strGetFileVersion() As String

        ' Reads the whole file once, keeping every line for bUpgrade and taking type and version
        ' from Intel HEX or Motorola S-record lines. Returns "" when no version record is found.
        Dim j As Integer
        Dim h As ULong

        Dim strRev As String = ""
        Dim strTemp As String

        Dim lngAdd As Long
        Dim strFirst As String
        Dim strSec As String

        Try
            Dim iLineCnt As Integer
            Dim strLine As String
            Dim dBinary_Fw_Ver As ULong        '*** Stores value of the raw binary data
            ' strLineArray is 1-based: element 0 stays unused and sFileLineCt is the line count.
            sFileLineCt = 0
            ReDim strLineArray(0)
            '*****************************************
            '* Get File Handler and Open File
            '*****************************************
            iFileNum = FreeFile()
            FileOpen(iFileNum, strUpgd_File, OpenMode.Input)
            Do While Not EOF(iFileNum)
                strLine = LineInput(iFileNum)
                sFileLineCt = sFileLineCt + 1
                ReDim Preserve strLineArray(sFileLineCt)
                strLineArray(sFileLineCt) = strLine

                strTemp = Mid(strLine, 1, 1)

                '*** Check for Hex File Format ":"
                If strTemp = ":" Then
                    'this is a hex file
                    '*****************************************
                    '* Get Record Type and Length
                    '*****************************************
                    iLineCnt = CInt("&H" & Mid(strLine, 8, 2)) 'H0003FF00 is address where the data starts; that is when "10" is true
                    ' Intel HEX: iLineCnt is the record type from characters 8-9 and j the byte
                    ' count from 2-3; the address is 4-7 and data starts at 10.
                    j = CInt("&H" & Mid(strLine, 2, 2))

                    If iLineCnt = 2 Then 'M3k
                        ' Record type 2 gives a segment base; times 16 it becomes the base that
                        ' later data records add to their 16-bit address.
                        dBinary_Fw_Ver = CULng("&H" & Mid(strLine, 10, 4)) * 16  '**** NOTE Hexadecimal characters for the upgrade files are just shifted left by 4 i.e. multiplied by 16.
                    ElseIf iLineCnt = 0 Then 'M5k/M6k
                        ' h is the absolute address of this data record: the base from the last
                        ' type 2 record plus its own address.
                        h = (CULng("&H" & Mid(strLine, 4, 4))) + dBinary_Fw_Ver  '*** For M3k type drives, the 5th/6th char's in 4th line combine with the 2 exra chars in the 2nd set in the first line to form a single character denoting model number. (shifted left by 4)
                        ' Only devices 5 and 6 take a type from a HEX file. For others
                        ' strFileDrvType stays empty and Load reports no file found.
                        If ANSI_Win(iComCt).Device = 6 Or ANSI_Win(iComCt).Device = 5 Then
                            If j = 4 Then
                                ' Only a 4-byte data record at one of these addresses holds the
                                ' version.
                                If h = 30576 Or dBinary_Fw_Ver = 65536 And h = 130912 Then   '65536 is the min. value of the Fw Ver once shifted
                                    ' Both 16-bit words are stored low byte first: data "05000C00"
                                    ' gives 5 and 12, so strRev = "5.012".
                                    lngAdd = CLng("&H0" & Mid(strLine, 12, 2) & Mid(strLine, 10, 2))
                                    strRev = lngAdd.ToString & "." & CLng("&H" & Mid(strLine, 16, 2) & Mid(strLine, 14, 2)).ToString.PadLeft(3, "0")

                                    strFirst = Mid(strRev, 1, 1)

                                    ' The first digit of strRev picks the file type. For "9" the
                                    ' next two digits decide, so "904.012" gives ASI.
                                    If strFirst = "1" Then
                                        If Mid(strRev, 1, 3) = "103" Then
                                            strFileDrvType = "MDI"
                                            strM3kDrvTyp = "3"
                                        Else
                                            strFileDrvType = ""
                                        End If
                                    ElseIf strFirst = "3" Then
                                        strFileDrvType = "MDI"
                                        strM3kDrvTyp = "3"
                                    ElseIf strFirst = "4" Then
                                        strFileDrvType = "ASI"
                                        strM3kDrvTyp = "4"
                                    ElseIf strFirst = "9" Then
                                        strSec = Mid(strRev, 2, 2)
                                        If strSec = "03" Then
                                            strFileDrvType = "MDI"
                                            strM3kDrvTyp = "3"
                                        ElseIf strSec = "04" Then
                                            strFileDrvType = "ASI"
                                            strM3kDrvTyp = "4"
                                        ElseIf strSec = "10" Then 'Changed this because motor type has turned to 1 instead of three for different sub models (particularly 3510)
                                            strFileDrvType = "MDI"
                                            strM3kDrvTyp = "3"
                                        ElseIf strSec = "11" Then 'Changed this because motor type has turned to 1 instead of three for different sub models (particularly 3510)
                                            strFileDrvType = "MDI"
                                            strM3kDrvTyp = "3"
                                        Else
                                            strFileDrvType = ""
                                            strM3kDrvTyp = ""
                                        End If

                                    Else
                                        strFileDrvType = ""
                                    End If
                                End If
                            End If
                        End If
                    End If

                    '*** Check for Motorola File Format (start with "S")
                ElseIf strTemp = "S" Then
                    '******* This is a M3000/M5000/M6000 Style file so initialize variables to missing defaults
                    iLineCnt = CInt("&H" & Mid(strLine, 2, 1))

                    ' Only S3 records are read: characters 5-12 are the 4-byte address and data
                    ' starts at 13.
                    If iLineCnt = 3 Then
                        j = CInt("&H" & Mid(strLine, 3, 2))
                        If Mid(strLine, 5, 8) = "FFFF7FB8" Then 'gets drive type
                            strFileDrvType = ""
                            For j = 0 To 4
                                ' The five data bytes at this address are ASCII, so 4C 4D 44 gives
                                ' "LMD".
                                strFileDrvType = strFileDrvType & Chr(CInt("&H" & Mid(strLine, 13 + (j * 2), 2)))
                            Next
                        ElseIf Mid(strLine, 5, 8) = "FFFF7FC0" Then 'gets version number
                            ' Same low-byte-first layout as the HEX branch.
                            lngAdd = CLng("&H" & Mid(strLine, 15, 2) & Mid(strLine, 13, 2))
                            strRev = lngAdd.ToString & "." & CLng("&H" & Mid(strLine, 19, 2) & Mid(strLine, 17, 2)).ToString.PadLeft(3, "0")
                        ElseIf Mid(strLine, 5, 8) = "FFFF7FB4" Then 'Gets custom version revision
                            ' FFFF here means no custom revision.
                            If Mid(strLine, 13, 4) = "FFFF" Then
                                strCurVer_Cus = ""
                            Else
                                strCurVer_Cus = CLng("&H" & Mid(strLine, 15, 2) & Mid(strLine, 13, 2)).ToString.PadLeft(3, "0")
                            End If
                        End If
                    End If
                End If
            Loop
        Catch ex As Exception
            ' The message is shown, but the file is still closed below and whatever was read so
            ' far is kept.
            MDMsgBox(ex.Message, MsgBoxStyle.OkOnly, "File Load Error", False, "")
        End Try
        '*
        '* Close Upgrade file
        '*
        Dim I_file(0) As Integer
        I_file(0) = iFileNum
        FileClose(I_file)
        '*
        strGetFileVersion = strRev

    End Function

    ''' <summary>
    '''This is the event code that handles the receipt of a socket receive
    ''' </summary>
    ''' <param name="bytComm"></param>
    Private Sub Winsock1_DataArrival(ByVal bytComm() As Byte) Handles WinSock.Receive
        '******************************************************************
        '*  On Arrival of Data - Make Receive Indicator flash
        '******************************************************************
        Dim bytData As Byte = bytComm(0)

        tsslRx.Text = "•"
        ' A first byte of &H92 marks a control frame and is never added to strComm. An index error
        ' from a short frame is ignored.
        If bytData = &H92 Then
            Try
                If bytComm(2) = AscW("O") And bytComm(3) = AscW("O") And bytComm(4) = AscW("B") Then
                    MsgBox("Ethernet unit is Cyber Security enabled and a password must be established before operation. See Ethernet Interface utility for details.", MsgBoxStyle.Critical, "Password not set")
                End If
            Catch ex As Exception

            End Try
        Else
            Do
                strComm = strComm & strByteArray_To_String(bytComm, 0)
                ' ReDim leaves a one-element array, so the loop body runs once per event.
                ReDim bytComm(0)
                Application.DoEvents()
            Loop While bytComm.Length > 1
        End If
    End Sub
    '**** Code to send command to Axis port - Changed to handle the TCPIP
    '***** WinSock NEW Code
    Private Sub Send_To_Comm(ByVal strData As String)
        ' Write errors are ignored here; a failed send shows up only as a missing reply in
        ' bSendComm.
        On Error Resume Next
        tsslTx.Text = "•"           '**** Flash Tx Indicator on Send
        If ANSI_Win(iComCt).TCPIPEnabled Then
            ' Same code page as spUpgrade.Encoding, so both links turn a string into the same
            ' bytes.
            WinSock.Send(System.Text.Encoding.GetEncoding(0).GetBytes(strData)) 'this directs the information to the winsock1_dataarrival
        Else
            spUpgrade.Write(strData)
        End If
        ' Every send pauses iUpgdTime after writing, so 1000 file lines at the 100 ms serial
        ' minimum take at least 100 s.
        Delay_MSec(iUpgdTime)               '*** FlashBoot to EPROM Wait added
    End Sub

    '*****************************************************************
    '* This routine sends the strData Command to Axis port
    '* It waits for Character(s) from the command back
    '* If received and not timed out then return TRUE
    '*****************************************************************
    Private Function bSendComm(ByVal strdata As String,
    ByVal bType As Boolean,
    Optional ByVal strWaitFor As String = vbCr,
    Optional ByVal iLen As Integer = 4,
    Optional ByVal iDelay As Integer = 3000) As Boolean
        Dim sTimer_Start As Double

        ' Every call waits up to 10 s; any iDelay passed in or defaulted is overwritten.
        iDelay = 10000      '** Changing timer delay as 3second was not enough
        ' DateAndTime.Timer counts seconds since midnight, so this is a time of day 10 s ahead.
        sTimer_Start = DateAndTime.Timer + (iDelay / 1000)
        Dim swWait As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        Dim bCryShown As Boolean = False
        bSendComm = False

        Send_To_Comm(strdata)
        Do While swWait.ElapsedMilliseconds < iDelay
            Application.DoEvents()
            ' Mono never raises DataReceived: the waiting bytes are read here as it would.
            If spUpgrade.IsOpen AndAlso spUpgrade.BytesToRead > 0 Then spUpgrade_DataReceived(spUpgrade, Nothing)
            ' No match is tried until iLen characters have arrived. The default 4 is the length of
            ' AckXonCrLf.
            If strComm.Length >= iLen Then
                ' The wait string can be anywhere in strComm, so callers clear strComm before each
                ' call.
                If InStr(strComm, strWaitFor, CompareMethod.Binary) <> 0 Then
                    bSendComm = True
                    Exit Function
                End If
                strMGdebug = strMGdebug & "bSendComm f(x)=  " & strComm & "  ; looking for= " & strWaitFor & vbCrLf
                '*** Check for error with drive
                If InStr(strComm, ":CRY", CompareMethod.Binary) <> 0 And Not bCryShown Then
                    bCryShown = True
                    MsgBox("bSendCom returns=  " & strComm & "  ; looking for= " & strWaitFor, vbCritical, "Debug C*Y")
                End If
            End If
        Loop
        bSendComm = False
    End Function

    ''' <summary>
    ''' True opens the selected link and False closes it; errors are shown here and not raised to
    ''' the caller.
    ''' </summary>
    Private Sub Connect_Comm(ByVal bConnect As Boolean)
        On Error Resume Next
        If bConnect Then                '**** Start the Com Port
            If ANSI_Win(iComCt).TCPIPEnabled Then     '*** TCPIP Connection
                '*** Only reconnect if not alreay connected
                '*** If reconnect when already connected it stops responses
                If spUpgrade.IsOpen = True Then
                    ' Closing the serial port leaves the socket as the only source feeding
                    ' strComm.
                    spUpgrade.Close()
                End If
                With WinSock
                    '****  Disconnect any active connection
                    .Disconnect(False)
                    '*** Bind to a local IP and ephemeral port.
                    EndPt = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(ANSI_Win(iComCt).NICIPAddress), 0)
                    .Bind(EndPt)
                    '*** Bind to the remote device. Port 503 is the telnet port
                    '*** used for LMD drives and 2211 for ASI (muxed Telnet 503/2211)
                    EndPt = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(ANSI_Win(iComCt).IPAddress), 503)
                    .Connect(EndPt)
                    .SynchronizingObject = Me
                    ' A fixed 2 s wait, then IsConnected decides.
                    Delay_MSec(2000)    '******  Give time to Connect
                    '***** See if you got it
                    If Not (.IsConnected) Then
                        MDMsgBox("Did not connect", vbExclamation, "", False, "")
                    Else
                        Send_To_Comm("}02:19")  'Send a ESC (ASCII 27) char
                        Delay_MSec(500)
                        '*** Clear the buffer after <cr>
                        strComm = strComm
                    End If
                End With
            Else                            '*** Serial Connection
                If spUpgrade.IsOpen = False Then
                    spUpgrade.Open()
                End If
            End If
            ' With Resume Next in force, an error raised above is reported here and the indicator
            ' timers still start.
            If Err.Number > 0 Then MsgBox(Err.Description)

            ' Timer2 and Timer3 clear the Rx and Tx dots on each tick, every 100 ms by default, so
            ' the dots flash.
            Timer2.Start()
            Timer3.Start()

        Else                            '**** Stop the Com Port
            If ANSI_Win(iComCt).TCPIPEnabled Then   '*** TCPIP Connection
                WinSock.Disconnect(False)           ' Not Reset the port
            Else                                    '*** Serial Connection
                If spUpgrade.IsOpen = True Then
                    spUpgrade.Close()
                End If
            End If
            '******* Stop the Activity Indicator Lights
            Timer2.Stop()
            Timer3.Stop()
        End If
        On Error GoTo 0
    End Sub

    '***************************************************
    '* This is a blocking delay routine which waits
    '* until the delay timer has ticked after
    '* a delay time of lMSec milliseconds
    '***************************************************
    Private Sub Delay_MSec(ByVal lMSec As Long)

        ' Zero or negative waits return at once, which also keeps a zero Interval away from
        ' Timer1.
        If lMSec > 0 Then
            bDelayDone = False
            Timer1.Interval = lMSec
            Timer1.Start()
            ' DoEvents lets clicks and data events run meanwhile, including a nested Delay_MSec.
            ' That call restarts Timer1 with its own interval, and both waits end on its single
            ' tick.
            Do While Not bDelayDone
                Application.DoEvents()
            Loop
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCancel.Click

        Timer1.Stop()
        bDelayDone = False
        Application.DoEvents()
        Connect_Comm(False)
        If btnUpgrade.Text <> "Connect" Then
            NT(iComCt).CTLt.Connect_Comm(True)
        End If
        Application.DoEvents()
        Me.Close()

    End Sub

    Private Sub cboTerminal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTerminal.SelectedIndexChanged
        iComCt = cboTerminal.SelectedIndex + 1
        '******************************************************
        '* Show the Version of the connected Drive
        '******************************************************
        If ANSI_Win(iComCt).Device = 1 Or ANSI_Win(iComCt).Device = 2 Or ANSI_Win(iComCt).Device = 3 Then
            Label3.Visible = True
            txtCurVer.Visible = True
        Else
            Label3.Visible = True
            txtCurVer.Visible = True
        End If
        '******************************************************
        ShowSettings()

    End Sub
    '***************************************************
    Private Sub ShowSettings()


        If ANSI_Win(iComCt).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iComCt).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iComCt).Port.ToString & " : " & Val(ANSI_Win(iComCt).Settings).ToString
        End If

    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnUpgrade.Click
        Dim strBtn As String

        strBtn = btnUpgrade.Text
        ' The button caption is the state. Connect or Retry connects, Upgrade sends the file,
        ' Abort sets bAbort, and Done resets the drive and closes. Captions must stay in step with
        ' these string tests.
        If strBtn = "Connect" OrElse strBtn = "Retry" Then
            btnUpgrade.Enabled = False
            If btnUpgrade.Text = "Connect" Then
                ' The terminal's own link is released so this form can open the port; the terminal
                ' gets it back at 939 and 987.
                If ANSI_Win(iComCt).Connected = True Then
                    NT(iComCt).CTLt.iInputMode = 1
                    NT(iComCt).CTLt.Send_To_Comm("ug 2956102" & vbCr, False)
                    Delay_MSec(1000)
                    NT(iComCt).CTLt.Connect_Comm(False)

                    If ANSI_Win(iComCt).TCPIPEnabled Then
                        Delay_MSec(2000)
                    Else
                        Delay_MSec(1000)
                    End If
                Else
                    MDMsgBox("Drive not Connected!" & vbCrLf _
                         & "Cancel Upgrade and Connect Drive.", vbExclamation, "Upgrading", False, "")
                    btnUpgrade.Enabled = False
                    ' The button stays disabled, leaving Cancel as the only way out.
                    Exit Sub
                End If
            End If

            If ((ANSI_Win(iComCt).Device <> 6) And (ANSI_Win(iComCt).Device <> 5)) And ANSI_Win(iComCt).TCPIPEnabled Then
                '***  Default is TCPIP does not need to set the ComPort to 19200
                '***  NOTE Do not want to use Com Setting of 19200 because
                '***   a Rescue does a Capture of Drive Parameters to Laptop
                '***   Then the User configures the HHC
                '***   So user would have to set Com Port Back to what was used
                '***  Default is RS 232 which requires PowerUp with 19200 for 1 minute
            Else
                MDMsgBox("Cycle Power on Drive!" & vbCrLf & "Then Press OK", vbExclamation, "Upgrading", False, "")
            End If

            '***   Needed for Some TCPIP units

            Me.UseWaitCursor = True
            ' Wait after the power cycle before connecting: 10 s on TCP, 1 s on serial.
            If ANSI_Win(iComCt).TCPIPEnabled Then
                Delay_MSec(10000)    '******  Give time to Connect
            Else
                Delay_MSec(1000)
            End If
            Me.UseWaitCursor = False

            '********************
            '*   Try Connect
            If Not bUpgrade_Connect() Then
                Connect_Comm(False)
                ' Zero means the drive did not answer, so Retry is offered. Nonzero means it
                ' answered but rejected the file, so the form closes.
                If iUpgradeConnectFlt = 0 Then
                    btnUpgrade.Text = "Retry"
                Else
                    MDMsgBox("Incorrect File for the Drive Type", vbCritical, "Upgrade Fault", False, "")
                    NT(iComCt).CTLt.Connect_Comm(True)
                    Me.Close()
                End If
            End If

            btnUpgrade.Enabled = True

        ElseIf strBtn = "Upgrade" Then  '***  Upgrade
            btnUpgrade.Enabled = False
            Me.Focus()
            Application.DoEvents()
            If bUpgrade() Then     '***  Here we do the Upgrade
                btnUpgrade.Text = "Done"
            Else
                btnUpgrade.Text = "Retry"
                btnUpgrade.Enabled = True
                Connect_Comm(False)
            End If
            Me.Focus()
        ElseIf strBtn = "Abort" Then
            ' The send loop tests bAbort before each line, so the current line finishes first.
            bAbort = True
        ElseIf strBtn = "Done" Then
            btnUpgrade.Enabled = False
            btnCancel.Enabled = False
            If ANSI_Win(iComCt).TCPIPEnabled Then       '**** Reset Motion Unit if TCPIP
                'Comm Mode 0
                Send_To_Comm("}02:11")  'Send a ESC (ASCII 27) char
                Delay_MSec(500)
                Connect_Comm(False)
                Delay_MSec(1000)
                MDMsgBox("Cycle Power on Drive!" & vbCrLf & "Then Press OK", vbExclamation, "Upgrading", False, "")
                '***   Needed for Some TCPIP unit (Driver does not reset properly)
                Me.UseWaitCursor = True
                If ANSI_Win(iComCt).TCPIPEnabled Then
                    Delay_MSec(10000)    '******  Give time to Connect
                Else
                    Delay_MSec(1000)
                End If
                Me.UseWaitCursor = False
            Else                                    '**** Exit Dialog box for RS232 Connection
                Send_To_Comm(Chr(3))            'Send a Control+C char
                Delay_MSec(200)
                Connect_Comm(False)
                Delay_MSec(1000)
                '*** NO need for Power cycle because Drives comdata = 19200, however
                '*** but it could be any baudrate depending on strategy
            End If

            ' Hands the connection back to the terminal before closing.
            NT(iComCt).CTLt.Connect_Comm(True)
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sends the loaded file, returning True when bError stays False. It blocks while pumping
    ''' messages, so an Abort click is still seen.
    ''' </summary>
    Private Function bUpgrade() As Boolean
        Dim iCnt As Integer
        Dim iCheckSum As Integer
        Dim i As Integer
        Dim bOnceOff As Boolean
        Dim bError As Boolean
        Dim sTimer_Start As Single
        Dim iExpected As Integer
        Dim iMotor_Cur As Integer
        ' This local hides the field of the same name; only this one is set by the end records
        ' below and ends the loop.
        Dim bUpgd_OK As Boolean = False
        Dim strCurrentLine As String
        Dim strNewCksm_Line As String
        Dim strCheckSumLine As String = ""
        Dim bDummy As Boolean = False
        Dim lngAdrs As ULong
        Dim intAdr As Integer
        Dim intCount As Integer
        Dim strLineString As String
        Dim intRecordType As Integer
        Dim i_Return_Nbr As Integer
        Dim intDataLength As Integer
        Dim i_recd_type As Integer
        Dim k As Integer
        Dim lngLineAddress As ULong
        Try
            bUpgrade = False
            bError = False
            bAbort = False
            bOnceOff = False

            btnCancel.Enabled = False

            Delay_MSec(500)

            strComm = ""
            '*** Newest revision of code will automatically erase the EEPROM

            If bSendComm("::e" & vbCr, bDummy, AckXonCrLf) Then   '*** Old M3k drives don't have response
                '******************************************
                '* Erase the Program area of the Eprom
                '******************************************
                Select Case ANSI_Win(iComCt).Device
                    Case 1, 2, 3, 4
                        '*** This Erase ver 4.?? Applications
                        '*** Erase Just the Program area not the AMP area
                        Delay_MSec(500)
                        strComm = ""
                        ' Devices 1 to 4 also need the program area erased. No ACK sets bError,
                        ' and no file line is sent.
                        If bSendComm("::E26,33" & vbCr, bDummy, AckXonCrLf) Then
                            bError = False
                        Else
                            '******* Check if RS485 M3000 Device
                            bError = True
                        End If
                    Case 5, 6
                        '*** Do nothing nothing
                        '*** The Code automatically Deletes Eerom as it is being upgraded
                    Case 7
                End Select

                If bError = False Then

                    btnUpgrade.Text = "Abort"
                    btnUpgrade.Enabled = True
                    If bFactory = True Then sTimer_Start = DateAndTime.Timer

                    '******  Read in two lines for erase function ******
                    Select Case ANSI_Win(iComCt).Device
                        Case 1, 2, 3, 4
                            ' i_recd_type is the most following lines that may be folded into one
                            ' S3 line. 1 turns merging off, and 6 sends up to seven file lines as
                            ' one.
                            If sBootVer > 5.001 And sBootVer < 6 Then        'This is now triggered with new LMDMT boot ver. 5, it must be less than 6
                                i_recd_type = 6
                            Else
                                i_recd_type = 1
                            End If
                        Case 5, 6
                            i_recd_type = 1
                        Case 7
                            i_recd_type = 1
                    End Select

                    k = 0
                    Do While k < sFileLineCt And Not bAbort And Not bError And Not bUpgd_OK    '*** NOTE: can change later if needed to set up for multiple lines of Addr Cont including 85 and 84 (21 line and 20 line)
                        k = k + 1
                        strLineString = strLineArray(k)
                        If Mid(strLineString, 1, 1) = "S" Then 'Motorola format is being used for this device.
                            i_Return_Nbr = CInt(Mid(strLineString, 2, 1))
                            ' iCheckSum holds the record's count field (characters 3 and 4), not
                            ' its checksum.
                            iCheckSum = CInt("&H" & Mid(strLineString, 3, 2))

                            If i_Return_Nbr = 3 Then    '*** This is the normal record type for data

                                If i_recd_type > 1 Then
                                    lngLineAddress = CULng("&H" & Mid(strLineString, 5, 8))
                                    ' The checksum is dropped here and recomputed after merging,
                                    ' since appended data changes it.
                                    strLineString = Mid(strLineString, 1, strLineString.Length - 2)    'take off checksum for now

                                    '************* Add in the bytes in the line from the file that have the appropriate address ***********
                                    intCount = 0
                                    ' A count of 21 is 4 address bytes, 16 data bytes and 1
                                    ' checksum byte, so only full 16-byte lines take part in
                                    ' merging.
                                    If iCheckSum = 21 Then      '*** Read the other file lines to check for data to be added here *** Each CheckSum = 21 line equal numbytes + 16 per line
                                        For i = 1 To i_recd_type
                                            lngLineAddress = lngLineAddress + &H10
                                            strNewCksm_Line = strLineArray(k + 1)   'next line with new cksm
                                            intRecordType = CInt(Mid(strNewCksm_Line, 2, 1))
                                            intAdr = CInt("&H" & Mid(strNewCksm_Line, 3, 2))
                                            lngAdrs = CULng("&H" & Mid(strNewCksm_Line, 5, 8))
                                            ' The next line is merged only if it is also a full S3
                                            ' line whose address is exactly 16 above the last one.
                                            ' The first line that breaks the run is sent on its
                                            ' own in the next pass.
                                            If (intRecordType = 3) And (intAdr = 21) And (lngAdrs = lngLineAddress) Then   '*** This line fits criteria to  add data
                                                k = k + 1
                                                ' Characters from 13 on, minus the last two, are the
                                                ' next line's data without its header and checksum.
                                                strLineString = strLineString & Mid(strNewCksm_Line, 13, (strNewCksm_Line.Length - 14))   '*** Tack on the actual data

                                                ' Rewrites the count field for the merged line: 21
                                                ' plus 16 per appended line. Two appended lines give
                                                ' 53, written as "35".
                                                strLineString = Mid(strLineString, 1, 2) & Hex(21 + (16 * i)).PadLeft(2, "0") & Mid(strLineString, 5)

                                            Else    '*** This line does not fit criteria to add data and instead is another normal line.
                                                Exit For
                                            End If

                                        Next
                                    End If
                                    ' Starting at character 3 skips the "S3" prefix, so the sum
                                    ' covers count, address and data but not the dropped checksum.
                                    For i = 3 To strLineString.Length Step 2
                                        intDataLength = CInt("&H" & Mid(strLineString, i, 2))
                                        intCount = intCount + intDataLength
                                    Next
                                    ' S-record checksum: add every byte from the count field
                                    ' through the data, keep the low byte and take its ones'
                                    ' complement. For example, a sum whose low byte is &H3A gives
                                    ' Hex(-58 - 1) = "FFFFFFC5", and the last two digits "C5"
                                    ' equal &HFF - &H3A.
                                    strLineString = strLineString & Strings.Right("00" & Hex(-(intCount Mod 256) - 1), 2)
                                End If
                            ElseIf i_Return_Nbr = 7 Then
                                ' S7 is the end record. The line is still sent below, then the
                                ' loop ends with success.
                                bUpgd_OK = True
                            End If
                        End If
                        tsslProgressBar.Value = 100 * (k / sFileLineCt)
                        tsslProgressBar.ToolTipText = Format(100 * (k / sFileLineCt), "0.0") & "% Complete"
                        If bFactory = True Then
                            tsslProgressBar.ToolTipText = tsslProgressBar.ToolTipText & " : " & CInt(DateAndTime.Timer - sTimer_Start).ToString & " Secs"
                        End If

                        '****************************************
                        '* Send Line of Motorola File to Drive
                        strCurrentLine = Mid(strLineString, 1, 1)

                        ' Intel HEX lines are sent only when the record type is below 3 (Val reads
                        ' the two digits as decimal). A line whose count field is 0 is taken as
                        ' the end of the file.
                        If strCurrentLine = ":" Then
                            iExpected = CInt(Val(Mid(strLineString, 8, 2)))
                            iMotor_Cur = 3
                            If Val("&H0" & Mid(strLineString, 2, 2)) = 0 Then   '*** This is End of File command when = 0
                                bUpgd_OK = True
                            End If
                        ElseIf strCurrentLine = "S" Then
                            ' S-record lines S0 to S7 are sent, S8 and S9 are not. A line starting
                            ' with neither ":" nor "S" keeps the previous line's iExpected and
                            ' iMotor_Cur, and is sent whenever that line was.
                            iExpected = CInt(Val(Mid(strLineString, 2, 1)))
                            iMotor_Cur = &H8
                        End If
                        System.Windows.Forms.Application.DoEvents()

                        iCnt = 1
                        bOnceOff = False
                        If iExpected < iMotor_Cur Then
                            Do
                                ' Cleared before every try, since bSendComm matches the reply
                                ' anywhere in strComm and an earlier ACK would otherwise count.
                                strComm = ""
                                ' Or evaluates every operand, so the end record is still sent and
                                ' waited on, but its reply no longer decides success because
                                ' bUpgd_OK is already True.
                                If bSendComm(strLineString & vbCr, bUDP, AckXonCrLf) Or (iExpected >= iMotor_Cur) Or bUpgd_OK Then
                                    iCnt = 0
                                    Exit Do
                                Else
                                    ' Three sends in all: one try and two retries. After the third
                                    ' miss, bError stops the whole upgrade. With bSendComm waiting
                                    ' 10 s each time, a line the drive never answers costs about
                                    ' 30 s first.
                                    If iCnt < 3 Then
                                        iCnt = iCnt + 1
                                    Else
                                        bError = True
                                        Exit Do
                                    End If
                                End If
                            Loop While bError = False
                        End If
                        ' Reaching the end record clears any error from its own send.
                        If bUpgd_OK = True Then
                            bError = False
                            Exit Do
                        End If
                    Loop
                    If bAbort And Not bUpgd_OK Then bError = True
                End If
            Else
                bError = True
            End If
        Catch ex As Exception
            MDMsgBox(ex.Message, MsgBoxStyle.OkOnly, "Erase Error", False, "")
            bError = True
        End Try

        ' Runs on every path, including after the Catch, so Cancel is re-enabled and the
        ' indicators cleared.
        btnCancel.Enabled = True
        '*** Stop all the Timers
        Timer4.Stop()
        Delay_MSec(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = ""
        tsslTx.Text = ""
        If bError = False Then bUpgrade = True
    End Function

    ''' <summary>
    ''' Opens the link and steps through the boot handshake. On success it reads the boot version,
    ''' firmware version and serial number, and sets the button to Upgrade.
    ''' </summary>
    Private Function bUpgrade_Connect() As Boolean
        Dim bFound As Boolean = False
        Dim strWaitFor As String
        Dim bySubResp As Byte
        Dim bDummy As Boolean = False
        Dim sVer As Single
        Dim sTmp As Single
        Dim strDataSet As String

        '******************************************
        '* Open the Axis Comm Port or TCPIP socket
        '******************************************
        If ANSI_Win(iComCt).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iComCt).IPAddress
        Else
            ' The baud rate stays at the 19200 set in the designer, which the label shows.
            spUpgrade.PortName = "Com" & ANSI_Win(iComCt).Port.ToString
            tsslPortSettings.Text = ANSI_Win(iComCt).Port.ToString & " : " & "19200"
        End If


        Application.DoEvents()
        Connect_Comm(True)
        strComm = ""
        ' Waits for "$" with iLen 1, since the reply can be that single character.
        If bSendComm(Chr(&H3), bDummy, "$", 1) Then      'Send Ctrl+C to stop a streaming Address
            If InStr(strComm, "$", CompareMethod.Binary) > 0 Then
                strComm = ""
                ' Each step runs only if the previous one was answered. A miss logs to strMGdebug
                ' and returns False, leaving iUpgradeConnectFlt as it was.
                If bSendComm(":VELLENOInc" & vbCr, bDummy, AckXonCrLf) Then
                    strComm = ""
                    If bSendComm("::c" & vbCr, bDummy, AckXonCrLf) Then
                        sBootVer = 0.0
                        If Mid(strComm, 5, 8) <> "FFFFFFFF" Then
                            If ANSI_Win(iComCt).TCPIPEnabled Then
                                ' Two 16-bit hex fields give major and minor: "0005" and "0002"
                                ' give "5.002", which Val reads with a dot whatever the culture.
                                ' FFFFFFFF leaves sBootVer at 0.
                                strDataSet = Val("&H" & Mid(strComm, 5, 4)).ToString & "." & Val("&H" & Mid(strComm, 9, 4)).ToString.PadLeft(3, "0")
                                sBootVer = Val(strDataSet)
                            Else
                                If ANSI_Win(iComCt).Device = 1 Or ANSI_Win(iComCt).Device = 2 Or ANSI_Win(iComCt).Device = 3 Or ANSI_Win(iComCt).Device = 4 Then
                                    strDataSet = Val("&H" & Mid(strComm, 5, 4)).ToString & "." & Val("&H" & Mid(strComm, 9, 4)).ToString.PadLeft(3, "0")
                                    sBootVer = Val(strDataSet)
                                Else
                                    strDataSet = Val("&H" & Mid(strComm, 5, 4)).ToString & "." & Val("&H" & Mid(strComm, 9, 4)).ToString.PadLeft(3, "0")
                                    sBootVer = Val(strDataSet)
                                End If
                            End If
                        End If
                        bFound = True
                        ' Bounds sit halfway between thousandths so Single rounding cannot move a
                        ' version across them; this range holds 5.003 only.
                        If sBootVer > 5.0025 And sBootVer < 5.004 Then
                            '******* Check for MDI LMDxMT drive
                            If Mid(strFileDrvType, 1, 3) <> "LMM" Then          'LMDxMT or LMxMT drives types are only ones to operate in this range
                                bFound = False
                                iUpgradeConnectFlt = 1
                            End If
                        ElseIf sBootVer > 5.001 And sBootVer < 5.0025 Then
                            '**** M2000/M3000/5000/M6000 use '5.001'
                            '*** For upgrade these drives have different format files than 5.002 (LMDxMT) and above
                            '*** IF MDxxM,ADMxM, LMDxP etc. = 5.00x < 5.002
                            '***  Meaning mdi5000, m34kam, m36kxp or m5000 style upgrade file
                            If (Mid(strFileDrvType, 5, 1) <> "M") And (Mid(strFileDrvType, 5, 1) <> "P") Then
                                bFound = False
                                iUpgradeConnectFlt = 1
                                strMGdebug = strMGdebug & "bUpgrade_Connect: sBootVer incorrect, result= " & sBootVer.ToString & vbCrLf
                            End If
                        End If

                        If bFound Then
                            '*** Now check the Verion of the Upgrade Motorola file
                            '*** sBootVer <= 5.1 (M2000/3000,M5000/6000 M3k RS 485) or
                            '***   sBootVer >= 5.5 (M34k/M38k, LMDxP) must have GetFileVersion
                            '*** Only the LMDxMT 5.2 code uses erase all of Eeerpom
                            bFound = False
                            strComm = ""
                            strWaitFor = "::v"
                            If bSendComm(strWaitFor & vbCr, bDummy, AckXonCrLf) Then    'Get bootup version - should be 5.01 or higher
                                txtCurVer.Text = ""
                                If Mid(strComm, 5, 8) <> "FFFFFFFF" Then
                                    If ANSI_Win(iComCt).TCPIPEnabled Then
                                        sTmp = sBinary_2_Text(strComm)
                                        If sTmp = 0 Then
                                            txtCurVer.Text = ""
                                        Else
                                            txtCurVer.Text = Format(sTmp, "0.000")
                                        End If
                                    Else
                                        sTmp = sBinary_2_Text(strComm)
                                        If sTmp = 0 Then
                                            txtCurVer.Text = ""
                                        Else
                                            txtCurVer.Text = Format(sTmp, "0.000")
                                        End If
                                    End If
                                End If
                                strComm = ""
                                '*** Read the serial Number
                                If bSendComm("::s" & vbCr, bDummy, AckXonCrLf) Then    'Get Serial Number
                                    txtSN.Text = ""
                                    If strComm.Length > 5 Then
                                        ' The text runs to the end of the reply: the ACK XON CR LF waited for is not the serial's.
                                        txtSN.Text = Mid(strComm, InStr(strComm, ":s", CompareMethod.Binary) + 4, strComm.Length - 5).Replace(AckXonCrLf, "")
                                    End If
                                    btnUpgrade.Text = "Upgrade"
                                    bFound = True
                                Else
                                    strMGdebug = strMGdebug & "bUpgrade_Connect: '::S' not ACK, result= " & strComm & vbCrLf
                                End If

                                '*** if MDXM/MDXMT drive then must be START comm Mode 3 not 0 because iLine Addres erase needs strComm mode 3
                                '*** Start Comm Mode 0 can be tested for M01 Code Version 7 or higher
                                '*** Start Comm Mode 3 can be tested for M2 and M3 Code Version 7 or higher
                                sVer = Val(txtNewVer.Text)
                                If (sVer >= 7.0 And sVer < 8.0) Or (sVer >= 907 And sVer < 908) Then
                                    strComm = ""
                                    If bSendComm("::o" & vbCr, bDummy, AckXonCrLf) Then    'Get bytopt1, Bit3 b0008 as byte 4
                                        bySubResp = Asc(Mid(strComm, InStr(strComm, ":o", CompareMethod.Binary) + 4, 1))
                                        ' Bit &H10 of the character four past ":o" marks the drive
                                        ' as unfit for this file.
                                        If bySubResp And &H10 Then
                                            bFound = False
                                            iUpgradeConnectFlt = 1
                                        Else
                                            strMGdebug = strMGdebug & "bUpgrade_Connect: bytOpt1 AND 16 <> 0 fault, result= " & bySubResp.ToString & vbCrLf
                                        End If
                                    End If
                                End If
                            Else
                                strMGdebug = strMGdebug & "bUpgrade_Connect: '::v' not ACK, result= " & strComm & vbCrLf
                            End If
                        End If
                    Else
                        strMGdebug = strMGdebug & "bUpgrade_Connect: '::c' not ACK, result= " & strComm & vbCrLf
                    End If
                Else
                    strMGdebug = strMGdebug & "bUpgrade_Connect: 'IMSinc' not ACK, result= " & strComm & vbCrLf
                End If
            End If
        Else
            strMGdebug = strMGdebug & "bUpgrade_Connect: '$' not found, result= " & strComm & vbCrLf
        End If

        tsslRx.Text = ""
        tsslTx.Text = ""


        bUpgrade_Connect = bFound

    End Function

    '*** Changed from strByte_2_SP which was charArray to fl_Point to determine
    '*** Convert 4 bytes to sVer Hexidecimal to Decimal format Integer part only
    Private Function sBinary_2_Text(Optional ByVal strBinary As String = "") As Single
        ' Bytes 5-6 are the whole part and 7-8 the thousandths, both low byte first: 5, 0, 12, 0
        ' gives 5.012. Any byte of &HFF returns 0, which callers show as blank.
        Dim JBP As Long
        Dim Fract As Long
        Dim i_ver_result As Single
        Dim strTmp As String = ""

        i_ver_result = 0

        If strBinary.Length = 0 Then
            '** Only conver if between 000 and n.254 (&HFF, 255 is not active/valid #)
            If bytCom(4) < &HFF Then
                JBP = bytCom(4)
                If bytCom(5) < &HFF Then
                    JBP = JBP + (bytCom(5) * 256)
                    If bytCom(6) < &HFF Then
                        Fract = bytCom(6)
                        If bytCom(7) < &HFF Then
                            Fract = Fract + (bytCom(7) * 256)
                            i_ver_result = JBP + (Fract / 1000)
                        End If
                    End If
                End If
            End If
        Else
            '** Only convert strBinary if between 000 and n.254 (&HFF, 255 is not active/valid #)
            If Asc(Mid(strBinary, 5, 1)) < &HFF Then
                JBP = Asc(Mid(strBinary, 5, 1))
                If Asc(Mid(strBinary, 6, 1)) < &HFF Then
                    JBP = JBP + (Asc(Mid(strBinary, 6, 1)) * 256)
                    If Asc(Mid(strBinary, 7, 1)) < &HFF Then
                        Fract = Asc(Mid(strBinary, 7, 1))
                        If Asc(Mid(strBinary, 8, 1)) < &HFF Then
                            Fract = Fract + (Asc(Mid(strBinary, 8, 1)) * 256)
                            i_ver_result = JBP + (Fract / 1000)
                        End If
                    End If
                End If
            End If
        End If
        sBinary_2_Text = i_ver_result
    End Function

    ''' <summary>
    ''' Stopping here makes each wait one-shot; this tick is what ends the Delay_MSec loop.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        bDelayDone = True

    End Sub

    Private Sub Write_RX(ByVal strMsg As String)
        ' Marshals to the UI thread when called from another thread; Timer2 ticks already run on
        ' it.
        If StatusStrip1.InvokeRequired Then
            Dim x As New WriteRXDelegate(AddressOf Write_RX)
            Invoke(x, New Object() {strMsg})
        Else
            tsslRx.Text = strMsg
        End If

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Write_RX("")
    End Sub

    Private Sub Write_TX(ByVal strMsg As String)
        If StatusStrip1.InvokeRequired Then
            Dim x As New WriteTXDelegate(AddressOf Write_TX)
            Invoke(x, New Object() {strMsg})
        Else
            tsslTx.Text = strMsg
        End If

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Write_TX("")
    End Sub

    Private Sub spUpgrade_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles spUpgrade.DataReceived
        Dim strData As String
        '******************************************************************
        '*  On Arrival of Data - Make Receive Indicator flash
        '******************************************************************
        Try
            If spUpgrade.IsOpen = True Then        '*** Check still Connected to avoid error
                tsslRx.Text = "•"
                ' IsOpen is rechecked on each pass because Connect_Comm can close the port while
                ' data is being read.
                Do While spUpgrade.IsOpen = True And spUpgrade.BytesToRead > 0
                    ' ReadExisting decodes with the code page set in Load.
                    strData = spUpgrade.ReadExisting()
                    Me.BeginInvoke(New WriteRXDelegate(AddressOf Append_Comm), strData)
                    If spUpgrade.IsOpen = False Then
                        Exit Do
                    End If
                Loop
            End If
        Catch ex As Exception
            '*** Exit Try Loop if Exception Error
        End Try
    End Sub

    Private Sub Append_Comm(ByVal strMsg As String)
        strComm = strComm & strMsg
    End Sub

    '***********************************************
    '* Reports a Serial Port Error Received Event
    '***********************************************
    Private Sub spUpgrade_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles spUpgrade.ErrorReceived
        If Err.Number > 0 Then
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        bTimedOut = True
        Timer4.Stop()
    End Sub
End Class
