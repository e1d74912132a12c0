' Wraps the Windows private-profile calls so the rest of the program can read and write settings
' in the INI file named by strIniFileName. The read functions return Boolean, Integer, Long or
' String values and fall back to a caller-supplied default. The write functions turn the API's
' nonzero success result into -1 and its zero failure result into 0. GetSetupInfo chooses a setup
' reader from the existence, size and extension of the file in strINI_FileName, and
' iConvertVB6Color remaps color codes 1 to 15 through iColorConverter.
Partial Module INI_Routines
    '-----------------------------------------------
    ' MODULE DATA:
    '-----------------------------------------------
    Dim strINI_Line As String = ""
    Dim strINI_Data As String = ""

    '
    '==========================================================================================
    '   INI_Routines
    '   -----------------
    '   Description:    These routines read and write to the user-defined
    '                   INI File.
    '==========================================================================================
    '
    Function GetIniBol(ByVal SectionName As String, _
                       ByVal KeyName As String, _
                       ByVal iDefault As Integer) As Boolean

        Dim iRtnValue As Int32

        ' The API returns iDefault when the key is missing, so a default of 1 with no key gives
        ' True.
        iRtnValue = GetPrivateProfileIntU(SectionName, _
                                          KeyName, _
                                          iDefault, _
                                          strIniFileName)
        ' Any nonzero number counts as True, so both 1 and -1 read as True and only 0 reads as
        ' False.
        Return iRtnValue <> 0


    End Function

    Function GetIniInt(ByVal SectionName As String, _
                       ByVal KeyName As String, _
                       ByVal iDefault As Integer) As Integer

        Dim iRtnValue As Int32

        iRtnValue = GetPrivateProfileIntU(SectionName, _
                                          KeyName, _
                                          iDefault, _
                                          strIniFileName)
        Return iRtnValue


    End Function

    Function GetIniLng(ByVal SectionName As String, _
                       ByVal KeyName As String, _
                       ByVal lDefault As Long) As Long

        Dim iRtnValue As Int32
        ' CInt throws an OverflowException for a default outside the Int32 range. The result is an
        ' Int32 widened to Long, so stored values beyond that range cannot be read back intact.
        iRtnValue = GetPrivateProfileIntU(SectionName, _
                                          KeyName, _
                                          CInt(lDefault), _
                                         strIniFileName)
        Return iRtnValue


    End Function

    Function GetIniString(ByVal SectionName As String, _
                           ByVal KeyName As String, _
                           ByVal strDefault As String) As String

        Dim iSize As Int32
        Dim strRtnValue As String

        ' The buffer is pre-sized to the same 2047 characters passed as the size argument, so the
        ' call has room to write the value and its terminator.
        strRtnValue = Space(2047)

        iSize = GetPrivateProfileString(SectionName, _
                                        KeyName, _
                                        strDefault, _
                                        strRtnValue, _
                                        2047, _
                                        strIniFileName)


        ' The API returns the number of characters it stored, so Left strips the leftover space
        ' padding. For example, a stored "COM3" gives iSize 4 and returns "COM3" rather than a
        ' 2047-character string.
        GetIniString = Microsoft.VisualBasic.Left(strRtnValue, iSize)
    End Function

    '
    '==========================================================================================
    '   INI_Routines
    '   -----------------
    '   Description:    These routines write to the user-defined INI file.
    '==========================================================================================
    '
    Function WriteIniString(ByVal SectionName As String, _
                            ByVal KeyName As String, _
                            ByVal IniString As String) As Integer

        Dim Success As Int32

        Success = WritePrivateProfileString(SectionName, _
                                            KeyName, _
                                            IniString, _
                                            strIniFileName)
        ' WritePrivateProfileString returns nonzero on success. This maps that result to -1, which
        ' is VB's True value, and maps failure to 0.
        If Success <> 0 Then
            WriteIniString = -1
        Else
            WriteIniString = 0
        End If

    End Function

    '
    '==========================================================================================
    Function WriteIniStringU(ByVal SectionName As String, _
                             ByVal KeyName As String, _
                             ByVal IniString As String) As Integer

        Dim Success As Int32
        Dim strString As String

        ' Unlike WriteIniString, the value is passed with an explicit trailing null character.
        strString = IniString + vbNullChar

        Success = WritePrivateProfileStringU(SectionName, _
                                            KeyName, _
                                            strString, _
                                            strIniFileName)
        If Success <> 0 Then
            WriteIniStringU = -1
        Else
            WriteIniStringU = 0
        End If

    End Function

    '
    '==========================================================================================
    '
    Function WriteIniSectionU(ByVal SectionName As String, _
                              ByVal IniString As String) As Integer

        Dim Success As Int32
        Dim strString As String

        strString = IniString

        ' WritePrivateProfileSection replaces all keys of the section with the supplied key=value
        ' block. IniString is passed unchanged, so the caller must already have built that block.
        Success = WritePrivateProfileSectionU(SectionName, _
                                            strString, _
                                            strIniFileName)
        If Success <> 0 Then
            WriteIniSectionU = -1
        Else
            WriteIniSectionU = 0
        End If

    End Function

    '
    '==========================================================================================
    '   INI_Routines
    '   -----------------
    '   Description:    This routine gets the Setup Info from the user-defined
    '                   INI File.  If either the message file or the INI file
    '                   are not found, then the programming defaults are used.
    '==========================================================================================
    '
    Friend Sub GetSetupInfo()

        ' When the file is missing, ReadSetupInfo still runs and supplies the programming
        ' defaults.
        If IO.File.Exists(strINI_FileName) = True Then
            'a short file uses the older ASCII version,
            'otherwise the extension selects the XML or the ASCII format
            Dim strFileInfo As System.IO.FileInfo
            strFileInfo = My.Computer.FileSystem.GetFileInfo(strINI_FileName)
            ' Size is checked before extension, so a 5000-byte .ltmx file is still read by
            ' ReadSetupInfo. The extension checks are case-insensitive because of ToLower. A large
            ' file with any other extension runs neither reader.
            If strFileInfo.Length < 9440 Then
                ReadSetupInfo()
            ElseIf strFileInfo.Extension.ToLower = ".ltmx" Then
                ReadSetupData()
            ElseIf strFileInfo.Extension.ToLower = ".ltm" Then
                ReadSetupInfo()
            End If
        Else
            ReadSetupInfo()
        End If

    End Sub

    Friend Function iConvertVB6Color(ByVal VBColor As Integer) As Integer
        'routine to return VB6 named colors
        If VBColor > 0 And VBColor < 16 Then
            Return iColorConverter(VBColor)
        Else
            Return VBColor
        End If
    End Function

End Module
