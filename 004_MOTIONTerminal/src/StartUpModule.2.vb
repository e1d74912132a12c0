' Reads the application's startup paths and command-line switches into shared module-level flags
' and file names. It also provides a file-dialog helper that stores the chosen path in one of
' those shared variables. drGet_File reads bFactory, which GetCommandLineSettings sets, and both
' routines overwrite strUser_Dir. drGet_File returns Yes when a path was stored, No when a
' selection was rejected, and Cancel otherwise. Callers read the chosen path from the shared
' variable that iDest selects, not from the return value.
Option Strict Off
Option Explicit On

Imports RichTextBoxEx
Imports System
Imports System.Drawing.Color
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Xml.Serialization
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Module StartUpModule

    ''' <summary>
    ''' bSetup is False while this routine runs and is set True at its end, after every path and
    ''' flag has been assigned.
    ''' </summary>
    Friend Sub GetCommandLineSettings()
        ' With Resume Next, a failing statement is skipped and execution carries on, so bSetup
        ' still becomes True even if a folder cannot be created or a file lookup fails.
        On Error Resume Next

        ''Get Command Line Settings''
        bSetup = False
        strVersion = My.Application.Info.Version.ToString
        strApp_Dir = My.Application.Info.DirectoryPath
        strStart_Dir = My.Application.GetEnvironmentVariable("APPDATA")

        ' Err keeps the last error raised so far, so this message can only report a failure in the
        ' version, directory or environment lookups above; later failures go unreported.
        If Err.Number > 0 Then
            MsgBox(Err.Description, , "error")
        End If

        ' The per-user application-data subfolder holds the settings file. It is created when
        ' absent so that later reads and writes of that file have a folder.
        strStart_Dir = strStart_Dir & "\Calraro VELLENO\Motion Terminal"
        If Not FileIO.FileSystem.DirectoryExists(strStart_Dir) Then
            FileIO.FileSystem.CreateDirectory(strStart_Dir)
        End If

        ' This is only the default user folder. A -U argument below replaces it, and so does the
        ' folder of any file picked through drGet_File.
        strUser_Dir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        strUser_Dir = strUser_Dir & "\Calraro VELLENO\Motion Terminal"
        If Not FileIO.FileSystem.DirectoryExists(strUser_Dir) Then
            FileIO.FileSystem.CreateDirectory(strUser_Dir)
        End If

        bFactory = False
        bME = False
        With My.Application
            Dim iCommandLine As Short
            Dim FInfo As FileInfo

            Dim LA As Short = .CommandLineArgs.Count
            ' The .ltmX settings name is kept when that file exists in the start folder. Otherwise
            ' the .ltm name is used even if that file is missing. A file-name argument below
            ' overrides both.
            strINI_FileName = strStart_Dir & "\VELLENO_Terminal.ltmX"   ''OBSOLETE
            If Not System.IO.File.Exists(strINI_FileName) Then ''OBSOLETE
                strINI_FileName = strStart_Dir & "\VELLENO_Terminal.ltm"
            End If
            ' S-curves default to on, and no switch in this loop turns them off.
            bSCurves = True
            If LA > 0 Then
                For iCommandLine = 0 To LA - 1
                    ' Switches are matched on their first two characters, case-sensitively, so -B
                    ' and -b differ. Longer switches such as -me, -SEM, -SCT, -LC and -udp must
                    ' then match in full. A variant with a known prefix but different text, such
                    ' as -SXY, is ignored rather than treated as a file name.
                    Select Case Mid(.CommandLineArgs(iCommandLine), 1, 2)
                        Case "-B"
                            bBottler = True
                        Case "-c"
                            bCAN_Enabled = True
                        Case "-d"
                            bDebug = True
                        Case "-f"
                            bFactory = True
                        Case "-m"
                            If .CommandLineArgs(iCommandLine) = "-me" Then
                                bME = True
                            End If
                        Case "-S"
                            Select Case .CommandLineArgs(iCommandLine)
                                Case "-SEM"
                                    bStandAlone = True
                                Case "-SCT"
                                    bTweaks = True
                            End Select
                        Case "-L"
                            If .CommandLineArgs(iCommandLine) = "-LC" Then
                                bLineCharCT = True
                            End If
                        Case "-T"
                            bTest = True
                        Case "-U"
                            ' The text after the first two characters becomes the user folder, so
                            ' -UD:\Work gives D:\Work. The argument must be longer than three
                            ' characters, so a one-character value such as -UX is ignored.
                            If .CommandLineArgs(iCommandLine).Length > 3 Then
                                strUser_Dir = Mid(.CommandLineArgs(iCommandLine), 3)
                            End If
                        Case "-u"
                            If .CommandLineArgs(iCommandLine) = "-udp" Then
                                bUDP = True
                            End If
                        Case "-s"
                            bSPI_Enabled = True
                        Case Else
                            ' Any other argument is a settings file name. Without a colon it is
                            ' placed in the start folder, so plant.ltm becomes the start folder
                            ' plus \plant.ltm. With a colon it is taken as a full path, and
                            ' strStart_Dir moves to that file's folder. When several such
                            ' arguments appear, the last one wins.
                            If InStr(1, .CommandLineArgs(iCommandLine), ":") = 0 Then
                                strINI_FileName = strStart_Dir & "\" & .CommandLineArgs(iCommandLine)
                            Else
                                strINI_FileName = .CommandLineArgs(iCommandLine)
                                FInfo = My.Computer.FileSystem.GetFileInfo(strINI_FileName)
                                strStart_Dir = FInfo.DirectoryName
                            End If
                    End Select
                Next
            End If
        End With
        bSetup = True
        On Error GoTo 0
    End Sub

    'file open save dialog result function
    Friend Function drGet_File(ByVal iMode As Integer, ByVal iDest As Integer, ByVal strFileName As String) As DialogResult

        ' iMode 1 or 3 shows the save dialog, and any other value shows the open dialog. iDest
        ' picks the shared variable that receives the path. An iDest of zero or less stores
        ' nothing and leaves the result Cancel.
        Dim drResult As DialogResult = DialogResult.Cancel
        ' dg is declared as Object and late-bound under Option Strict Off, so one variable can
        ' hold either dialog and its members are resolved at run time.
        Dim dg As Object

        drGet_File = DialogResult.Cancel

        With frmVELLENOTerminal
            ''''''''''''''''''''
            'setup display here
            ''''''''''''''''''''
            If iMode = 1 Then   ''save drive file from editor or file folders
                SetupDialog(.sfdEditor, iDest, strFileName)
                dg = .sfdEditor
                drResult = dg.showdialog
            ElseIf iMode = 3 Then   ''save preference file
                SetupDialog(.sfdEditor, iDest, strFileName)
                dg = .sfdEditor
                drResult = dg.showdialog
            Else
                '''open file
                SetupDialog(.ofdEditor, iDest, strFileName)
                dg = .ofdEditor
                ' Only the open dialog is told to reject missing folders and files before it
                ' returns OK.
                dg.CheckPathExists = True
                dg.CheckFileExists = True
                drResult = dg.showdialog
            End If
        End With

        If drResult = DialogResult.OK Then

            If Not IsNothing(dg.FileName) Then

                If dg.filename.length > 0 Then

                    ' The save modes, 1 and 3, accept a name that does not exist yet. The open
                    ' mode also requires the file to be present at this point.
                    If System.IO.File.Exists(dg.filename) Or iMode = 1 Or iMode = 3 Then

                        Dim FileDirectory As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(dg.FileName)
                        ' The chosen file's folder becomes strUser_Dir whatever iDest is,
                        ' including when nothing else is stored.
                        strUser_Dir = FileDirectory.DirectoryName
                        If iDest > 0 Then
                            If Len(dg.FileName) > 0 Then
                                ' Yes is set before the switch. Only the upgrade case (iDest 4)
                                ' can change it to No, when the file does not suit the active
                                ' device.
                                drGet_File = DialogResult.Yes
                                Select Case iDest
                                    Case 7
                                        strSrcDestFile = dg.FileName
                                    Case 5
                                        Doc_Win(iActiveDoc).Name = dg.FileName
                                    Case 6  ''new file
                                        strNewFileName = dg.FileName
                                    Case 2  ''comm file
                                        strCOMM_FileName = dg.FileName
                                    Case 1  ''capture file
                                        strCAPT_FileName = dg.FileName
                                    Case 4
                                        ' In factory mode any upgrade file is accepted without
                                        ' checking its name or extension.
                                        If bFactory Then 'factory not matching fields
                                            strUpgd_File = dg.FileName
                                        Else
                                            ' Outside factory mode, the file name must start with
                                            ' the prefix expected for the active channel's device
                                            ' type and carry one of that device's allowed
                                            ' extensions. The prefix comparison is case-sensitive,
                                            ' while extensions are compared in upper case. For
                                            ' example, for LYNX a name with the expected prefix
                                            ' ending in .lmd passes. A name with another prefix
                                            ' returns No and leaves strUpgd_File as it was.
                                            Select Case ANSI_Win(iActiveCom).Device
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.LYNX  ''LMDxM
                                                    If Mid(FileDirectory.Name, 1, 5) = "LMDxM" And _
                                                        (FileDirectory.Extension.ToUpper = ".SEM" Or FileDirectory.Extension.ToUpper = ".LMD") Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.MD  ''LMMxM
                                                    If Mid(FileDirectory.Name, 1, 5) = "LMMxM" And _
                                                        (FileDirectory.Extension.ToUpper = ".SEM" Or FileDirectory.Extension.ToUpper = ".LMM") Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.MA  ''LMDAM
                                                    If Mid(FileDirectory.Name, 1, 5) = "LMDAM" And _
                                                        (FileDirectory.Extension.ToUpper = ".SEM" Or FileDirectory.Extension.ToUpper = ".LMD") Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.PK  ''LMDxP
                                                    If Mid(FileDirectory.Name, 1, 5) = "LMDxP" And _
                                                        (FileDirectory.Extension.ToUpper = ".SEM" Or FileDirectory.Extension.ToUpper = ".LMD") Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                ' ModX and ASI check a three-character prefix and
                                                ' accept only the .VELLENO extension, with no .SEM
                                                ' alternative.
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.ModX  ''MDIxxxx
                                                    If Mid(FileDirectory.Name, 1, 3) = "MDI" And _
                                                        FileDirectory.Extension.ToUpper = ".VELLENO" Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                Case ANSI_Win(iActiveCom).ePCMD_DEVICES.ASI  ''ASIxxxx
                                                    If Mid(FileDirectory.Name, 1, 3) = "ASI" And _
                                                        FileDirectory.Extension.ToUpper = ".VELLENO" Then
                                                        strUpgd_File = dg.FileName
                                                    Else
                                                        drGet_File = DialogResult.No
                                                    End If
                                                ' Device types without a rule here accept any
                                                ' upgrade file.
                                                Case Else   ''default
                                                    strUpgd_File = dg.FileName
                                            End Select
                                        End If
                                    Case 3  ''preference file
                                        strPref_FileName = dg.FileName
                                    ' Any iDest value not listed, for example 8, stores the path
                                    ' in strSaveOpenFileName.
                                    Case Else   ''open file
                                        strSaveOpenFileName = dg.filename
                                End Select
                            Else
                                drGet_File = DialogResult.No
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

End Module
